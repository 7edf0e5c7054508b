Option Strict On
Option Explicit On

Imports DortenorWA.userControls
Imports System.Globalization
Imports System.Web.Compilation
Imports System.Web.UI
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
Public Class usercontrols_design_list_ascx
    Inherits Global.userControls_design_list

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/design_list.ascx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            __initialized = True
        End If
    End Sub

    '''<summary>
    '''Profile property.
    '''</summary>
    Protected ReadOnly Property Profile As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    Protected ReadOnly Property ApplicationInstance As global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As BootstrapGridViewAdaptivitySettings)
        __ctrl.AdaptivityMode = GridViewAdaptivityMode.HideDataCells
        __ctrl.AllowOnlyOneAdaptiveDetailExpanded = True
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.FieldName = "id"
        column.VisibleIndex = 0
        column.Visible = False
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control8(ByVal __ctrl As BootstrapGridViewDataColumnSettings)
        __ctrl.AllowHeaderFilter = DevExpress.Utils.DefaultBoolean.True
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As BootstrapGridViewDateColumn
        Dim column As New BootstrapGridViewDateColumn()
        column.Caption = "التاريخ"
        column.FieldName = "date_"
        column.VisibleIndex = 2
        column.PropertiesDateEdit.DisplayFormatString = "dd/MM/yyyy"
        __BuildControl__control8(column.Settings)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As BootstrapGridViewDataColumnSettings)
        __ctrl.AllowHeaderFilter = DevExpress.Utils.DefaultBoolean.True
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "إجمالي التكلفة"
        column.FieldName = "amount"
        column.ReadOnly = True
        column.VisibleIndex = 7
        __BuildControl__control10(column.Settings)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(ByVal __ctrl As BootstrapGridViewDataColumnSettings)
        __ctrl.AllowHeaderFilter = DevExpress.Utils.DefaultBoolean.True
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "العملة"
        column.FieldName = "curr"
        column.ReadOnly = True
        column.VisibleIndex = 4
        __BuildControl__control12(column.Settings)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As BootstrapGridViewDataColumnSettings)
        __ctrl.AllowHeaderFilter = DevExpress.Utils.DefaultBoolean.True
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "ملاحظات"
        column.FieldName = "remarks"
        column.ReadOnly = True
        column.VisibleIndex = 5
        __BuildControl__control14(column.Settings)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control16(ByVal __ctrl As BootstrapGridViewDataColumnSettings)
        __ctrl.AllowHeaderFilter = DevExpress.Utils.DefaultBoolean.True
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "المنتج"
        column.FieldName = "item_name"
        column.VisibleIndex = 3
        __BuildControl__control16(column.Settings)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(ByVal __ctrl As BootstrapGridViewDataColumnSettings)
        __ctrl.AllowHeaderFilter = DevExpress.Utils.DefaultBoolean.True
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "الرقم"
        column.FieldName = "bill_no2"
        column.VisibleIndex = 1
        __BuildControl__control18(column.Settings)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "الكمية"
        column.FieldName = "qty"
        column.VisibleIndex = 6
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "الحالة"
        column.FieldName = "status_name"
        column.VisibleIndex = 6
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control5(ByVal __ctrl As BootstrapGridViewColumnCollection)
        Dim idColumn As BootstrapGridViewTextColumn = __BuildControl__control6()
        __ctrl.Add(idColumn)
        Dim dateColumn As BootstrapGridViewDateColumn = __BuildControl__control7()
        __ctrl.Add(dateColumn)
        Dim amountColumn As BootstrapGridViewTextColumn = __BuildControl__control9()
        __ctrl.Add(amountColumn)
        Dim currencyColumn As BootstrapGridViewTextColumn = __BuildControl__control11()
        __ctrl.Add(currencyColumn)
        Dim remarksColumn As BootstrapGridViewTextColumn = __BuildControl__control13()
        __ctrl.Add(remarksColumn)
        Dim itemColumn As BootstrapGridViewTextColumn = __BuildControl__control15()
        __ctrl.Add(itemColumn)
        Dim numberColumn As BootstrapGridViewTextColumn = __BuildControl__control17()
        __ctrl.Add(numberColumn)
        Dim qtyColumn As BootstrapGridViewTextColumn = __BuildControl__control19()
        __ctrl.Add(qtyColumn)
        Dim statusColumn As BootstrapGridViewTextColumn = __BuildControl__control20()
        __ctrl.Add(statusColumn)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As BootstrapGridViewBandColumn
        Dim band As New BootstrapGridViewBandColumn()
        band.Caption = ""
        band.VisibleIndex = 0
        band.CssClasses.HeaderCell = "text-center text-bold"
        __BuildControl__control5(band.Columns)
        Return band
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As BootstrapGridViewColumnCollection)
        Dim band As BootstrapGridViewBandColumn = __BuildControl__control4()
        __ctrl.Add(band)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Name = "New"
        item.Text = "إضافة فاتورة بيع"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Name = "Edit"
        item.Text = "تعديل"
        item.Command = BootstrapGridViewToolbarCommand.Edit
        item.BeginGroup = True
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.Delete
        item.Name = "Delete"
        item.Text = "حذف"
        item.BeginGroup = True
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.Custom
        item.BeginGroup = True
        item.Name = "Print"
        item.Text = "طباعة"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control31(ByVal __ctrl As BootstrapClearButton)
        __ctrl.DisplayMode = ClearButtonDisplayMode.OnHover
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control32(ByVal __ctrl As ButtonEditClientSideEvents)
        __ctrl.ButtonClick = "function(s,e) { search(e); }"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As BootstrapEditButton
        Dim button As New BootstrapEditButton()
        button.IconCssClass = "fa fa-search text-dark"
        button.ButtonCssClass = "bg-light border-0 p-1"
        button.Visible = False
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control33(ByVal __ctrl As BootstrapEditButtonCollection)
        Dim button As BootstrapEditButton = __BuildControl__control34()
        __ctrl.Add(button)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As BootstrapButtonEdit
        Dim searchBox As New BootstrapButtonEdit()
        searchBox.TemplateControl = Me
        searchBox.ApplyStyleSheetSkin(Me.Page)
        searchBox.ApplyStyleSheetThemeInternal()
        searchBox.ID = "tbToolbarSearch"
        searchBox.NullText = "بحث ..."
        __BuildControl__control31(searchBox.ClearButton)
        __BuildControl__control32(DirectCast(searchBox, ASPxButtonEdit).ClientSideEvents)
        __BuildControl__control33(searchBox.Buttons)
        Return searchBox
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control29(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(12, vbTab)))
        Dim searchBox As BootstrapButtonEdit = __BuildControl__control30()
        parser.AddParsedSubObject(searchBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(11, vbTab)))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control29))
        item.BeginGroup = True
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.Custom
        item.Text = "PDF"
        item.Name = "ExportToPDF"
        item.BeginGroup = True
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.Custom
        item.Text = "Excel"
        item.BeginGroup = True
        item.Name = "ExportToXLSX"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.ClearGrouping
        item.Name = "ClearGrouping"
        item.Text = "إلغاء المجموعات"
        item.BeginGroup = True
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.ShowGroupPanel
        item.Name = "ShowGroupPanel"
        item.Text = "إظهار المجموعات"
        item.BeginGroup = True
        item.CssClass = "mx-1"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control23(ByVal __ctrl As BootstrapGridViewToolbarItemCollection)
        Dim newItem As BootstrapGridViewToolbarItem = __BuildControl__control24()
        __ctrl.Add(newItem)
        Dim editItem As BootstrapGridViewToolbarItem = __BuildControl__control25()
        __ctrl.Add(editItem)
        Dim deleteItem As BootstrapGridViewToolbarItem = __BuildControl__control26()
        __ctrl.Add(deleteItem)
        Dim printItem As BootstrapGridViewToolbarItem = __BuildControl__control27()
        __ctrl.Add(printItem)
        Dim searchItem As BootstrapGridViewToolbarItem = __BuildControl__control28()
        __ctrl.Add(searchItem)
        Dim pdfItem As BootstrapGridViewToolbarItem = __BuildControl__control35()
        __ctrl.Add(pdfItem)
        Dim excelItem As BootstrapGridViewToolbarItem = __BuildControl__control36()
        __ctrl.Add(excelItem)
        Dim clearGroupingItem As BootstrapGridViewToolbarItem = __BuildControl__control37()
        __ctrl.Add(clearGroupingItem)
        Dim groupPanelItem As BootstrapGridViewToolbarItem = __BuildControl__control38()
        __ctrl.Add(groupPanelItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As BootstrapGridViewToolbar
        Dim toolbar As New BootstrapGridViewToolbar()
        toolbar.Name = "toolbar"
        toolbar.Position = GridToolbarPosition.Top
        toolbar.ShowInsidePanel = True
        __BuildControl__control23(toolbar.Items)
        Return toolbar
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control21(ByVal __ctrl As BootstrapGridViewToolbarCollection)
        Dim toolbar As BootstrapGridViewToolbar = __BuildControl__control22()
        __ctrl.Add(toolbar)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control39(ByVal __ctrl As ASPxGridViewSearchPanelSettings)
        __ctrl.CustomEditorID = "tbToolbarSearch"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control40(ByVal __ctrl As BootstrapGridViewClientSideEvents)
        __ctrl.ToolbarItemClick = "OnToolbarItemClick"
        __ctrl.RowDblClick = "function(s, e) {" & vbCrLf & "ASPxGridView1.PerformCallback(1);" & vbTab & vbCrLf & "}"
        __ctrl.EndCallback = "function(s, e) {" & vbCrLf &
            "           // alert('EndCallback'+s.cp_redirect+':'+s.cp_print_thr);" & vbCrLf &
            "           if (s.cp_redirect) {  " & vbCrLf &
            "            delete (s.cp_redirect); " & vbCrLf &
            "        window.open(s.cp_redirect_url, '_blank');  " & vbCrLf &
            "         " & vbCrLf &
            "    }" & vbCrLf &
            "          else  if (s.cp_print_thr) {" & vbCrLf &
            "          //  alert(s.cp_print_thr);" & vbCrLf &
            "           // alert(s.cp_print_file);" & vbCrLf &
            "            delete (s.cp_print_thr);" & vbCrLf &
            "          print_client(s.cp_print_file);" & vbCrLf &
            "          " & vbCrLf &
            "    }" & vbCrLf &
            vbCrLf &
            "}"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control41(ByVal __ctrl As BootstrapGridViewBehaviorSettings)
        __ctrl.AllowFocusedRow = True
        __ctrl.ConfirmDelete = True
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxGridView1() As BootstrapGridView
        Dim grid As New BootstrapGridView()
        ASPxGridView1 = grid
        grid.ApplyStyleSheetSkin(Me.Page)
        grid.ApplyStyleSheetThemeInternal()
        grid.ID = "ASPxGridView1"
        grid.DataSourceID = "SqlDataSource1"
        grid.ClientInstanceName = "ASPxGridView1"
        grid.KeyFieldName = "id;tr_type"
        grid.AutoGenerateColumns = False
        __BuildControl__control2(grid.SettingsAdaptivity)
        __BuildControl__control3(grid.Columns)
        __BuildControl__control21(grid.Toolbars)
        __BuildControl__control39(DirectCast(grid, ASPxGridView).SettingsSearchPanel)
        __BuildControl__control40(grid.ClientSideEvents)
        __BuildControl__control41(grid.SettingsBehavior)
        RemoveHandler grid.ToolbarItemClick, AddressOf MyBase.Grid_ToolbarItemClick
        AddHandler grid.ToolbarItemClick, AddressOf MyBase.Grid_ToolbarItemClick
        RemoveHandler grid.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        AddHandler grid.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        RemoveHandler grid.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        AddHandler grid.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        RemoveHandler grid.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
        AddHandler grid.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
        Return grid
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlExporter() As ASPxGridViewExporter
        Dim gridExporter As New ASPxGridViewExporter()
        Exporter = gridExporter
        gridExporter.ApplyStyleSheetSkin(Me.Page)
        gridExporter.ID = "Exporter"
        gridExporter.GridViewID = "ASPxGridView1"
        Return gridExporter
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As System.Web.UI.WebControls.SessionParameter
        Dim parameter As New System.Web.UI.WebControls.SessionParameter()
        parameter.DefaultValue = "0"
        parameter.Name = "comp_id"
        parameter.SessionField = "comp_id"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As System.Web.UI.WebControls.SessionParameter
        Dim parameter As New System.Web.UI.WebControls.SessionParameter()
        parameter.DefaultValue = "0"
        parameter.Name = "user_id"
        parameter.SessionField = "user_id"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As System.Web.UI.WebControls.QueryStringParameter
        Dim parameter As New System.Web.UI.WebControls.QueryStringParameter()
        parameter.Name = "tr_type"
        parameter.QueryStringField = "t"
        parameter.DefaultValue = "-1"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control42(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim companyParameter As System.Web.UI.WebControls.SessionParameter = __BuildControl__control43()
        __ctrl.Add(companyParameter)
        Dim userParameter As System.Web.UI.WebControls.SessionParameter = __BuildControl__control44()
        __ctrl.Add(userParameter)
        Dim typeParameter As System.Web.UI.WebControls.QueryStringParameter = __BuildControl__control45()
        __ctrl.Add(typeParameter)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
        Dim dataSource As New System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource1 = dataSource
        dataSource.ID = "SqlDataSource1"
        dataSource.SelectCommand = "select b.name bill_type_name,c.name item_name" & vbCrLf &
            "        , a.*,f.name status_name,g.name curr" & vbCrLf &
            "from bills3 a,bill_type b,items c,tran_type e,pr_status f,currency g" & vbCrLf &
            "where a.bill_type=b.id  " & vbCrLf &
            "and a.item_id=c.id  and a.tr_type=e.id and a.status=f.id" & vbCrLf &
            "        and a.curr_id=g.id" & vbCrLf &
            "         and  a.comp_id=@comp_id and a.tr_type in(41,42)" & vbCrLf &
            vbTab & vbTab & vbTab & " and check_user(a.r_user_id,@user_id)" & vbCrLf &
            "        and a.tr_type=@tr_type order by a.date_ desc"
        __BuildControl__control42(dataSource.SelectParameters)
        dataSource.ConnectionString = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), CultureInfo.CurrentCulture)
        dataSource.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_design_list_ascx)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(58875, 924, True))
        Dim grid As BootstrapGridView = __BuildControlASPxGridView1()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim gridExporter As ASPxGridViewExporter = __BuildControlExporter()
        parser.AddParsedSubObject(gridExporter)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim dataSource As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource1()
        parser.AddParsedSubObject(dataSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "</div>" & vbCrLf & "</div>" & vbCrLf & "    </div>"))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
