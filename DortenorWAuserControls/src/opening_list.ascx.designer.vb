Option Strict On
Option Explicit On

Imports DortenorWA.userControls
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap
Imports System.Web.UI

Namespace Global.ASP
Public Class usercontrols_opening_list_ascx
    Inherits Global.userControls_opening_list

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    <DebuggerNonUserCode>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/userControls/opening_list.ascx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            __initialized = True
        End If
    End Sub

    Protected ReadOnly Property Profile As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    <DebuggerNonUserCode>
    Private Sub __BuildControlBehaviorSettings1(settings As BootstrapGridViewBehaviorSettings)
        settings.AllowFocusedRow = True
        settings.EnableRowHotTrack = True
        settings.ConfirmDelete = True
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlSettings1(settings As BootstrapGridViewSettings)
        settings.ShowHeaderFilterButton = False
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlBehaviorSettings2(settings As BootstrapGridViewBehaviorSettings)
        settings.SortMode = Global.DevExpress.XtraGrid.ColumnSortMode.DisplayText
        settings.AutoExpandAllGroups = True
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlDataSecuritySettings(settings As BootstrapGridViewDataSecuritySettings)
        settings.AllowInsert = True
        settings.AllowDelete = True
        settings.AllowEdit = True
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlIdEditFormSettings(settings As BootstrapGridColumnEditFormSettings)
        settings.Visible = Global.DevExpress.Utils.DefaultBoolean.False
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlIdColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.FieldName = "id"
        column.ReadOnly = True
        column.VisibleIndex = 0
        column.Visible = False
        __BuildControlIdEditFormSettings(column.SettingsEditForm)
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlCustomerIdEditFormSettings(settings As BootstrapGridColumnEditFormSettings)
        settings.Visible = Global.DevExpress.Utils.DefaultBoolean.False
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlCustomerIdColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.FieldName = "b_id"
        column.ReadOnly = True
        column.VisibleIndex = 1
        column.Visible = False
        __BuildControlCustomerIdEditFormSettings(column.SettingsEditForm)
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlCustomerNameColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.FieldName = "cus_name"
        column.ReadOnly = True
        column.VisibleIndex = 2
        column.Caption = "إسم الحساب"
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlDateColumn() As BootstrapGridViewDateColumn
        Dim column As New BootstrapGridViewDateColumn()
        column.Caption = "التاريخ"
        column.FieldName = "date_"
        column.ReadOnly = True
        column.VisibleIndex = 3
        column.PropertiesDateEdit.DisplayFormatString = "dd/MM/yyyy"
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlCrAmountColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.FieldName = "cr_amount"
        column.ReadOnly = True
        column.VisibleIndex = 4
        column.Caption = "مدين"
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlDbAmountColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "دائن"
        column.FieldName = "db_amount"
        column.ReadOnly = True
        column.VisibleIndex = 5
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlRemarksColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "التفاصيل"
        column.FieldName = "remarks"
        column.ReadOnly = True
        column.VisibleIndex = 7
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlFundNameColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "الحساب2"
        column.FieldName = "fund_name"
        column.ReadOnly = True
        column.VisibleIndex = 8
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlCurrencyColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "العملة"
        column.FieldName = "curr_name"
        column.ReadOnly = True
        column.VisibleIndex = 6
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlCostCenterColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "مركز التكلفة"
        column.FieldName = "cc_name"
        column.ReadOnly = True
        column.VisibleIndex = 9
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlBandColumns(columns As BootstrapGridViewColumnCollection)
        Dim idColumn As BootstrapGridViewTextColumn = __BuildControlIdColumn()
        columns.Add(idColumn)
        Dim customerIdColumn As BootstrapGridViewTextColumn = __BuildControlCustomerIdColumn()
        columns.Add(customerIdColumn)
        Dim customerNameColumn As BootstrapGridViewTextColumn = __BuildControlCustomerNameColumn()
        columns.Add(customerNameColumn)
        Dim dateColumn As BootstrapGridViewDateColumn = __BuildControlDateColumn()
        columns.Add(dateColumn)
        Dim crAmountColumn As BootstrapGridViewTextColumn = __BuildControlCrAmountColumn()
        columns.Add(crAmountColumn)
        Dim dbAmountColumn As BootstrapGridViewTextColumn = __BuildControlDbAmountColumn()
        columns.Add(dbAmountColumn)
        Dim remarksColumn As BootstrapGridViewTextColumn = __BuildControlRemarksColumn()
        columns.Add(remarksColumn)
        Dim fundNameColumn As BootstrapGridViewTextColumn = __BuildControlFundNameColumn()
        columns.Add(fundNameColumn)
        Dim currencyColumn As BootstrapGridViewTextColumn = __BuildControlCurrencyColumn()
        columns.Add(currencyColumn)
        Dim costCenterColumn As BootstrapGridViewTextColumn = __BuildControlCostCenterColumn()
        columns.Add(costCenterColumn)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlOpeningBandColumn() As BootstrapGridViewBandColumn
        Dim band As New BootstrapGridViewBandColumn()
        band.Caption = "رصيد إفتتاحي"
        band.VisibleIndex = 0
        band.CssClasses.HeaderCell = "text-center text-bold"
        __BuildControlBandColumns(band.Columns)
        Return band
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlColumns(columns As BootstrapGridViewColumnCollection)
        Dim band As BootstrapGridViewBandColumn = __BuildControlOpeningBandColumn()
        columns.Add(band)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlNewItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Name = "New"
        item.Text = "إضافة"
        item.BeginGroup = True
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlEditItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Name = "Edit"
        item.Text = "تعديل"
        item.Command = BootstrapGridViewToolbarCommand.Edit
        item.BeginGroup = True
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlDeleteItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.Delete
        item.Name = "Delete"
        item.Text = "حذف"
        item.BeginGroup = True
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlPrintItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.Refresh
        item.BeginGroup = True
        item.Name = "Print"
        item.Text = "طباعة"
        item.Visible = False
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlSearchClearButton(clearButton As BootstrapClearButton)
        clearButton.DisplayMode = ClearButtonDisplayMode.OnHover
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlSearchClientSideEvents(events As ButtonEditClientSideEvents)
        events.ButtonClick = "function(s,e) { search(e); }"
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlSearchButton() As BootstrapEditButton
        Dim button As New BootstrapEditButton()
        button.IconCssClass = "fa fa-search text-dark"
        button.ButtonCssClass = "bg-light border-0 p-1"
        button.Visible = False
        Return button
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlSearchButtons(buttons As BootstrapEditButtonCollection)
        Dim button As BootstrapEditButton = __BuildControlSearchButton()
        buttons.Add(button)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlSearchEditor() As BootstrapButtonEdit
        Dim editor As New BootstrapButtonEdit()
        editor.TemplateControl = Me
        editor.ApplyStyleSheetSkin(Me.Page)
        editor.ApplyStyleSheetThemeInternal()
        editor.ID = "tbToolbarSearch"
        editor.NullText = "بحث ..."
        __BuildControlSearchClearButton(editor.ClearButton)
        __BuildControlSearchClientSideEvents(DirectCast(editor, ASPxButtonEdit).ClientSideEvents)
        __BuildControlSearchButtons(editor.Buttons)
        Return editor
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlSearchTemplate(container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 9)))
        Dim editor As BootstrapButtonEdit = __BuildControlSearchEditor()
        parser.AddParsedSubObject(editor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & New String(ControlChars.Tab, 8)))
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlSearchItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlSearchTemplate))
        item.BeginGroup = True
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlExportToPdfItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.Custom
        item.Text = "PDF"
        item.Name = "ExportToPDF"
        item.BeginGroup = True
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlExportToXlsxItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.Custom
        item.Text = "Excel"
        item.BeginGroup = True
        item.Name = "ExportToXLSX"
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlToolbarItems(items As BootstrapGridViewToolbarItemCollection)
        Dim newItem As BootstrapGridViewToolbarItem = __BuildControlNewItem()
        items.Add(newItem)
        Dim editItem As BootstrapGridViewToolbarItem = __BuildControlEditItem()
        items.Add(editItem)
        Dim deleteItem As BootstrapGridViewToolbarItem = __BuildControlDeleteItem()
        items.Add(deleteItem)
        Dim printItem As BootstrapGridViewToolbarItem = __BuildControlPrintItem()
        items.Add(printItem)
        Dim searchItem As BootstrapGridViewToolbarItem = __BuildControlSearchItem()
        items.Add(searchItem)
        Dim pdfItem As BootstrapGridViewToolbarItem = __BuildControlExportToPdfItem()
        items.Add(pdfItem)
        Dim xlsxItem As BootstrapGridViewToolbarItem = __BuildControlExportToXlsxItem()
        items.Add(xlsxItem)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlToolbar() As BootstrapGridViewToolbar
        Dim toolbar As New BootstrapGridViewToolbar()
        toolbar.Name = "toolbar"
        toolbar.Position = GridToolbarPosition.Top
        toolbar.ShowInsidePanel = True
        __BuildControlToolbarItems(toolbar.Items)
        Return toolbar
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlToolbars(toolbars As BootstrapGridViewToolbarCollection)
        Dim toolbar As BootstrapGridViewToolbar = __BuildControlToolbar()
        toolbars.Add(toolbar)
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlSearchPanelSettings(settings As ASPxGridViewSearchPanelSettings)
        settings.CustomEditorID = "tbToolbarSearch"
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlSettings2(settings As BootstrapGridViewSettings)
        settings.ShowHeaderFilterButton = True
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlBehaviorSettings3(settings As BootstrapGridViewBehaviorSettings)
        settings.AllowFocusedRow = True
        settings.ConfirmDelete = True
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlClientSideEvents(events As BootstrapGridViewClientSideEvents)
        events.ToolbarItemClick = "OnToolbarItemClick"
        events.RowDblClick = "function(s, e) {" & vbCrLf &
            "ASPxGridView1.PerformCallback(1);" & vbTab & vbCrLf &
            "}"
        events.EndCallback = "function(s, e) {" & vbCrLf &
            "           if (s.cp_redirect) {  " & vbCrLf &
            "        window.open(s.cp_redirect_url, '_blank');  " & vbCrLf &
            "        delete (s.cp_redirect);  " & vbCrLf &
            "    }" & vbCrLf &
            vbCrLf &
            "}"
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlASPxGridView1() As BootstrapGridView
        Dim gridView As New BootstrapGridView()
        Me.ASPxGridView1 = gridView
        gridView.ApplyStyleSheetSkin(Me.Page)
        gridView.ApplyStyleSheetThemeInternal()
        gridView.ID = "ASPxGridView1"
        gridView.DataSourceID = "SqlDataSource1"
        gridView.ClientInstanceName = "ASPxGridView1"
        gridView.KeyFieldName = "id"
        gridView.AutoGenerateColumns = False
        __BuildControlBehaviorSettings1(gridView.SettingsBehavior)
        __BuildControlBehaviorSettings2(gridView.SettingsBehavior)
        __BuildControlBehaviorSettings3(gridView.SettingsBehavior)
        __BuildControlSettings1(gridView.Settings)
        __BuildControlSettings2(gridView.Settings)
        __BuildControlDataSecuritySettings(gridView.SettingsDataSecurity)
        __BuildControlColumns(gridView.Columns)
        __BuildControlToolbars(gridView.Toolbars)
        __BuildControlSearchPanelSettings(DirectCast(gridView, ASPxGridView).SettingsSearchPanel)
        __BuildControlClientSideEvents(gridView.ClientSideEvents)
        RemoveHandler gridView.ToolbarItemClick, AddressOf MyBase.Grid_ToolbarItemClick
        AddHandler gridView.ToolbarItemClick, AddressOf MyBase.Grid_ToolbarItemClick
        RemoveHandler DirectCast(gridView, ASPxGridView).CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        AddHandler DirectCast(gridView, ASPxGridView).CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        RemoveHandler gridView.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        AddHandler gridView.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        Return gridView
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlExporter() As ASPxGridViewExporter
        Dim gridExporter As New ASPxGridViewExporter()
        Me.Exporter = gridExporter
        gridExporter.ApplyStyleSheetSkin(Me.Page)
        gridExporter.ID = "Exporter"
        gridExporter.GridViewID = "ASPxGridView1"
        Return gridExporter
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlCompanyIdParameter() As Global.System.Web.UI.WebControls.SessionParameter
        Dim parameter As New Global.System.Web.UI.WebControls.SessionParameter()
        parameter.Name = "comp_id"
        parameter.SessionField = "comp_id"
        parameter.DefaultValue = "-1"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlUserIdParameter() As Global.System.Web.UI.WebControls.SessionParameter
        Dim parameter As New Global.System.Web.UI.WebControls.SessionParameter()
        parameter.Name = "user_id"
        parameter.SessionField = "user_id"
        parameter.DefaultValue = "-1"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlSelectParameters(parameters As Global.System.Web.UI.WebControls.ParameterCollection)
        Dim companyIdParameter As Global.System.Web.UI.WebControls.SessionParameter = __BuildControlCompanyIdParameter()
        parameters.Add(companyIdParameter)
        Dim userIdParameter As Global.System.Web.UI.WebControls.SessionParameter = __BuildControlUserIdParameter()
        parameters.Add(userIdParameter)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlIdParameter() As Global.System.Web.UI.WebControls.Parameter
        Dim parameter As New Global.System.Web.UI.WebControls.Parameter()
        parameter.Name = "id"
        Return parameter
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlDeleteParameters(parameters As Global.System.Web.UI.WebControls.ParameterCollection)
        Dim idParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControlIdParameter()
        parameters.Add(idParameter)
        Dim companyIdParameter As Global.System.Web.UI.WebControls.SessionParameter = __BuildControlCompanyIdParameter()
        parameters.Add(companyIdParameter)
        Dim userIdParameter As Global.System.Web.UI.WebControls.SessionParameter = __BuildControlUserIdParameter()
        parameters.Add(userIdParameter)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource1() As Global.System.Web.UI.WebControls.SqlDataSource
        Dim dataSource As New Global.System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource1 = dataSource
        dataSource.ID = "SqlDataSource1"
        dataSource.SelectCommand = "select a.id, b.id b_id,b.name cus_name,a.date_," & vbCrLf &
            "(case when a.cus_id=b.id then a.out else 0 end) cr_amount," & vbCrLf &
            "(case when a.t_cus_id=b.id then a.out else 0 end) db_amount" & vbCrLf &
            ",a.remarks," & vbCrLf &
            "(select name from customers where id=a.fund_id and comp_id=d.id) fund_name," & vbCrLf &
            "c.name curr_name,(select aa.name from cc_customers aa where aa.id=a.cc_cus_id ) cc_name" & vbCrLf &
            "from transactions a,customers b,currency c,companies d " & vbCrLf &
            "where (a.cus_id=b.id or a.t_cus_id=b.id)" & vbCrLf &
            "and b.id!=a.fund_id" & vbCrLf &
            "and b.comp_id=d.id and a.comp_id=d.id" & vbCrLf &
            "and a.bill_id=-1" & vbCrLf &
            "and a.curr_id=c.id" & vbCrLf &
            "and d.id=@comp_id " & vbCrLf &
            "and check_user(a.r_user_id,@user_id)" & vbCrLf &
            "order by a.date_ desc,a.id desc"
        dataSource.DeleteCommand = "delete from transactions where id=@id and comp_id=@comp_id and check_user(r_user_id,@user_id)"
        __BuildControlSelectParameters(dataSource.SelectParameters)
        __BuildControlDeleteParameters(dataSource.DeleteParameters)
        dataSource.ProviderName = Convert.ToString(Global.System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlTree(container As usercontrols_opening_list_ascx)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(70654, 794, True))
        Dim gridView As BootstrapGridView = __BuildControlASPxGridView1()
        parser.AddParsedSubObject(gridView)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim gridExporter As ASPxGridViewExporter = __BuildControlExporter()
        parser.AddParsedSubObject(gridExporter)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim dataSource As Global.System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource1()
        parser.AddParsedSubObject(dataSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "</div>" & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
