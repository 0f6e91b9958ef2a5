' TellanoDataSet: the typed DataSet of the program's repository database (the "Tellano" tables), written by hand in
' the typed-DataSet form that the adapters in TellanoDataSetTableAdapters and their callers use. Columns follow the
' order of each adapter's column mappings (callers read them by position); identity keys are AutoIncrement/ReadOnly.
<Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.ComponentModel.ToolboxItem(True)>
Partial Public Class TellanoDataSet
    Inherits Global.System.Data.DataSet

    Public ReadOnly Property AppCrossTab As New AppCrossTabDataTable
    Public ReadOnly Property ApplicationLanguage As New ApplicationLanguageDataTable
    Public ReadOnly Property Applications As New ApplicationsDataTable
    Public ReadOnly Property ConnectionSet As New ConnectionSetDataTable
    Public ReadOnly Property DbEnvironmentSet As New DbEnvironmentSetDataTable
    Public ReadOnly Property DocumentSet As New DocumentSetDataTable
    Public ReadOnly Property ExtLogFiles As New ExtLogFilesDataTable
    Public ReadOnly Property IntelliSenseDictionary As New IntelliSenseDictionaryDataTable
    Public ReadOnly Property QuickApp As New QuickAppDataTable
    Public ReadOnly Property ScriptDefinition As New ScriptDefinitionDataTable
    Public ReadOnly Property UserSet As New UserSetDataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "TellanoDataSet"
        Me.Namespace = "http://tempuri.org/TellanoDataSet.xsd"
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.Tables.AddRange(New Global.System.Data.DataTable() {AppCrossTab, ApplicationLanguage, Applications, ConnectionSet,
            DbEnvironmentSet, DocumentSet, ExtLogFiles, IntelliSenseDictionary, QuickApp, ScriptDefinition, UserSet})
        Me.EndInit()
    End Sub

    ''' <summary>Base of the typed tables: columns from "Name" (String) or "Name:Type" specs; the key column named
    ''' by key (if any) is the identity: AutoIncrement (-1 seed/step until the database gives the real Id), ReadOnly,
    ''' unique, primary key. Enumerates its rows typed.</summary>
    Public MustInherit Class TellanoTable(Of TRow As Global.System.Data.DataRow)
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.Generic.IEnumerable(Of TRow)

        Protected Sub New(ByVal name As String, ByVal key As String, ByVal ParamArray cols() As String)
            MyBase.New(name)
            For Each spec In cols
                Dim p = spec.Split(":"c)
                Me.Columns.Add(p(0), If(p.Length > 1, Global.System.Type.GetType("System." & p(1)), GetType(String)))
            Next
            If key IsNot Nothing Then
                Dim k = Me.Columns(key)
                k.AutoIncrement = True : k.AutoIncrementSeed = -1 : k.AutoIncrementStep = -1
                k.AllowDBNull = False : k.Unique = True : k.ReadOnly = True
                Me.PrimaryKey = New Global.System.Data.DataColumn() {k}
            End If
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As TRow
            Get
                Return CType(Me.Rows(index), TRow)
            End Get
        End Property

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TRow)
        End Function

        Public Function GetEnumerator() As Global.System.Collections.Generic.IEnumerator(Of TRow) Implements Global.System.Collections.Generic.IEnumerable(Of TRow).GetEnumerator
            Return Me.Rows.Cast(Of TRow)().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function
    End Class

    Partial Public Class AppCrossTabDataTable
        Inherits TellanoTable(Of AppCrossTabRow)
        Public Sub New()
            MyBase.New("AppCrossTab", Nothing, "ApplicationId:Int32", "ConnectionId:Int32", "UserId:Int32", "DocumentId:Int32")
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AppCrossTabRow(builder)
        End Function
    End Class

    Partial Public Class ApplicationLanguageDataTable
        Inherits TellanoTable(Of ApplicationLanguageRow)
        Public Sub New()
            MyBase.New("ApplicationLanguage", "Id", "Id:Int32", "LanguageCode", "TextString", "MsgId:Int32")
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ApplicationLanguageRow(builder)
        End Function
    End Class

    Partial Public Class ApplicationsDataTable
        Inherits TellanoTable(Of ApplicationsRow)
        Public Sub New()
            MyBase.New("Applications", "Id", "Id:Int32", "ApplicationName", "Owner", "Description", "Field1", "Field2", "Field3", "Field4", "Field5")
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ApplicationsRow(builder)
        End Function
    End Class

    Partial Public Class ConnectionSetDataTable
        Inherits TellanoTable(Of ConnectionSetRow)
        Public Sub New()
            MyBase.New("ConnectionSet", "Id", "Id:Int32", "ConnectionName", "Environment:Int32", "ConnectionString", "Status:Int32", "ConnectionProvider")
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ConnectionSetRow(builder)
        End Function
    End Class

    Partial Public Class DbEnvironmentSetDataTable
        Inherits TellanoTable(Of DbEnvironmentSetRow)
        Public Sub New()
            MyBase.New("DbEnvironmentSet", "Id", "Id:Int32", "EnvironmentName")
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DbEnvironmentSetRow(builder)
        End Function
    End Class

    Partial Public Class DocumentSetDataTable
        Inherits TellanoTable(Of DocumentSetRow)
        Public Sub New()
            MyBase.New("DocumentSet", "Id", "Id:Int32", "Title", "Owner:Int32", "Database:Int32", "ScriptText", "ScriptRTF", "Version:Int32", "PreviousId:Int32", "IsArchived:Int32")
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DocumentSetRow(builder)
        End Function
    End Class

    Partial Public Class ExtLogFilesDataTable
        Inherits TellanoTable(Of ExtLogFilesRow)
        Public Sub New()
            MyBase.New("ExtLogFiles", "Id", "Id:Int32", "ApplicationId:Int32", "DokId:Int32", "ScriptId:Int32", "ConnectionString", "DateTimeStamp:DateTime",
                       "DateTimeOffset:DateTimeOffset", "LogSource", "LogUser", "LogMachine", "LogText", "ExecutionResultSuccess:Int32")
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ExtLogFilesRow(builder)
        End Function
    End Class

    Partial Public Class IntelliSenseDictionaryDataTable
        Inherits TellanoTable(Of IntelliSenseDictionaryRow)
        Public Sub New()
            MyBase.New("IntelliSenseDictionary", "ID", "ID:Int32", "IntelliWord", "IsCommand:Boolean", "IsTable:Boolean", "IsColumn:Boolean")
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New IntelliSenseDictionaryRow(builder)
        End Function
    End Class

    Partial Public Class QuickAppDataTable
        Inherits TellanoTable(Of QuickAppRow)
        Public Sub New()
            MyBase.New("QuickApp", "Id", "MenuText", "SnippetId", "ConnectionId:Int32", "DocumentId:Int32", "ApplicationId:Int32", "Id:Int32")
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New QuickAppRow(builder)
        End Function
    End Class

    Partial Public Class ScriptDefinitionDataTable
        Inherits TellanoTable(Of ScriptDefinitionRow)
        Public Sub New()
            MyBase.New("ScriptDefinition", "Id", "Id:Int32", "DokId:Int32", "CodeField", "SqlCode", "ResultType:Int32", "SnippetName", "ChartType",
                       "ChartX", "ChartY", "ChartSettings", "VariableForm", "ChartWithValueLabels:Int32")
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ScriptDefinitionRow(builder)
        End Function
    End Class

    Partial Public Class UserSetDataTable
        Inherits TellanoTable(Of UserSetRow)
        Public Sub New()
            MyBase.New("UserSet", "Id", "Id:Int32", "UserName", "Password", "UserGroup", "Email", "Phone", "Status:Int32")
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New UserSetRow(builder)
        End Function
    End Class

    Partial Public Class AppCrossTabRow
        Inherits Global.System.Data.DataRow
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Partial Public Class ApplicationLanguageRow
        Inherits Global.System.Data.DataRow
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Partial Public Class ApplicationsRow
        Inherits Global.System.Data.DataRow
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Partial Public Class ConnectionSetRow
        Inherits Global.System.Data.DataRow
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Partial Public Class DbEnvironmentSetRow
        Inherits Global.System.Data.DataRow
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Partial Public Class DocumentSetRow
        Inherits Global.System.Data.DataRow
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        Public ReadOnly Property Id As Integer
            Get
                Return CType(Me("Id"), Integer)
            End Get
        End Property
    End Class

    Partial Public Class ExtLogFilesRow
        Inherits Global.System.Data.DataRow
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Partial Public Class IntelliSenseDictionaryRow
        Inherits Global.System.Data.DataRow
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Partial Public Class QuickAppRow
        Inherits Global.System.Data.DataRow
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        Public Property MenuText As String
            Get
                Return CType(Me("MenuText"), String)
            End Get
            Set(ByVal value As String)
                Me("MenuText") = value
            End Set
        End Property
        Public Property SnippetId As String
            Get
                Return CType(Me("SnippetId"), String)
            End Get
            Set(ByVal value As String)
                Me("SnippetId") = value
            End Set
        End Property
        Public Property ConnectionId As Integer
            Get
                Return CType(Me("ConnectionId"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ConnectionId") = value
            End Set
        End Property
        Public Property DocumentId As Integer
            Get
                Return CType(Me("DocumentId"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("DocumentId") = value
            End Set
        End Property
    End Class

    Partial Public Class ScriptDefinitionRow
        Inherits Global.System.Data.DataRow
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        Public Property SqlCode As String
            Get
                Return CType(Me("SqlCode"), String)
            End Get
            Set(ByVal value As String)
                Me("SqlCode") = value
            End Set
        End Property
    End Class

    Partial Public Class UserSetRow
        Inherits Global.System.Data.DataRow
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        Public Property UserName As String
            Get
                Return CType(Me("UserName"), String)
            End Get
            Set(ByVal value As String)
                Me("UserName") = value
            End Set
        End Property
    End Class
End Class
