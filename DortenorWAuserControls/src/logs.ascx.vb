' Stands in for the generated class of ~/userControls/logs.ascx (the logs page's list of the logs
' table), which is not in the first commit: written in the form of its generated siblings.
Namespace Global.ASP
''' <summary>
''' Builds in code a read-only list of the logs table: one grid bound to one data source, with no
''' toolbar, row events or edit commands.
''' </summary>
Public Class usercontrols_logs_ascx
    Inherits Global.userControls_logs

    Private Shared __initialized As Boolean

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' Setting the app-relative path makes ~ and relative paths inside the control resolve as
        ' if it were loaded from ~/userControls/logs.ascx.
        MyBase.AppRelativeVirtualPath = "~/userControls/logs.ascx"
        If Not __initialized Then
            __initialized = True
        End If
    End Sub

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTextColumn(ByVal fieldName As String, ByVal caption As String, ByVal index As Integer) As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.FieldName = fieldName
        column.Caption = caption
        column.VisibleIndex = index
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlgrid() As DevExpress.Web.Bootstrap.BootstrapGridView
        Dim gridView As New DevExpress.Web.Bootstrap.BootstrapGridView()
        Me.grid = gridView
        gridView.ApplyStyleSheetSkin(Me.Page)
        gridView.ApplyStyleSheetThemeInternal()
        gridView.ID = "grid"
        gridView.AutoGenerateColumns = False
        ' The grid finds its rows by the ID string SqlDataSource1 when it binds, which is why the
        ' source can be added to the tree after the grid.
        gridView.DataSourceID = "SqlDataSource1"
        gridView.KeyFieldName = "id"
        ' Client script reaches this grid under the name grid.
        gridView.ClientInstanceName = "grid"
        gridView.Columns.Add(Me.__BuildControlTextColumn("id", "#", 0))
        gridView.Columns.Add(Me.__BuildControlTextColumn("date_", "التاريخ", 1))
        gridView.Columns.Add(Me.__BuildControlTextColumn("name", "السجل", 2))
        Return gridView
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
        Dim dataSource As New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource1 = dataSource
        dataSource.ID = "SqlDataSource1"
        ' Newest entries come first: the descending id order puts the highest id at the top, for
        ' example 5, 4, 3.
        dataSource.SelectCommand = "select id,name,date_ from logs order by id desc"
        dataSource.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_logs_ascx)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<div class=""col-md-12 w-100 m-0 p-0"" dir=""rtl"">" & vbCrLf & "    "))
        parser.AddParsedSubObject(Me.__BuildControlgrid())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
        parser.AddParsedSubObject(Me.__BuildControlSqlDataSource1())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</div>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' The base runs first, then the grid and its data source are added as children.
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
