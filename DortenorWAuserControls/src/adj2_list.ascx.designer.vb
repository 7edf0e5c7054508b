Option Strict On
Option Explicit On

Imports DortenorWA.userControls
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
Public Class usercontrols_adj2_list_ascx
    Inherits Global.userControls_adj2_list

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object

    <System.Diagnostics.DebuggerNonUserCode>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/adj2_list.ascx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            __initialized = True
        End If
    End Sub

    '''<summary>
    '''Profile property.
    '''</summary>
    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    Protected ReadOnly Property ApplicationInstance() As global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub BuildGridSettings(settings As BootstrapGridViewSettings)
        settings.ShowFooter = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub BuildAdaptivitySettings(settings As BootstrapGridViewAdaptivitySettings)
        settings.AdaptivityMode = GridViewAdaptivityMode.HideDataCells
        settings.AllowOnlyOneAdaptiveDetailExpanded = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildIdColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.FieldName = "id"
        column.VisibleIndex = 0
        column.Visible = False
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildDateColumn() As BootstrapGridViewDateColumn
        Dim column As New BootstrapGridViewDateColumn()
        column.Caption = "التاريخ"
        column.FieldName = "date_"
        column.VisibleIndex = 2
        column.PropertiesDateEdit.DisplayFormatString = "dd/MM/yyyy"
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildAmountColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "إجمالي التكلفة"
        column.FieldName = "amount"
        column.ReadOnly = True
        column.VisibleIndex = 8
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildBranchColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "الفرع"
        column.FieldName = "br_name"
        column.VisibleIndex = 3
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildCustomerColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "الإسم"
        column.FieldName = "cus_name"
        column.VisibleIndex = 3
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildNumberColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "الرقم"
        column.FieldName = "bill_no2"
        column.VisibleIndex = 1
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildAdjustmentTypeColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "نوع العملية"
        column.FieldName = "adj_name"
        column.VisibleIndex = 6
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildCurrencyColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "العملة"
        column.FieldName = "curr"
        column.VisibleIndex = 7
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildDiscountColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "مبلغ التخفيض"
        column.FieldName = "d_amount"
        column.ReadOnly = True
        column.VisibleIndex = 8
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildTaxColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "الضريبة"
        column.FieldName = "tax_amount"
        column.ReadOnly = True
        column.VisibleIndex = 8
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildFeesColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "الرسوم"
        column.FieldName = "cost2"
        column.ReadOnly = True
        column.VisibleIndex = 8
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub BuildBandColumns(columns As BootstrapGridViewColumnCollection)
        Dim idColumn As BootstrapGridViewTextColumn = BuildIdColumn()
        columns.Add(idColumn)
        Dim dateColumn As BootstrapGridViewDateColumn = BuildDateColumn()
        columns.Add(dateColumn)
        Dim amountColumn As BootstrapGridViewTextColumn = BuildAmountColumn()
        columns.Add(amountColumn)
        Dim branchColumn As BootstrapGridViewTextColumn = BuildBranchColumn()
        columns.Add(branchColumn)
        Dim customerColumn As BootstrapGridViewTextColumn = BuildCustomerColumn()
        columns.Add(customerColumn)
        Dim numberColumn As BootstrapGridViewTextColumn = BuildNumberColumn()
        columns.Add(numberColumn)
        Dim adjustmentTypeColumn As BootstrapGridViewTextColumn = BuildAdjustmentTypeColumn()
        columns.Add(adjustmentTypeColumn)
        Dim currencyColumn As BootstrapGridViewTextColumn = BuildCurrencyColumn()
        columns.Add(currencyColumn)
        Dim discountColumn As BootstrapGridViewTextColumn = BuildDiscountColumn()
        columns.Add(discountColumn)
        Dim taxColumn As BootstrapGridViewTextColumn = BuildTaxColumn()
        columns.Add(taxColumn)
        Dim feesColumn As BootstrapGridViewTextColumn = BuildFeesColumn()
        columns.Add(feesColumn)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildBandColumn() As BootstrapGridViewBandColumn
        Dim band As New BootstrapGridViewBandColumn()
        band.Caption = "صرف وتوريد مخزني"
        band.VisibleIndex = 0
        band.CssClasses.HeaderCell = "text-center text-bold"
        BuildBandColumns(band.Columns)
        Return band
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub BuildGridColumns(columns As BootstrapGridViewColumnCollection)
        Dim band As BootstrapGridViewBandColumn = BuildBandColumn()
        columns.Add(band)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildSummaryItem() As ASPxSummaryItem
        Dim item As New ASPxSummaryItem()
        item.FieldName = "amount"
        item.ShowInColumn = "amount"
        item.SummaryType = DevExpress.Data.SummaryItemType.Custom
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub BuildTotalSummary(items As ASPxSummaryItemCollection)
        Dim item As ASPxSummaryItem = BuildSummaryItem()
        items.Add(item)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildNewItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Name = "New"
        item.Text = "إضافة توريد مخزني"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildEditItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Name = "Edit"
        item.Text = "تعديل"
        item.Command = BootstrapGridViewToolbarCommand.Edit
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildDeleteItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.Delete
        item.Name = "Delete"
        item.Text = "حذف"
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildPrintItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.Custom
        item.BeginGroup = True
        item.Name = "Print"
        item.Text = "طباعة"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub BuildSearchClearButton(button As BootstrapClearButton)
        button.DisplayMode = ClearButtonDisplayMode.Never
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub BuildSearchClientSideEvents(events As ButtonEditClientSideEvents)
        events.ButtonClick = "function(s,e) { search(e); }"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildSearchButton() As BootstrapEditButton
        Dim button As New BootstrapEditButton()
        button.IconCssClass = "fa fa-search text-dark"
        button.ButtonCssClass = "bg-light border-0 p-1"
        button.Visible = False
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub BuildSearchButtons(buttons As BootstrapEditButtonCollection)
        Dim button As BootstrapEditButton = BuildSearchButton()
        buttons.Add(button)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildSearchBox() As BootstrapButtonEdit
        Dim searchBox As New BootstrapButtonEdit()
        searchBox.TemplateControl = Me
        searchBox.ApplyStyleSheetSkin(Me.Page)
        searchBox.ApplyStyleSheetThemeInternal()
        searchBox.ID = "tbToolbarSearch"
        searchBox.NullText = "بحث ..."
        BuildSearchClearButton(searchBox.ClearButton)
        BuildSearchClientSideEvents(searchBox.ClientSideEvents)
        BuildSearchButtons(searchBox.Buttons)
        Return searchBox
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub BuildSearchTemplate(container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim searchBox As BootstrapButtonEdit = BuildSearchBox()
        parser.AddParsedSubObject(searchBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildSearchItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildSearchTemplate))
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildPdfItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.Custom
        item.Text = "PDF"
        item.Name = "ExportToPDF"
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildExcelItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.Custom
        item.Text = "Excel"
        item.BeginGroup = True
        item.CssClass = "mx-1"
        item.Name = "ExportToXLSX"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub BuildToolbarItems(items As BootstrapGridViewToolbarItemCollection)
        Dim newItem As BootstrapGridViewToolbarItem = BuildNewItem()
        items.Add(newItem)
        Dim editItem As BootstrapGridViewToolbarItem = BuildEditItem()
        items.Add(editItem)
        Dim deleteItem As BootstrapGridViewToolbarItem = BuildDeleteItem()
        items.Add(deleteItem)
        Dim printItem As BootstrapGridViewToolbarItem = BuildPrintItem()
        items.Add(printItem)
        Dim searchItem As BootstrapGridViewToolbarItem = BuildSearchItem()
        items.Add(searchItem)
        Dim pdfItem As BootstrapGridViewToolbarItem = BuildPdfItem()
        items.Add(pdfItem)
        Dim excelItem As BootstrapGridViewToolbarItem = BuildExcelItem()
        items.Add(excelItem)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildToolbar() As BootstrapGridViewToolbar
        Dim toolbar As New BootstrapGridViewToolbar()
        toolbar.Name = "toolbar"
        toolbar.Position = GridToolbarPosition.Top
        toolbar.ShowInsidePanel = True
        BuildToolbarItems(toolbar.Items)
        Return toolbar
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub BuildToolbars(toolbars As BootstrapGridViewToolbarCollection)
        Dim toolbar As BootstrapGridViewToolbar = BuildToolbar()
        toolbars.Add(toolbar)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub BuildSearchPanelSettings(settings As ASPxGridViewSearchPanelSettings)
        settings.CustomEditorID = "tbToolbarSearch"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub BuildBehaviorSettings(settings As BootstrapGridViewBehaviorSettings)
        settings.AllowFocusedRow = True
        settings.ConfirmDelete = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub BuildClientSideEvents(events As BootstrapGridViewClientSideEvents)
        events.ToolbarItemClick = "OnToolbarItemClick"
        events.RowDblClick = "function(s, e) {" & vbCrLf & "ASPxGridView1.PerformCallback(1);" & vbTab & vbCrLf & "}"
        events.EndCallback = "function(s, e) {" & vbCrLf &
            "           if (s.cp_redirect) {  " & vbCrLf &
            "        window.open(s.cp_redirect_url, '_blank');  " & vbCrLf &
            "        delete (s.cp_redirect);  " & vbCrLf &
            "    }" & vbCrLf &
            vbCrLf &
            "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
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
        BuildGridSettings(grid.Settings)
        BuildAdaptivitySettings(grid.SettingsAdaptivity)
        BuildGridColumns(grid.Columns)
        BuildTotalSummary(grid.TotalSummary)
        BuildToolbars(grid.Toolbars)
        BuildSearchPanelSettings(grid.SettingsSearchPanel)
        BuildBehaviorSettings(grid.SettingsBehavior)
        BuildClientSideEvents(grid.ClientSideEvents)
        RemoveHandler grid.ToolbarItemClick, AddressOf MyBase.Grid_ToolbarItemClick
        AddHandler grid.ToolbarItemClick, AddressOf MyBase.Grid_ToolbarItemClick
        RemoveHandler grid.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        AddHandler grid.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        RemoveHandler grid.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        AddHandler grid.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        RemoveHandler grid.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
        AddHandler grid.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
        RemoveHandler grid.CustomSummaryCalculate, AddressOf MyBase.ASPxGridView1_CustomSummaryCalculate
        AddHandler grid.CustomSummaryCalculate, AddressOf MyBase.ASPxGridView1_CustomSummaryCalculate
        Return grid
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlExporter() As ASPxGridViewExporter
        Dim gridExporter As New ASPxGridViewExporter()
        Exporter = gridExporter
        gridExporter.ApplyStyleSheetSkin(Me.Page)
        gridExporter.ID = "Exporter"
        gridExporter.GridViewID = "ASPxGridView1"
        Return gridExporter
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildCompIdParameter() As SessionParameter
        Dim parameter As New SessionParameter()
        parameter.DefaultValue = "0"
        parameter.Name = "comp_id"
        parameter.SessionField = "comp_id"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildUserIdParameter() As SessionParameter
        Dim parameter As New SessionParameter()
        parameter.DefaultValue = "0"
        parameter.Name = "user_id"
        parameter.SessionField = "user_id"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function BuildTrTypeParameter() As QueryStringParameter
        Dim parameter As New QueryStringParameter()
        parameter.Name = "tr_type"
        parameter.QueryStringField = "t"
        parameter.DefaultValue = "-1"
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub BuildSelectParameters(parameters As ParameterCollection)
        Dim compIdParameter As SessionParameter = BuildCompIdParameter()
        parameters.Add(compIdParameter)
        Dim userIdParameter As SessionParameter = BuildUserIdParameter()
        parameters.Add(userIdParameter)
        Dim trTypeParameter As QueryStringParameter = BuildTrTypeParameter()
        parameters.Add(trTypeParameter)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource1() As SqlDataSource
        Dim dataSource As New SqlDataSource()
        SqlDataSource1 = dataSource
        dataSource.ID = "SqlDataSource1"
        dataSource.SelectCommand = "select b.name bill_type_name,c.name br_name,e.name adj_name," & vbCrLf &
            "         COALESCE((select name from customers where id=a.cus_id and comp_id=a.comp_id),a.param2)  cus_name" & vbCrLf &
            "       " & vbCrLf &
            "        , a.*,f.name curr" & vbCrLf &
            "from bills a,bill_type b,branches c,tran_type e,currency f" & vbCrLf &
            "where a.bill_type=b.id  " & vbCrLf &
            "and a.br_id=c.id  and a.tr_type=e.id and a.curr_id=f.id" & vbCrLf &
            "         and  a.comp_id=@comp_id and a.tr_type in(11,21,211)" & vbCrLf &
            vbTab & vbTab & vbTab & " and check_user(a.r_user_id,@user_id)" & vbCrLf &
            "        and substring(a.tr_type::text,1,2)=@tr_type order by a.date_ desc"
        BuildSelectParameters(dataSource.SelectParameters)
        dataSource.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlTree(__ctrl As usercontrols_adj2_list_ascx)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(37327, 929, True))
        Dim grid As BootstrapGridView = __BuildControlASPxGridView1()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim gridExporter As ASPxGridViewExporter = __BuildControlExporter()
        parser.AddParsedSubObject(gridExporter)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim dataSource As SqlDataSource = __BuildControlSqlDataSource1()
        parser.AddParsedSubObject(dataSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "</div>" & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
