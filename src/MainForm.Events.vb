' Adds to the partial MainForm class a nested delegate type, so that any event or callback typed
' with it takes a method with no parameters and no return value.
Imports System.Drawing.Printing
Imports System.Web
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraRichEdit
Imports System.Data.SqlClient
Imports VariableFormDesigner
Imports MySql.Data.MySqlClient
Imports SKGL

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Events"
    ''' <summary>
    ''' Because it is public and nested, outside code names it as
    ''' MainForm.ExitApplicationEventHandler, and any parameterless Sub can be bound to it with
    ''' AddressOf.
    ''' </summary>
    Public Delegate Sub ExitApplicationEventHandler()

#End Region
End Class
