' Generated-style class of ~/userControls/cost_list.ascx (the cost-centre list that report_costs.aspx
' builds), absent from the first commit in both languages; code-behind: 001/cost_list.ascx.cs.
' One row a cost centre with its debit, credit and balance (get_cc_account_det); Edit or a double click
' opens its statement (report_cost_details.aspx).
Namespace Global.ASP
Public Class usercontrols_cost_list_ascx
    Inherits Global.userControls_cost_list

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' Sets the path the framework uses for this control's markup and relative URLs.
        MyBase.AppRelativeVirtualPath = "~/userControls/cost_list.ascx"
    End Sub

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            ' Fails with InvalidCastException if the context profile is not a DefaultProfile.
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlColumn(ByVal caption As String, ByVal field As String, ByVal index As Integer) As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        ' Each column binds by FieldName to an alias returned by SqlDataSource1's SELECT;
        ' VisibleIndex gives its left-to-right position before the right-to-left container mirrors
        ' it.
        Dim column As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.Caption = caption
        column.FieldName = field
        column.VisibleIndex = index
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlColumns(ByVal columns As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
        ' The field names here must keep matching the aliases id, name, parent_name, cr_, db_ and
        ' balance in the SELECT, or the cells stay empty.
        columns.Add(Me.__BuildControlColumn("رقم المركز", "id", 0))
        columns.Add(Me.__BuildControlColumn("مركز التكلفة", "name", 1))
        columns.Add(Me.__BuildControlColumn("المركز الرئيسي", "parent_name", 2))
        columns.Add(Me.__BuildControlColumn("مدين", "cr_", 3))
        columns.Add(Me.__BuildControlColumn("دائن", "db_", 4))
        columns.Add(Me.__BuildControlColumn("الرصيد", "balance", 5))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlToolbarItem(ByVal name As String, ByVal text As String) As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        ' With the Custom command, a click raises the server ToolbarItemClick event carrying the
        ' item Name, so renaming an item changes what ASPxGridView1_ToolbarItemClick receives.
        Dim item As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
        item.Name = name
        item.Text = text
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlToolbars(ByVal toolbars As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCollection)
        Dim toolbar As DevExpress.Web.Bootstrap.BootstrapGridViewToolbar = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbar()
        toolbar.Name = "toolbar"
        toolbar.Items.Add(Me.__BuildControlToolbarItem("Edit", "كشف المركز"))
        toolbar.Items.Add(Me.__BuildControlToolbarItem("ExportToPDF", "PDF"))
        toolbar.Items.Add(Me.__BuildControlToolbarItem("ExportToXLSX", "Excel"))
        toolbars.Add(toolbar)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxGridView1() As DevExpress.Web.Bootstrap.BootstrapGridView
        ' Focused rows let the server know which cost centre was chosen. A double click runs
        ' PerformCallback(1) through the client name ASPxGridView1, which raises CustomCallback on
        ' the server with "1" as its argument.
        Dim grid As DevExpress.Web.Bootstrap.BootstrapGridView = New DevExpress.Web.Bootstrap.BootstrapGridView()
        Me.ASPxGridView1 = grid
        grid.ApplyStyleSheetSkin(Me.Page)
        grid.ApplyStyleSheetThemeInternal()
        grid.ID = "ASPxGridView1"
        grid.AutoGenerateColumns = False
        ' Must stay equal to the name used inside the RowDblClick script, which refers to the grid
        ' by this client-side global.
        grid.ClientInstanceName = "ASPxGridView1"
        grid.EnableCallBacks = True
        grid.KeyFieldName = "id"
        grid.DataSourceID = "SqlDataSource1"
        grid.SettingsBehavior.AllowFocusedRow = True
        grid.ClientSideEvents.RowDblClick = "function(s, e) {" & vbCrLf & "ASPxGridView1.PerformCallback(1);" & vbCrLf & "}"
        Me.__BuildControlColumns(grid.Columns)
        Me.__BuildControlToolbars(grid.Toolbars)
        RemoveHandler grid.ToolbarItemClick, AddressOf MyBase.ASPxGridView1_ToolbarItemClick
        AddHandler grid.ToolbarItemClick, AddressOf MyBase.ASPxGridView1_ToolbarItemClick
        ' Cell text for display passes through the base-class handler before it is rendered.
        RemoveHandler grid.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        AddHandler grid.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        RemoveHandler grid.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        AddHandler grid.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        Return grid
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlExporter() As DevExpress.Web.ASPxGridViewExporter
        ' GridViewID links the exporter to the grid by ID, so renaming the grid's ID requires
        ' updating this value.
        Dim ctrl As DevExpress.Web.ASPxGridViewExporter = New DevExpress.Web.ASPxGridViewExporter()
        Me.Exporter = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "Exporter"
        ctrl.GridViewID = "ASPxGridView1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource1 = ctrl
        ctrl.ID = "SqlDataSource1"
        ' Lists each cost centre of the session company, looks up its parent's name in the same
        ' company, and sums cr and db from get_cc_account_det with '%' for the last two arguments.
        ' COALESCE turns empty sums into 0, so a centre without rows still appears. Balance is cr
        ' minus db: for example, cr 500 and db 200 give 300.
        ctrl.SelectCommand = "select c.id,c.name,(select b.name from cc_account_tree b where b.id=c.acc_p_id and b.comp_id=c.comp_id) parent_name," & vbCrLf &
            "COALESCE(s.cr,0) cr_,COALESCE(s.db,0) db_,COALESCE(s.cr,0)-COALESCE(s.db,0) balance" & vbCrLf &
            "from cc_customers c left join lateral (select sum(x.cr) cr,sum(x.db) db from get_cc_account_det(c.id,c.comp_id,'%','%') x) s on true" & vbCrLf &
            "where c.comp_id=@comp_id order by c.id"
        Dim parameter As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
        parameter.Name = "comp_id"
        parameter.SessionField = "comp_id"
        ' When the session has no comp_id, 0 is used, so only centres whose comp_id is 0 are
        ' returned.
        parameter.DefaultValue = "0"
        parameter.Type = System.TypeCode.Int32
        ctrl.SelectParameters.Add(parameter)
        ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal owner As usercontrols_cost_list_ascx)
        Dim parser As System.Web.UI.IParserAccessor = owner
        ' The grid, exporter and data source sit inside one right-to-left fluid container; only
        ' the grid produces visible output.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<div class=""container-fluid"" style=""direction:rtl;"">" & vbCrLf))
        parser.AddParsedSubObject(Me.__BuildControlASPxGridView1())
        parser.AddParsedSubObject(Me.__BuildControlExporter())
        parser.AddParsedSubObject(Me.__BuildControlSqlDataSource1())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</div>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' The base class initializes first, and then the grid, exporter and data source are
        ' created before the control's own lifecycle handlers run.
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
