Option Strict On
Option Explicit On

Imports DortenorWA.userControls
Namespace Global.ASP
Public Class usercontrols_offer_list_ascx
    Inherits Global.userControls_offer_list

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/offer_list.ascx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            __initialized = True
        End If
    End Sub

    '''<summary>
    '''Profile property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewCssClasses)
        __ctrl.FocusedRow = "td table-primary"
        __ctrl.PanelHeading = "px-0 py-1"
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewAdaptivitySettings)
        __ctrl.AdaptivityMode = Global.DevExpress.Web.GridViewAdaptivityMode.HideDataCells
        __ctrl.AllowOnlyOneAdaptiveDetailExpanded = True
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.FieldName = "id"
        column.VisibleIndex = 0
        column.Visible = False
        Return column
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn
        Dim column As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn()
        column.Caption = "التاريخ"
        column.FieldName = "date_"
        column.VisibleIndex = 2
        column.PropertiesDateEdit.DisplayFormatString = "dd/MM/yyyy"
        Return column
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.Caption = "المبلغ"
        column.FieldName = "amount"
        column.ReadOnly = True
        column.VisibleIndex = 6
        Return column
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.Caption = "الفرع"
        column.FieldName = "br_name"
        column.VisibleIndex = 3
        Return column
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.Caption = "الرقم"
        column.FieldName = "bill_no2"
        column.VisibleIndex = 1
        Return column
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.Caption = "العملة"
        column.FieldName = "curr_name"
        column.VisibleIndex = 8
        Return column
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.Caption = "العميل"
        column.FieldName = "cus_name"
        column.VisibleIndex = 5
        Return column
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control14() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.Caption = "مبلغ التخفيض"
        column.FieldName = "d_amount"
        column.ReadOnly = True
        column.VisibleIndex = 7
        Return column
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.Caption = "الضريبة"
        column.FieldName = "tax_amount"
        column.ReadOnly = True
        column.VisibleIndex = 7
        Return column
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
        Dim idColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control7()
        __ctrl.Add(idColumn)
        Dim dateColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn = __BuildControl__control8()
        __ctrl.Add(dateColumn)
        Dim amountColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control9()
        __ctrl.Add(amountColumn)
        Dim branchColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control10()
        __ctrl.Add(branchColumn)
        Dim numberColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control11()
        __ctrl.Add(numberColumn)
        Dim currencyColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control12()
        __ctrl.Add(currencyColumn)
        Dim customerColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control13()
        __ctrl.Add(customerColumn)
        Dim discountColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control14()
        __ctrl.Add(discountColumn)
        Dim taxColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control15()
        __ctrl.Add(taxColumn)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn
        Dim band As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn()
        band.Caption = "عروض الأسعار"
        band.VisibleIndex = 0
        band.CssClasses.HeaderCell = "text-center text-bold"
        __BuildControl__control6(band.Columns)
        Return band
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
        Dim band As Global.DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn = __BuildControl__control5()
        __ctrl.Add(band)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Name = "New"
        item.Text = "إضافة عرض سعر"
        Return item
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Name = "Edit"
        item.Text = "تعديل"
        item.BeginGroup = True
        Return item
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Name = "Delete"
        item.Text = "حذف"
        item.Command = CType(15, Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand)
        item.BeginGroup = True
        Return item
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Command = Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
        item.BeginGroup = True
        item.Name = "Print"
        item.Text = "طباعة"
        Return item
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Command = Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
        item.Text = "PDF"
        item.Name = "ExportToPDF"
        item.BeginGroup = True
        Return item
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Command = Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
        item.Text = "Excel"
        item.BeginGroup = True
        item.Name = "ExportToXLSX"
        Return item
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control28(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapClearButton)
        __ctrl.DisplayMode = Global.DevExpress.Web.ClearButtonDisplayMode.Never
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control29(ByVal __ctrl As Global.DevExpress.Web.ButtonEditClientSideEvents)
        __ctrl.ButtonClick = "function(s,e) { search(e); }"
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control31() As Global.DevExpress.Web.Bootstrap.BootstrapEditButton
        Dim button As New Global.DevExpress.Web.Bootstrap.BootstrapEditButton()
        button.IconCssClass = "fa fa-search text-dark"
        button.ButtonCssClass = "bg-light border-0 p-1"
        button.Visible = False
        Return button
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control30(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapEditButtonCollection)
        Dim button As Global.DevExpress.Web.Bootstrap.BootstrapEditButton = __BuildControl__control31()
        __ctrl.Add(button)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As Global.DevExpress.Web.Bootstrap.BootstrapButtonEdit
        Dim edit As New Global.DevExpress.Web.Bootstrap.BootstrapButtonEdit()
        edit.TemplateControl = Me
        edit.ApplyStyleSheetSkin(Me.Page)
        edit.ApplyStyleSheetThemeInternal()
        edit.ID = "tbToolbarSearch"
        edit.NullText = "بحث ..."
        __BuildControl__control28(edit.ClearButton)
        __BuildControl__control29(CType(edit, Global.DevExpress.Web.ASPxButtonEdit).ClientSideEvents)
        __BuildControl__control30(edit.Buttons)
        Return edit
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control26(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim searchEdit As Global.DevExpress.Web.Bootstrap.BootstrapButtonEdit = __BuildControl__control27()
        parser.AddParsedSubObject(searchEdit)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Template = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control26))
        item.BeginGroup = True
        Return item
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItemCollection)
        Dim newItem As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control19()
        __ctrl.Add(newItem)
        Dim editItem As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control20()
        __ctrl.Add(editItem)
        Dim deleteItem As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control21()
        __ctrl.Add(deleteItem)
        Dim printItem As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control22()
        __ctrl.Add(printItem)
        Dim pdfItem As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control23()
        __ctrl.Add(pdfItem)
        Dim excelItem As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control24()
        __ctrl.Add(excelItem)
        Dim searchItem As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control25()
        __ctrl.Add(searchItem)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbar
        Dim toolbar As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbar()
        toolbar.Name = "toolbar"
        toolbar.Position = Global.DevExpress.Web.GridToolbarPosition.Top
        toolbar.ShowInsidePanel = True
        __BuildControl__control18(toolbar.Items)
        Return toolbar
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control16(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCollection)
        Dim toolbar As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbar = __BuildControl__control17()
        __ctrl.Add(toolbar)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control32(ByVal __ctrl As Global.DevExpress.Web.ASPxGridViewSearchPanelSettings)
        __ctrl.CustomEditorID = "tbToolbarSearch"
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control33(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewBehaviorSettings)
        __ctrl.AllowFocusedRow = True
        __ctrl.ConfirmDelete = True
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control34(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
        __ctrl.ToolbarItemClick = "OnToolbarItemClick"
        __ctrl.RowDblClick = "function(s, e) {" & vbCrLf & "ASPxGridView1.PerformCallback(1);" & vbTab & vbCrLf & "}"
        __ctrl.EndCallback = "function(s, e) {" & vbCrLf & "          // alert('End');" & vbCrLf & "            if (s.cp_redirect) { " & vbCrLf & "            " & vbCrLf & "        window.open(s.cp_redirect_url, '_blank');  " & vbCrLf & "        delete (s.cp_redirect);  " & vbCrLf & "    }" & vbCrLf & vbCrLf & "}"
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxGridView1() As Global.DevExpress.Web.Bootstrap.BootstrapGridView
        Dim grid As New Global.DevExpress.Web.Bootstrap.BootstrapGridView()
        ASPxGridView1 = grid
        grid.ApplyStyleSheetSkin(Me.Page)
        grid.ApplyStyleSheetThemeInternal()
        grid.ID = "ASPxGridView1"
        grid.DataSourceID = "SqlDataSource1"
        grid.ClientInstanceName = "ASPxGridView1"
        grid.KeyFieldName = "id;tr_type"
        grid.AutoGenerateColumns = False
        __BuildControl__control2(grid.CssClasses)
        __BuildControl__control3(grid.SettingsAdaptivity)
        __BuildControl__control4(grid.Columns)
        __BuildControl__control16(grid.Toolbars)
        __BuildControl__control32(CType(grid, Global.DevExpress.Web.ASPxGridView).SettingsSearchPanel)
        __BuildControl__control33(grid.SettingsBehavior)
        __BuildControl__control34(grid.ClientSideEvents)
        RemoveHandler grid.ToolbarItemClick, AddressOf MyBase.Grid_ToolbarItemClick
        AddHandler grid.ToolbarItemClick, AddressOf MyBase.Grid_ToolbarItemClick
        RemoveHandler grid.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        AddHandler grid.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        RemoveHandler CType(grid, Global.DevExpress.Web.ASPxGridView).CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        AddHandler CType(grid, Global.DevExpress.Web.ASPxGridView).CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        RemoveHandler CType(grid, Global.DevExpress.Web.ASPxGridView).RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
        AddHandler CType(grid, Global.DevExpress.Web.ASPxGridView).RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
        Return grid
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlExporter() As Global.DevExpress.Web.ASPxGridViewExporter
        Dim gridExporter As New Global.DevExpress.Web.ASPxGridViewExporter()
        Exporter = gridExporter
        gridExporter.ApplyStyleSheetSkin(Me.Page)
        gridExporter.ID = "Exporter"
        gridExporter.GridViewID = "ASPxGridView1"
        Return gridExporter
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As Global.System.Web.UI.WebControls.SessionParameter
        Dim parameter As New Global.System.Web.UI.WebControls.SessionParameter()
        parameter.DefaultValue = "0"
        parameter.Name = "comp_id"
        parameter.SessionField = "comp_id"
        parameter.Type = Global.System.TypeCode.Int32
        Return parameter
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As Global.System.Web.UI.WebControls.SessionParameter
        Dim parameter As New Global.System.Web.UI.WebControls.SessionParameter()
        parameter.DefaultValue = "0"
        parameter.Name = "user_id"
        parameter.SessionField = "user_id"
        parameter.Type = Global.System.TypeCode.Int32
        Return parameter
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As Global.System.Web.UI.WebControls.QueryStringParameter
        Dim parameter As New Global.System.Web.UI.WebControls.QueryStringParameter()
        parameter.Name = "tr_type"
        parameter.QueryStringField = "t"
        parameter.DefaultValue = "-1"
        parameter.Type = Global.System.TypeCode.Int32
        Return parameter
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control35(ByVal __ctrl As Global.System.Web.UI.WebControls.ParameterCollection)
        Dim companyParameter As Global.System.Web.UI.WebControls.SessionParameter = __BuildControl__control36()
        __ctrl.Add(companyParameter)
        Dim userParameter As Global.System.Web.UI.WebControls.SessionParameter = __BuildControl__control37()
        __ctrl.Add(userParameter)
        Dim typeParameter As Global.System.Web.UI.WebControls.QueryStringParameter = __BuildControl__control38()
        __ctrl.Add(typeParameter)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource1() As Global.System.Web.UI.WebControls.SqlDataSource
        Dim dataSource As New Global.System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource1 = dataSource
        dataSource.ID = "SqlDataSource1"
        dataSource.SelectCommand = "select b.name bill_type_name,c.name br_name,d.name curr_name," & vbCrLf & "        COALESCE((select name from customers where id=a.cus_id and comp_id=a.comp_id),a.param2) cus_name, a.*" & vbCrLf & "from bills2 a,bill_type b,branches c,currency d" & vbCrLf & "where a.bill_type=b.id  " & vbCrLf & "and a.br_id=c.id  and a.curr_id=d.id" & vbCrLf & "         and  a.comp_id=@comp_id " & vbCrLf & vbTab & vbTab & vbTab & " and check_user(a.r_user_id,@user_id) and a.tr_type=@tr_type order by a.date_ desc"
        __BuildControl__control35(dataSource.SelectParameters)
        dataSource.ProviderName = Global.System.Convert.ToString(Global.System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_offer_list_ascx)
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(34783, 899, True))
        Dim grid As Global.DevExpress.Web.Bootstrap.BootstrapGridView = __BuildControlASPxGridView1()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
        Dim gridExporter As Global.DevExpress.Web.ASPxGridViewExporter = __BuildControlExporter()
        parser.AddParsedSubObject(gridExporter)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
        Dim dataSource As Global.System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource1()
        parser.AddParsedSubObject(dataSource)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & "</div>" & vbCrLf & vbTab & "</div>" & vbCrLf & "</div>" & vbCrLf))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
