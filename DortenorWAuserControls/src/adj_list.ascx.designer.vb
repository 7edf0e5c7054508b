Option Strict On
Option Explicit On


Imports DortenorWA.userControls
Namespace Global.ASP
Public Class usercontrols_adj_list_ascx
    Inherits Global.userControls_adj_list

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    <System.Diagnostics.DebuggerNonUserCode>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/adj_list.ascx"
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

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlIdColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.FieldName = "id"
        column.VisibleIndex = 0
        column.Visible = False
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlDateColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn()
        column.Caption = "التاريخ"
        column.FieldName = "date_"
        column.VisibleIndex = 2
        column.PropertiesDateEdit.DisplayFormatString = "dd/MM/yyyy"
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlAmountColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.Caption = "إجمالي التكلفة"
        column.FieldName = "amount_"
        column.ReadOnly = True
        column.VisibleIndex = 7
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlBranchColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.Caption = "الفرع"
        column.FieldName = "br_name"
        column.VisibleIndex = 3
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlNumberColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.Caption = "الرقم"
        column.FieldName = "bill_no2"
        column.VisibleIndex = 1
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlAdjTypeColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.Caption = "نوع العملية"
        column.FieldName = "adj_name"
        column.VisibleIndex = 6
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlBandColumns(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
        Dim idColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControlIdColumn()
        __ctrl.Add(idColumn)
        Dim dateColumn As DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn = __BuildControlDateColumn()
        __ctrl.Add(dateColumn)
        Dim amountColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControlAmountColumn()
        __ctrl.Add(amountColumn)
        Dim branchColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControlBranchColumn()
        __ctrl.Add(branchColumn)
        Dim numberColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControlNumberColumn()
        __ctrl.Add(numberColumn)
        Dim adjTypeColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControlAdjTypeColumn()
        __ctrl.Add(adjTypeColumn)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlBandColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn
        Dim band As New DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn()
        band.Caption = "تسوية مخزنية"
        band.VisibleIndex = 0
        band.CssClasses.HeaderCell = "text-center text-bold"
        __BuildControlBandColumns(band.Columns)
        Return band
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlGridColumns(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
        Dim band As DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn = __BuildControlBandColumn()
        __ctrl.Add(band)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlNewItem() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Name = "New"
        item.Text = "تسوية مخزنية"
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlEditItem() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Name = "Edit"
        item.Text = "تعديل"
        item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Edit
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlDeleteItem() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Delete
        item.Name = "Delete"
        item.Text = "حذف"
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlPrintItem() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
        item.BeginGroup = True
        item.Name = "Print"
        item.Text = "طباعة"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlSearchClearButton(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapClearButton)
        __ctrl.DisplayMode = DevExpress.Web.ClearButtonDisplayMode.OnHover
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlSearchClientSideEvents(ByVal __ctrl As DevExpress.Web.ButtonEditClientSideEvents)
        __ctrl.ButtonClick = "function(s,e) { search(e); }"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlSearchButton() As DevExpress.Web.Bootstrap.BootstrapEditButton
        Dim button As New DevExpress.Web.Bootstrap.BootstrapEditButton()
        button.IconCssClass = "fa fa-search text-dark"
        button.ButtonCssClass = "bg-light border-0 p-1"
        button.Visible = False
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlSearchButtons(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditButtonCollection)
        Dim button As DevExpress.Web.Bootstrap.BootstrapEditButton = __BuildControlSearchButton()
        __ctrl.Add(button)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControltbToolbarSearch() As DevExpress.Web.Bootstrap.BootstrapButtonEdit
        Dim searchEdit As New DevExpress.Web.Bootstrap.BootstrapButtonEdit()
        searchEdit.TemplateControl = Me
        searchEdit.ApplyStyleSheetSkin(Me.Page)
        searchEdit.ApplyStyleSheetThemeInternal()
        searchEdit.ID = "tbToolbarSearch"
        searchEdit.NullText = "بحث ..."
        __BuildControlSearchClearButton(searchEdit.ClearButton)
        __BuildControlSearchClientSideEvents(CType(searchEdit, DevExpress.Web.ASPxButtonEdit).ClientSideEvents)
        __BuildControlSearchButtons(searchEdit.Buttons)
        Return searchEdit
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlSearchTemplate(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim searchEdit As DevExpress.Web.Bootstrap.BootstrapButtonEdit = __BuildControltbToolbarSearch()
        parser.AddParsedSubObject(searchEdit)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlSearchItem() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Template = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlSearchTemplate))
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlPdfItem() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
        item.Text = "PDF"
        item.Name = "ExportToPDF"
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlExcelItem() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
        item.Text = "Excel"
        item.BeginGroup = True
        item.CssClass = "mx-1"
        item.Name = "ExportToXLSX"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlToolbarItems(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItemCollection)
        Dim newItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControlNewItem()
        __ctrl.Add(newItem)
        Dim editItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControlEditItem()
        __ctrl.Add(editItem)
        Dim deleteItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControlDeleteItem()
        __ctrl.Add(deleteItem)
        Dim printItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControlPrintItem()
        __ctrl.Add(printItem)
        Dim searchItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControlSearchItem()
        __ctrl.Add(searchItem)
        Dim pdfItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControlPdfItem()
        __ctrl.Add(pdfItem)
        Dim excelItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControlExcelItem()
        __ctrl.Add(excelItem)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlToolbar() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbar
        Dim toolbar As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbar()
        toolbar.Name = "toolbar"
        toolbar.Position = DevExpress.Web.GridToolbarPosition.Top
        toolbar.ShowInsidePanel = True
        __BuildControlToolbarItems(toolbar.Items)
        Return toolbar
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlToolbars(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCollection)
        Dim toolbar As DevExpress.Web.Bootstrap.BootstrapGridViewToolbar = __BuildControlToolbar()
        __ctrl.Add(toolbar)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlSearchPanelSettings(ByVal __ctrl As DevExpress.Web.ASPxGridViewSearchPanelSettings)
        __ctrl.CustomEditorID = "tbToolbarSearch"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlBehaviorSettings(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewBehaviorSettings)
        __ctrl.AllowFocusedRow = True
        __ctrl.ConfirmDelete = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlGridClientSideEvents(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
        __ctrl.ToolbarItemClick = "OnToolbarItemClick"
        __ctrl.RowDblClick = "function(s, e) {" & vbCrLf & "ASPxGridView1.PerformCallback(1);" & vbTab & vbCrLf & "}"
        __ctrl.EndCallback = "function(s, e) {" & vbCrLf &
            "           if (s.cp_redirect) {  " & vbCrLf &
            "        window.open(s.cp_redirect_url, '_blank');  " & vbCrLf &
            "        delete (s.cp_redirect);  " & vbCrLf &
            "    }" & vbCrLf & vbCrLf & "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlASPxGridView1() As DevExpress.Web.Bootstrap.BootstrapGridView
        Dim grid As New DevExpress.Web.Bootstrap.BootstrapGridView()
        ASPxGridView1 = grid
        grid.ApplyStyleSheetSkin(Me.Page)
        grid.ApplyStyleSheetThemeInternal()
        grid.ID = "ASPxGridView1"
        grid.DataSourceID = "SqlDataSource1"
        grid.ClientInstanceName = "ASPxGridView1"
        grid.KeyFieldName = "id;tr_type"
        CType(grid, DevExpress.Web.ASPxGridView).AutoGenerateColumns = False
        __BuildControlGridColumns(grid.Columns)
        __BuildControlToolbars(grid.Toolbars)
        __BuildControlSearchPanelSettings(CType(grid, DevExpress.Web.ASPxGridView).SettingsSearchPanel)
        __BuildControlBehaviorSettings(grid.SettingsBehavior)
        __BuildControlGridClientSideEvents(grid.ClientSideEvents)
        RemoveHandler grid.ToolbarItemClick, AddressOf Grid_ToolbarItemClick
        AddHandler grid.ToolbarItemClick, AddressOf Grid_ToolbarItemClick
        RemoveHandler grid.CustomColumnDisplayText, AddressOf ASPxGridView1_CustomColumnDisplayText
        AddHandler grid.CustomColumnDisplayText, AddressOf ASPxGridView1_CustomColumnDisplayText
        RemoveHandler grid.CustomCallback, AddressOf ASPxGridView1_CustomCallback
        AddHandler grid.CustomCallback, AddressOf ASPxGridView1_CustomCallback
        RemoveHandler grid.RowDeleting, AddressOf ASPxGridView1_RowDeleting
        AddHandler grid.RowDeleting, AddressOf ASPxGridView1_RowDeleting
        Return grid
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlExporter() As DevExpress.Web.ASPxGridViewExporter
        Dim exporterControl As New DevExpress.Web.ASPxGridViewExporter()
        Exporter = exporterControl
        exporterControl.ApplyStyleSheetSkin(Me.Page)
        exporterControl.ID = "Exporter"
        exporterControl.GridViewID = "ASPxGridView1"
        Return exporterControl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlCompIdParameter() As System.Web.UI.WebControls.SessionParameter
        Dim parameter As New System.Web.UI.WebControls.SessionParameter()
        parameter.DefaultValue = "0"
        parameter.Name = "comp_id"
        parameter.SessionField = "comp_id"
        parameter.Type = System.TypeCode.Int32
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlUserIdParameter() As System.Web.UI.WebControls.SessionParameter
        Dim parameter As New System.Web.UI.WebControls.SessionParameter()
        parameter.DefaultValue = "0"
        parameter.Name = "user_id"
        parameter.SessionField = "user_id"
        parameter.Type = System.TypeCode.Int32
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlSelectParameters(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim compIdParameter As System.Web.UI.WebControls.SessionParameter = __BuildControlCompIdParameter()
        __ctrl.Add(compIdParameter)
        Dim userIdParameter As System.Web.UI.WebControls.SessionParameter = __BuildControlUserIdParameter()
        __ctrl.Add(userIdParameter)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
        Dim dataSource As New System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource1 = dataSource
        dataSource.ID = "SqlDataSource1"
        dataSource.SelectCommand = "select b.name bill_type_name,c.name br_name,d.name adj_name" & vbCrLf &
            "        , a.id,a.tr_type,a.date_,a.bill_no2" & vbCrLf &
            "        ,round(a.amount,3) amount_" & vbCrLf &
            "from bills a,bill_type b,branches c,adj_type d" & vbCrLf &
            "where a.bill_type=b.id  " & vbCrLf &
            "and a.br_id=c.id and a.adj_id=d.id" & vbCrLf &
            "         and  a.comp_id=@comp_id " & vbCrLf &
            vbTab & vbTab & vbTab & " and check_user(a.r_user_id,@user_id) and a.tr_type=4 order by a.date_ desc,a.id desc"
        __BuildControlSelectParameters(dataSource.SelectParameters)
        dataSource.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_adj_list_ascx)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(50200, 886, True))
        Dim grid As DevExpress.Web.Bootstrap.BootstrapGridView = __BuildControlASPxGridView1()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
        Dim exporterControl As DevExpress.Web.ASPxGridViewExporter = __BuildControlExporter()
        parser.AddParsedSubObject(exporterControl)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
        Dim dataSource As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource1()
        parser.AddParsedSubObject(dataSource)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "</div>" & vbCrLf & "        </div>" & vbCrLf & "</div>"))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
