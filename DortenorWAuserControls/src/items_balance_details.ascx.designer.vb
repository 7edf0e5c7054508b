Imports DortenorWA.userControls
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
Public Class usercontrols_items_balance_details_ascx
    Inherits Global.userControls_items_balance_details

    Private Shared initialized As Boolean
    Private Shared stringResource As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/items_balance_details.ascx"
        If Not initialized Then
            stringResource = MyBase.ReadStringResource()
            initialized = True
        End If
    End Sub

    '''<summary>
    '''Profile property.
    '''</summary>
    Protected Shadows ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    Protected Shadows ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControlCompsCompIdParameter() As SessionParameter
        Dim sessionParam As New SessionParameter()
        sessionParam.DefaultValue = "0"
        sessionParam.Name = "comp_id"
        sessionParam.SessionField = "comp_id"
        sessionParam.Type = TypeCode.Int32
        Return sessionParam
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlCompsUserIdParameter() As SessionParameter
        Dim sessionParam As New SessionParameter()
        sessionParam.DefaultValue = "-1"
        sessionParam.Name = "user_id"
        sessionParam.SessionField = "user_id"
        sessionParam.Type = TypeCode.Int32
        Return sessionParam
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlCompsSelectParameters(parameters As ParameterCollection)
        Dim compParam As SessionParameter = __BuildControlCompsCompIdParameter()
        parameters.Add(compParam)
        Dim userParam As SessionParameter = __BuildControlCompsUserIdParameter()
        parameters.Add(userParam)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_comps() As SqlDataSource
        Dim source As New SqlDataSource()
        SqlDataSource_comps = source
        source.ID = "SqlDataSource_comps"
        source.SelectCommand = "select id,name from companies " & vbCrLf & "where id=@comp_id or 0=@user_id" & vbCrLf & "order by id"
        __BuildControlCompsSelectParameters(source.SelectParameters)
        source.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return source
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlClientSideEvents(clientEvents As BootstrapGridViewClientSideEvents)
        clientEvents.ToolbarItemClick = "OnToolbarItemClick"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlClientSideEventsRowDblClick(clientEvents As BootstrapGridViewClientSideEvents)
        clientEvents.ToolbarItemClick = "OnToolbarItemClick"
        clientEvents.RowDblClick = "function(s, e) {" & vbCrLf & "ASPxGridView1.PerformCallback(1);" & vbTab & vbCrLf & "}"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlSettingsSearchPanel(settings As ASPxGridViewSearchPanelSettings)
        settings.CustomEditorID = "tbToolbarSearch"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlIdEditFormSettings(settings As BootstrapGridColumnEditFormSettings)
        settings.Visible = DevExpress.Utils.DefaultBoolean.False
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlIdColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "id"
        column.FieldName = "_id"
        column.ReadOnly = True
        column.Visible = False
        column.VisibleIndex = 12
        __BuildControlIdEditFormSettings(column.SettingsEditForm)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlBillNoRequiredField(required As RequiredFieldValidationPattern)
        required.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlBillNoValidationSettings(validation As BootstrapEditorValidationSettings)
        __BuildControlBillNoRequiredField(validation.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlBillNoTextEdit(properties As BootstrapTextBoxProperties)
        __BuildControlBillNoValidationSettings(properties.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlBillNoColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "رقم الفاتورة"
        column.FieldName = "f7"
        column.VisibleIndex = 0
        __BuildControlBillNoTextEdit(column.PropertiesTextEdit)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlBillTypeRequiredField(required As RequiredFieldValidationPattern)
        required.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlBillTypeValidationSettings(validation As BootstrapEditorValidationSettings)
        __BuildControlBillTypeRequiredField(validation.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlBillTypeTextEdit(properties As BootstrapTextBoxProperties)
        __BuildControlBillTypeValidationSettings(properties.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlBillTypeColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "نوع الفاتورة"
        column.FieldName = "f1"
        column.VisibleIndex = 1
        __BuildControlBillTypeTextEdit(column.PropertiesTextEdit)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlBaseUnitColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "الوحدة الأساسية"
        column.FieldName = "base_unit"
        column.VisibleIndex = 3
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlBranchIdColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "br_id"
        column.FieldName = "br_id"
        column.Visible = False
        column.VisibleIndex = 9
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlBillIdColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "bill_id"
        column.FieldName = "bill_id"
        column.Visible = False
        column.VisibleIndex = 9
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTranTypeColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "tr_type"
        column.FieldName = "tr_type"
        column.Visible = False
        column.VisibleIndex = 9
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlInQuantitySpinEdit(properties As BootstrapSpinEditProperties)
        properties.DisplayFormatString = "g"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlInQuantityColumn() As BootstrapGridViewSpinEditColumn
        Dim column As New BootstrapGridViewSpinEditColumn()
        column.Caption = "الكمية"
        column.FieldName = "f4"
        column.VisibleIndex = 0
        __BuildControlInQuantitySpinEdit(column.PropertiesSpinEdit)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlInValueRequiredField(required As RequiredFieldValidationPattern)
        required.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlInValueValidationSettings(validation As BootstrapEditorValidationSettings)
        __BuildControlInValueRequiredField(validation.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlInValueSpinEdit(properties As BootstrapSpinEditProperties)
        properties.ClientInstanceName = "parent_id"
        properties.DisplayFormatString = "g"
        __BuildControlInValueValidationSettings(properties.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlInValueColumn() As BootstrapGridViewSpinEditColumn
        Dim column As New BootstrapGridViewSpinEditColumn()
        column.Caption = "القيمة"
        column.FieldName = "f8"
        column.VisibleIndex = 1
        __BuildControlInValueSpinEdit(column.PropertiesSpinEdit)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlInColumns(columns As BootstrapGridViewColumnCollection)
        Dim quantityColumn As BootstrapGridViewSpinEditColumn = __BuildControlInQuantityColumn()
        columns.Add(quantityColumn)
        Dim valueColumn As BootstrapGridViewSpinEditColumn = __BuildControlInValueColumn()
        columns.Add(valueColumn)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlInBand() As BootstrapGridViewBandColumn
        Dim band As New BootstrapGridViewBandColumn()
        band.Caption = "الوارد"
        band.VisibleIndex = 4
        __BuildControlInColumns(band.Columns)
        Return band
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlOutQuantityRequiredField(required As RequiredFieldValidationPattern)
        required.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlOutQuantityValidationSettings(validation As BootstrapEditorValidationSettings)
        __BuildControlOutQuantityRequiredField(validation.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlOutQuantitySpinEdit(properties As BootstrapSpinEditProperties)
        properties.ClientInstanceName = "acc_type"
        properties.DisplayFormatString = "g"
        __BuildControlOutQuantityValidationSettings(properties.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlOutQuantityColumn() As BootstrapGridViewSpinEditColumn
        Dim column As New BootstrapGridViewSpinEditColumn()
        column.Caption = "الكمية"
        column.FieldName = "f5"
        column.VisibleIndex = 0
        __BuildControlOutQuantitySpinEdit(column.PropertiesSpinEdit)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlOutValueSpinEdit(properties As BootstrapSpinEditProperties)
        properties.DisplayFormatString = "g"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlOutValueColumn() As BootstrapGridViewSpinEditColumn
        Dim column As New BootstrapGridViewSpinEditColumn()
        column.Caption = "القيمة"
        column.FieldName = "f9"
        column.VisibleIndex = 1
        __BuildControlOutValueSpinEdit(column.PropertiesSpinEdit)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlOutColumns(columns As BootstrapGridViewColumnCollection)
        Dim quantityColumn As BootstrapGridViewSpinEditColumn = __BuildControlOutQuantityColumn()
        columns.Add(quantityColumn)
        Dim valueColumn As BootstrapGridViewSpinEditColumn = __BuildControlOutValueColumn()
        columns.Add(valueColumn)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlOutBand() As BootstrapGridViewBandColumn
        Dim band As New BootstrapGridViewBandColumn()
        band.Caption = "المنصرف"
        band.VisibleIndex = 5
        __BuildControlOutColumns(band.Columns)
        Return band
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlAvailableSpinEdit(properties As BootstrapSpinEditProperties)
        properties.DisplayFormatString = "g"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlAvailableColumn() As BootstrapGridViewSpinEditColumn
        Dim column As New BootstrapGridViewSpinEditColumn()
        column.Caption = "المتاح"
        column.FieldName = "f6"
        column.VisibleIndex = 0
        __BuildControlAvailableSpinEdit(column.PropertiesSpinEdit)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlCostSpinEdit(properties As BootstrapSpinEditProperties)
        properties.DisplayFormatString = "g"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlCostColumn() As BootstrapGridViewSpinEditColumn
        Dim column As New BootstrapGridViewSpinEditColumn()
        column.Caption = "التكلفة"
        column.FieldName = "f10"
        column.VisibleIndex = 1
        __BuildControlCostSpinEdit(column.PropertiesSpinEdit)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTotalSpinEdit(properties As BootstrapSpinEditProperties)
        properties.DisplayFormatString = "g"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTotalColumn() As BootstrapGridViewSpinEditColumn
        Dim column As New BootstrapGridViewSpinEditColumn()
        column.Caption = "المجموع"
        column.FieldName = "f11"
        column.VisibleIndex = 2
        __BuildControlTotalSpinEdit(column.PropertiesSpinEdit)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlBalanceColumns(columns As BootstrapGridViewColumnCollection)
        Dim availableColumn As BootstrapGridViewSpinEditColumn = __BuildControlAvailableColumn()
        columns.Add(availableColumn)
        Dim costColumn As BootstrapGridViewSpinEditColumn = __BuildControlCostColumn()
        columns.Add(costColumn)
        Dim totalColumn As BootstrapGridViewSpinEditColumn = __BuildControlTotalColumn()
        columns.Add(totalColumn)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlBalanceBand() As BootstrapGridViewBandColumn
        Dim band As New BootstrapGridViewBandColumn()
        band.Caption = "الرصيد"
        band.VisibleIndex = 7
        __BuildControlBalanceColumns(band.Columns)
        Return band
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlDateColumn() As BootstrapGridViewDateColumn
        Dim column As New BootstrapGridViewDateColumn()
        column.Caption = "التاريخ"
        column.FieldName = "f2"
        column.VisibleIndex = 2
        column.PropertiesDateEdit.DisplayFormatString = "dd/MM/yyyy"
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTitleColumns(columns As BootstrapGridViewColumnCollection)
        Dim idColumn As BootstrapGridViewTextColumn = __BuildControlIdColumn()
        columns.Add(idColumn)
        Dim billNoColumn As BootstrapGridViewTextColumn = __BuildControlBillNoColumn()
        columns.Add(billNoColumn)
        Dim billTypeColumn As BootstrapGridViewTextColumn = __BuildControlBillTypeColumn()
        columns.Add(billTypeColumn)
        Dim baseUnitColumn As BootstrapGridViewTextColumn = __BuildControlBaseUnitColumn()
        columns.Add(baseUnitColumn)
        Dim branchIdColumn As BootstrapGridViewTextColumn = __BuildControlBranchIdColumn()
        columns.Add(branchIdColumn)
        Dim billIdColumn As BootstrapGridViewTextColumn = __BuildControlBillIdColumn()
        columns.Add(billIdColumn)
        Dim tranTypeColumn As BootstrapGridViewTextColumn = __BuildControlTranTypeColumn()
        columns.Add(tranTypeColumn)
        Dim inBand As BootstrapGridViewBandColumn = __BuildControlInBand()
        columns.Add(inBand)
        Dim outBand As BootstrapGridViewBandColumn = __BuildControlOutBand()
        columns.Add(outBand)
        Dim balanceBand As BootstrapGridViewBandColumn = __BuildControlBalanceBand()
        columns.Add(balanceBand)
        Dim dateColumn As BootstrapGridViewDateColumn = __BuildControlDateColumn()
        columns.Add(dateColumn)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTitleBand() As BootstrapGridViewBandColumn
        Dim band As New BootstrapGridViewBandColumn()
        band.Caption = "تقرير حركة الأصناف"
        band.Name = "title"
        band.VisibleIndex = 0
        __BuildControlTitleColumns(band.Columns)
        Return band
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlGridColumns(columns As BootstrapGridViewColumnCollection)
        Dim titleBand As BootstrapGridViewBandColumn = __BuildControlTitleBand()
        columns.Add(titleBand)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlEditToolbarItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Name = "Edit"
        item.Command = BootstrapGridViewToolbarCommand.Edit
        item.Text = "تعديل"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlPdfToolbarItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.Custom
        item.Text = "PDF"
        item.Name = "ExportToPDF"
        item.BeginGroup = True
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlExcelToolbarItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.Custom
        item.Text = "Excel"
        item.BeginGroup = True
        item.Name = "ExportToXLSX"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlSearchClearButton(clearButton As BootstrapClearButton)
        clearButton.DisplayMode = ClearButtonDisplayMode.Auto
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSearchEditButton() As BootstrapEditButton
        Dim button As New BootstrapEditButton()
        button.IconCssClass = "fa fa-search text-dark"
        button.ButtonCssClass = "bg-light border-0 p-1"
        button.Visible = False
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlSearchButtons(buttons As BootstrapEditButtonCollection)
        Dim button As BootstrapEditButton = __BuildControlSearchEditButton()
        buttons.Add(button)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlToolbarSearch() As BootstrapButtonEdit
        Dim search As New BootstrapButtonEdit()
        search.TemplateControl = Me
        search.ApplyStyleSheetSkin(Me.Page)
        search.ApplyStyleSheetThemeInternal()
        search.ID = "tbToolbarSearch"
        search.Width = New Unit(150.0, UnitType.Pixel)
        search.NullText = "بحث ..."
        __BuildControlSearchClearButton(search.ClearButton)
        __BuildControlSearchButtons(search.Buttons)
        Return search
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlSearchTemplate(container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(12, vbTab)))
        Dim search As BootstrapButtonEdit = __BuildControlToolbarSearch()
        parser.AddParsedSubObject(search)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(11, vbTab)))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSearchToolbarItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlSearchTemplate))
        item.BeginGroup = True
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlToolbarItems(items As BootstrapGridViewToolbarItemCollection)
        Dim editItem As BootstrapGridViewToolbarItem = __BuildControlEditToolbarItem()
        items.Add(editItem)
        Dim pdfItem As BootstrapGridViewToolbarItem = __BuildControlPdfToolbarItem()
        items.Add(pdfItem)
        Dim excelItem As BootstrapGridViewToolbarItem = __BuildControlExcelToolbarItem()
        items.Add(excelItem)
        Dim searchItem As BootstrapGridViewToolbarItem = __BuildControlSearchToolbarItem()
        items.Add(searchItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlToolbar() As BootstrapGridViewToolbar
        Dim toolbar As New BootstrapGridViewToolbar()
        toolbar.Name = "toolbar"
        toolbar.Position = GridToolbarPosition.Top
        toolbar.ShowInsidePanel = True
        __BuildControlToolbarItems(toolbar.Items)
        Return toolbar
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlToolbars(toolbars As BootstrapGridViewToolbarCollection)
        Dim toolbar As BootstrapGridViewToolbar = __BuildControlToolbar()
        toolbars.Add(toolbar)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlInQuantitySummary() As ASPxSummaryItem
        Dim summary As New ASPxSummaryItem()
        summary.DisplayFormat = "{0}"
        summary.FieldName = "f4"
        summary.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Return summary
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlInValueSummary() As ASPxSummaryItem
        Dim summary As New ASPxSummaryItem()
        summary.DisplayFormat = "{0}"
        summary.FieldName = "f8"
        summary.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Return summary
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlOutQuantitySummary() As ASPxSummaryItem
        Dim summary As New ASPxSummaryItem()
        summary.DisplayFormat = "{0}"
        summary.FieldName = "f5"
        summary.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Return summary
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlOutValueSummary() As ASPxSummaryItem
        Dim summary As New ASPxSummaryItem()
        summary.DisplayFormat = "{0}"
        summary.FieldName = "f9"
        summary.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Return summary
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTotalSummary(summaries As ASPxSummaryItemCollection)
        Dim inQuantity As ASPxSummaryItem = __BuildControlInQuantitySummary()
        summaries.Add(inQuantity)
        Dim inValue As ASPxSummaryItem = __BuildControlInValueSummary()
        summaries.Add(inValue)
        Dim outQuantity As ASPxSummaryItem = __BuildControlOutQuantitySummary()
        summaries.Add(outQuantity)
        Dim outValue As ASPxSummaryItem = __BuildControlOutValueSummary()
        summaries.Add(outValue)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlBalanceIconSet() As GridViewFormatConditionIconSet
        Dim iconSet As New GridViewFormatConditionIconSet()
        iconSet.FieldName = "balance"
        iconSet.Format = GridConditionIconSetFormat.ColoredCirclesGreenRedBlack
        Return iconSet
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlFormatConditions(conditions As GridViewFormatConditionCollection)
        Dim iconSet As GridViewFormatConditionIconSet = __BuildControlBalanceIconSet()
        conditions.Add(iconSet)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxGridView1() As BootstrapGridView
        Dim grid As New BootstrapGridView()
        ASPxGridView1 = grid
        grid.ApplyStyleSheetSkin(Me.Page)
        grid.ApplyStyleSheetThemeInternal()
        grid.ID = "ASPxGridView1"
        grid.AutoGenerateColumns = False
        grid.ClientInstanceName = "ASPxGridView1"
        grid.KeyFieldName = "_id;br_id;bill_id;bill_tr_type"
        grid.DataSourceID = "SqlDataSource1"
        __BuildControlClientSideEvents(grid.ClientSideEvents)
        __BuildControlClientSideEventsRowDblClick(grid.ClientSideEvents)
        __BuildControlSettingsSearchPanel(DirectCast(grid, ASPxGridView).SettingsSearchPanel)
        __BuildControlGridColumns(grid.Columns)
        __BuildControlToolbars(grid.Toolbars)
        __BuildControlTotalSummary(DirectCast(grid, ASPxGridView).TotalSummary)
        __BuildControlFormatConditions(DirectCast(grid, ASPxGridView).FormatConditions)
        RemoveHandler grid.ToolbarItemClick, AddressOf MyBase.ASPxGridView1_ToolbarItemClick
        AddHandler grid.ToolbarItemClick, AddressOf MyBase.ASPxGridView1_ToolbarItemClick
        RemoveHandler DirectCast(grid, ASPxGridView).CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        AddHandler DirectCast(grid, ASPxGridView).CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        RemoveHandler grid.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        AddHandler grid.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        RemoveHandler DirectCast(grid, ASPxGridView).SummaryDisplayText, AddressOf MyBase.ASPxGridView1_SummaryDisplayText
        AddHandler DirectCast(grid, ASPxGridView).SummaryDisplayText, AddressOf MyBase.ASPxGridView1_SummaryDisplayText
        Return grid
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlItemIdParameter() As SessionParameter
        Dim sessionParam As New SessionParameter()
        sessionParam.Name = "item_details_id"
        sessionParam.SessionField = "item_details_id"
        sessionParam.DefaultValue = "-1"
        sessionParam.Type = TypeCode.Int32
        Return sessionParam
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlBranchIdParameter() As SessionParameter
        Dim sessionParam As New SessionParameter()
        sessionParam.Name = "item_details_br_id"
        sessionParam.SessionField = "item_details_br_id"
        sessionParam.DefaultValue = "-1"
        sessionParam.Type = TypeCode.Int32
        Return sessionParam
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlCompIdParameter() As SessionParameter
        Dim sessionParam As New SessionParameter()
        sessionParam.Name = "comp_id"
        sessionParam.SessionField = "comp_id"
        sessionParam.DefaultValue = "-1"
        sessionParam.Type = TypeCode.Int32
        Return sessionParam
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlSelectParameters(parameters As ParameterCollection)
        Dim itemParam As SessionParameter = __BuildControlItemIdParameter()
        parameters.Add(itemParam)
        Dim branchParam As SessionParameter = __BuildControlBranchIdParameter()
        parameters.Add(branchParam)
        Dim compParam As SessionParameter = __BuildControlCompIdParameter()
        parameters.Add(compParam)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource1() As SqlDataSource
        Dim source As New SqlDataSource()
        SqlDataSource1 = source
        source.ID = "SqlDataSource1"
        source.SelectCommand = " select a.bill_id as _id,(case when a.is_back=1 then 'مرتجع'||' ' else '' end ) " & vbCrLf &
            "                 ||b.name f1,a.date_ f2, a.name||'#'||a.bill_no2  f3,  " & vbCrLf &
            "                 round(( case when ( (a.tr_type in(2,21) and a.is_back=0)  or (a.tr_type=1 and a.is_back=1)  " & vbCrLf &
            "                 or (a.tr_type=3 and a.i_q<>0) or a.tr_type=0 or (a.tr_type=4 and a.adj_id in(2,4)))" & vbCrLf &
            StrDup(6, vbTab) & "then a.i_q else 0 end)::numeric,3) as f4 ," & vbCrLf &
            "round(( case when ( (a.tr_type in(2,21) and a.is_back=0)    " & vbCrLf &
            "                 or (a.tr_type=3 and a.i_q<>0) or a.tr_type=0) then a.i_u " & vbCrLf &
            "                  when (a.tr_type=1 and a.is_back=1) then a.r_u --fix return sales issue report" & vbCrLf &
            "                  when  (a.tr_type=4 and a.adj_id in(2,4)) " & vbCrLf &
            StrDup(6, vbTab) & "then a.i_u else 0 end)::numeric,3) as f4_ " & StrDup(6, vbTab) & vbCrLf &
            "                 ,round(( case when ( (a.tr_type in(1,11) and a.is_back=0)  or (a.tr_type=2 and a.is_back=1)  " & vbCrLf &
            "                 or (a.tr_type=3 and a.o_q<>0) or (a.tr_type=4 and a.adj_id not in(2,4))) " & vbCrLf &
            StrDup(6, vbTab) & " then a.o_q else 0 end)::numeric,3) as f5  " & vbCrLf &
            StrDup(4, vbTab) & " ,round(( case when ( (a.tr_type in(1,11) and a.is_back=0)  " & vbCrLf &
            "                  or (a.tr_type=2 and a.is_back=1) or (a.tr_type=3 and a.o_q<>0)) then a.o_u  " & vbCrLf &
            "                  when  (a.tr_type=4 and a.adj_id not in(2,4)) " & vbCrLf &
            StrDup(6, vbTab) & " then a.o_u else 0 end)::numeric,3) f5_  " & vbCrLf &
            "                 ,round(a.n_q::numeric,3) f6,a.bill_no2 f7,  " & vbCrLf &
            "                 round(( case when ( (a.tr_type in(2,21) and a.is_back=0)    " & vbCrLf &
            "                 or (a.tr_type=3 and a.i_q<>0) or a.tr_type=0) then a.i_q*a.i_u " & vbCrLf &
            "                  when (a.tr_type=1 and a.is_back=1) then a.i_q*a.r_u --fix return sales issue report" & vbCrLf &
            "                  when  (a.tr_type=4 and a.adj_id in(2,4)) " & vbCrLf &
            StrDup(6, vbTab) & "then a.i_q*a.i_u else 0 end)::numeric,3) f8  " & vbCrLf &
            "                 ,round(( case when ( (a.tr_type in(1,11) and a.is_back=0)  " & vbCrLf &
            "                  or (a.tr_type=2 and a.is_back=1) or (a.tr_type=3 and a.o_q<>0)) then a.o_q*a.o_u  " & vbCrLf &
            "                  when  (a.tr_type=4 and a.adj_id not in(2,4)) " & vbCrLf &
            StrDup(6, vbTab) & " then a.o_q*a.o_u else 0 end)::numeric,3) f9  " & vbCrLf &
            "                 ,round(a.n_u::numeric,3) f10,round(a.n_t::numeric,3) f11,a.name f12,a.tr_type f13,b.name item_name," & vbCrLf &
            StrDup(4, vbTab) & " d.id br_id,d.name br_name  ," & vbCrLf &
            StrDup(4, vbTab) & " (select name from units where id=c.unit_id) base_unit,a.bill_id,a.tr_type" & vbCrLf &
            "                ,a.tr_type bill_tr_type, a.bill_id" & vbCrLf &
            "                 from items_cost_calc a,tran_type b,items c,branches d  " & vbCrLf &
            "                  where a.tr_type=b.id and a.item_id=c.id and a.br_id=d.id " & vbCrLf &
            StrDup(4, vbTab) & "  and a.item_id=@item_details_id and d.id=@item_details_br_id and c.comp_id=@comp_id" & vbCrLf &
            "order by a.item_id,a.date_,a.bill_id"
        __BuildControlSelectParameters(source.SelectParameters)
        source.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return source
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_account_parent() As SqlDataSource
        Dim source As New SqlDataSource()
        SqlDataSource_account_parent = source
        source.ID = "SqlDataSource_account_parent"
        source.SelectCommand = "select id,name from account_tree order by id::text"
        source.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return source
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ctrl As usercontrols_items_balance_details_ascx)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(66459, 1088, True))
        Dim compsSource As SqlDataSource = __BuildControlSqlDataSource_comps()
        parser.AddParsedSubObject(compsSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "  " & vbCrLf & "            "))
        Dim grid As BootstrapGridView = __BuildControlASPxGridView1()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim itemsSource As SqlDataSource = __BuildControlSqlDataSource1()
        parser.AddParsedSubObject(itemsSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim accountSource As SqlDataSource = __BuildControlSqlDataSource_account_parent()
        parser.AddParsedSubObject(accountSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "                      </div>" & vbCrLf & "      </div>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
