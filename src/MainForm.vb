' Holds the main form's shared state: grids and tab pages keyed by string, one open-transaction
' dictionary per database provider, lists for queued commands and their run status, connection
' buttons keyed by integer, license values and highlight colours, plus the constructor and
' disposal.
Imports ConnectionManager
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Oracle.DataAccess.Client
Imports MySql.Data.MySqlClient
Imports System.Deployment

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  Public ExitApplicationNow As Boolean = False
  ''' <summary>
  ''' Read from the saved setting once, when the form is created, so later changes to the setting
  ''' don't reach this field on their own.
  ''' </summary>
  Public MainLanguage As Integer = My.Settings.Language

  '
  ' Sql criteria windows info
  '
  Public DataGridViews As New Dictionary(Of String, DevExpress.XtraGrid.GridControl)
  ''' <summary>
  ''' Default string keys are case-sensitive, so "Tab1" and "tab1" would be different entries.
  ''' </summary>
  Public TabControlPages As New Dictionary(Of String, DataTabControl)

  '
  ' RunConnectionClass information
  '
  Private ConnectionLink As New Dictionary(Of Integer, BarButtonItem)

  '
  ' Has the tab been updated (Saved)
  '
  Private UpdatedTabControlPages As New Dictionary(Of String, DataTabControl)

  '
  ' Open Transactions
  '
  Private SqlTransaction As New Dictionary(Of String, SqlClient.SqlTransaction)
  ''' <summary>
  ''' Each provider has its own transaction type, so each gets a separate dictionary.
  ''' </summary>
  Private OracleTransaction As New Dictionary(Of String, Oracle.DataAccess.Client.OracleTransaction)
  Private OleTransaction As New Dictionary(Of String, Data.OleDb.OleDbTransaction)
  Private MySqlTransaction As New Dictionary(Of String, MySql.Data.MySqlClient.MySqlTransaction)
  ''' <summary>
  ''' ArrayList items are typed as Object and must be cast when read.
  ''' </summary>
  Private SqlCommandList As New ArrayList
  Private SqlForm As New ArrayList
  Private SqlCommandRunStatus As New ArrayList
  Private SqlCommandHasError As New ArrayList
  Private RunSequential As Boolean = False
  Private RunSingleStep As Boolean = False
  Private RunException As Boolean = False

  '
  ' Connection List
  '
  Private ConnectionList As New ArrayList
  ''' <summary>
  ''' Starts as a new instance, not Nothing.
  ''' </summary>
  Public CurrentDocument As New ApplicationData.SQLDocument

  '
  ' Frame factor
  '
  Private FrameOnOff As Boolean = True

  '
  ' AutoCommit on or off
  '
  Private _TransactionMode As Boolean = False
  Private _OpenTransactions As Boolean = False


  '
  ' License information
  '
  Public LicenseValid As Boolean = False
  Public LicenseKey As String = ""
  Public LicenseUID As String = ""

  '
  ' Highlight text info
  ' 
  Private clrSelectedText As Color = Color.Red
  Private clrHighlight As Color = Color.Yellow

  Public Sub New()
      InitializeComponent()
  End Sub

  ''' <summary>
  ''' The debugger steps over this designer-generated method.
  ''' </summary>
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      ' Finally makes the base class dispose even if disposing the components throws.
      Try
          ' Components are released only on an explicit Dispose, not on the finalizer path.
          If disposing AndAlso components IsNot Nothing Then
              components.Dispose()
          End If
      Finally
          MyBase.Dispose(disposing)
      End Try
  End Sub

End Class
