' Declares the controls and state of a Windows Forms window that offers SQL keyword menus, a list,
' a tree and toolbars, along with its creation and teardown. The constructor runs
' InitializeComponent so the control fields are set up before anything uses them. Dispose releases
' the components container first and then the base form. The fields under Members start at fixed
' defaults.
Imports DevExpress.XtraGrid
Imports QueryTranslator.FormattedDBTranslator
Partial Public Class SQLComposer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These are declared WithEvents, so any Handles clause on them stays bound to whichever
    ''' control is currently assigned, and assigning a different control moves those handlers to the
    ''' new instance.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SQLObjectLibrary As System.Windows.Forms.ListBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SQLObjectTree As System.Windows.Forms.TreeView
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SearchTreeItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents SearchTree As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToggleCheckboxes As System.Windows.Forms.ToolStripButton
    Friend WithEvents CreateQueryContext As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ItemCreateSelect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemCreateDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemDropColumn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemDropTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemDropDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rtbContext As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PutSELECT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DELETEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FROMToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DROPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TABLEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TABLEToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DATABASEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FROMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WHEREToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GROUPBYToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ORDERBYToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HEAVINGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JOINToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LEFTJOINToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RIGHTJOINToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents INNERJOINToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OUTERJOINToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CREATEDATABASEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CREATEVIEWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CREATEPROCEDUREToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ALTERTABLEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

    ''' <summary>
    ''' This is the container that Dispose releases. It can be Nothing if no component was ever
    ''' placed in it, which is why Dispose checks it first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' This maps an Int32 key to a GridControl. It is created along with the form, so it is never
    ''' Nothing, and calling Add twice with the same key throws an ArgumentException.
    ''' </summary>
    Private _QuickGrids As New Dictionary(Of Int32, GridControl)

#Region "Members"
    ''' <summary>
    ''' Dim at class level in a class gives Private access, the same as the fields beside it.
    ''' </summary>
    Dim start As Integer = 0
    Private indexOfSearchText As Integer = 0
    Private TreeIsInitialized As Boolean = False
    ''' <summary>
    ''' This starts as the string Native rather than empty, so a mode value exists from the moment
    ''' the form is constructed.
    ''' </summary>
    Private ConnectionMode As String = "Native"
    Private FormSaved As Boolean = False
#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because until it does every WithEvents control field is
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is False when the call comes from the finalizer, and then managed objects
            ' such as the container must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form still releases its resources even if disposing
            ' the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
