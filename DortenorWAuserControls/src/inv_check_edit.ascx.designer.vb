Imports DortenorWA.userControls
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Compilation
Imports System.Globalization
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
Public Class usercontrols_inv_check_edit_ascx
    Inherits Global.userControls_inv_check_edit

    Private Shared initialized As Boolean

    <DebuggerNonUserCode>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/inv_check_edit.ascx"
        If Not initialized Then
            initialized = True
        End If
    End Sub

    Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance As global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    <DebuggerNonUserCode>
    Private Function BuildScriptsPlaceHolder() As PlaceHolder
        Dim holder As New PlaceHolder()
        holder.SetRenderMethodDelegate(New RenderMethod(AddressOf RenderScripts))
        Return holder
    End Function

    Private Sub RenderScripts(writer As HtmlTextWriter, parameterContainer As Control)
        Dim output As HtmlTextWriter = writer
        Dim paths(0) As String
        paths(0) = "~/bundles/js_bill_edit"
        output.Write(System.Web.HttpUtility.HtmlEncode(CObj(System.Web.Optimization.Scripts.Render(paths))))
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildScriptManager1() As ScriptManager
        Dim manager As New ScriptManager()
        ScriptManager1 = manager
        manager.ID = "ScriptManager1"
        manager.EnablePageMethods = True
        Return manager
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildCallbackPanelClientSideEvents(events As BootstrapCallbackPanelClientSideEvents)
        events.EndCallback = "function(s, e) {" & vbCrLf & vbCrLf &
            "                   if (s.cp_redirect) {  " & vbCrLf &
            "        window.open(s.cp_redirect_url, '_blank');  " & vbCrLf &
            "        delete (s.cp_redirect);  " & vbCrLf &
            "    }" & vbCrLf &
            "}"
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildHCompId() As BootstrapTextBox
        Dim box As New BootstrapTextBox()
        h_comp_id = box
        box.ApplyStyleSheetSkin(Me.Page)
        box.ApplyStyleSheetThemeInternal()
        box.ID = "h_comp_id"
        box.ClientVisible = False
        box.ClientInstanceName = "h_comp_id"
        Return box
    End Function

    <DebuggerNonUserCode>
    Private Function BuildHeaderBill() As usercontrols_header_bill_inv_check_ascx
        Dim header As New usercontrols_header_bill_inv_check_ascx()
        header_bill = header
        header.InitializeAsUserControl(Me.Page)
        header.ID = "header_bill"
        Return header
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildFormLayoutCssClasses(classes As BootstrapFormLayoutCssClasses)
        classes.Control = "p-0 m-0 pt-5"
        classes.ItemControl = "p-0 m-0"
        classes.Item = "p-0 m-0"
        classes.ItemCaption = "p-0 m-0"
        classes.ItemHelpText = "p-0 m-0"
    End Sub

    <DebuggerNonUserCode>
    Private Sub BuildBranchNameClientSideEvents(events As ComboBoxClientSideEvents)
        events.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
            "ASPxCallbackPanel1.PerformCallback(7);//refresh update item qty" & vbTab & vbCrLf &
            "}"
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildBranchName() As BootstrapComboBox
        Dim combo As New BootstrapComboBox()
        br_name = combo
        combo.ApplyStyleSheetSkin(Me.Page)
        combo.ApplyStyleSheetThemeInternal()
        combo.ID = "br_name"
        combo.ClientInstanceName = "br_name"
        combo.DataSourceID = "SqlDataSource_branches_inv"
        combo.TextField = "name"
        combo.ValueField = "br_id"
        BuildBranchNameClientSideEvents(combo.ClientSideEvents)
        Return combo
    End Function

    <DebuggerNonUserCode>
    Private Function BuildBranchesCompIdParameter() As SessionParameter
        Dim param As New SessionParameter()
        param.DefaultValue = "0"
        param.Name = "comp_id"
        param.SessionField = "comp_id"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildBranchesSelectParameters(parameters As ParameterCollection)
        Dim param As SessionParameter = BuildBranchesCompIdParameter()
        parameters.Add(param)
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildSqlDataSourceBranchesInv() As SqlDataSource
        Dim source As New SqlDataSource()
        SqlDataSource_branches_inv = source
        source.ID = "SqlDataSource_branches_inv"
        source.SelectCommand = "select distinct b.id,b.name as name,b.id br_id from bills2 a,branches b where a.comp_id=b.comp_id and a.comp_id=@comp_id and tr_type=7 and a.br_id=b.id order by b.id desc"
        BuildBranchesSelectParameters(source.SelectParameters)
        source.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return source
    End Function

    <DebuggerNonUserCode>
    Private Function BuildBranchItemContent() As ContentControl
        Dim content As New ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = content
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim combo As BootstrapComboBox = BuildBranchName()
        parser.AddParsedSubObject(combo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim source As SqlDataSource = BuildSqlDataSourceBranchesInv()
        parser.AddParsedSubObject(source)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Return content
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildBranchItemContentCollection(collection As ContentControlCollection)
        Dim content As ContentControl = BuildBranchItemContent()
        collection.Add(content)
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildBranchItem() As BootstrapLayoutItem
        Dim item As New BootstrapLayoutItem()
        item.Caption = "الفرع"
        item.ColSpanMd = 3
        BuildBranchItemContentCollection(item.ContentCollection)
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildDateClientSideEvents(events As DateEditClientSideEvents)
        events.DateChanged = "function(s, e) {" & vbCrLf &
            "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
            "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
            "       ASPxCallbackPanel1.PerformCallback(7);//refresh update item qty" & vbTab & vbTab & vbCrLf &
            "  //          }" & vbCrLf &
            vbTab & vbCrLf &
            "}"
    End Sub

    <DebuggerNonUserCode>
    Private Sub BuildDateRequiredField(pattern As RequiredFieldValidationPattern)
        pattern.IsRequired = True
    End Sub

    <DebuggerNonUserCode>
    Private Sub BuildDateValidationSettings(settings As BootstrapEditorValidationSettings)
        settings.ValidationGroup = "entryGroup"
        BuildDateRequiredField(settings.RequiredField)
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildDate() As BootstrapDateEdit
        Dim edit As New BootstrapDateEdit()
        date_ = edit
        edit.ApplyStyleSheetSkin(Me.Page)
        edit.ApplyStyleSheetThemeInternal()
        edit.ID = "date_"
        edit.ClientInstanceName = "date_"
        edit.EditFormatString = "yyyy-MM-dd"
        edit.DisplayFormatString = "yyyy-MM-dd"
        BuildDateClientSideEvents(edit.ClientSideEvents)
        BuildDateValidationSettings(edit.ValidationSettings)
        Return edit
    End Function

    <DebuggerNonUserCode>
    Private Function BuildDateItemContent() As ContentControl
        Dim content As New ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = content
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim edit As BootstrapDateEdit = BuildDate()
        parser.AddParsedSubObject(edit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Return content
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildDateItemContentCollection(collection As ContentControlCollection)
        Dim content As ContentControl = BuildDateItemContent()
        collection.Add(content)
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildDateItem() As BootstrapLayoutItem
        Dim item As New BootstrapLayoutItem()
        item.Caption = "التاريخ"
        item.ColSpanMd = 3
        BuildDateItemContentCollection(item.ContentCollection)
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildFromBillNoClientSideEvents(events As ComboBoxClientSideEvents)
        events.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
            "ASPxCallbackPanel1.PerformCallback(7);//refresh update item qty" & vbTab & vbCrLf &
            "}"
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildFromBillNo() As BootstrapComboBox
        Dim combo As New BootstrapComboBox()
        f_bill_no = combo
        combo.ApplyStyleSheetSkin(Me.Page)
        combo.ApplyStyleSheetThemeInternal()
        combo.ID = "f_bill_no"
        combo.DataSourceID = "SqlDataSource_inv_no"
        combo.TextField = "bill_no2"
        combo.ValueField = "id"
        combo.Width = New Unit(100.0R, UnitType.Percentage)
        BuildFromBillNoClientSideEvents(combo.ClientSideEvents)
        Return combo
    End Function

    <DebuggerNonUserCode>
    Private Function BuildFromBillNoItemContent() As ContentControl
        Dim content As New ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = content
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                          "))
        Dim combo As BootstrapComboBox = BuildFromBillNo()
        parser.AddParsedSubObject(combo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Return content
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildFromBillNoItemContentCollection(collection As ContentControlCollection)
        Dim content As ContentControl = BuildFromBillNoItemContent()
        collection.Add(content)
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildFromBillNoItem() As BootstrapLayoutItem
        Dim item As New BootstrapLayoutItem()
        item.Caption = "من رقم الجرد"
        item.ColSpanMd = 3
        item.HorizontalAlign = FormLayoutHorizontalAlign.Center
        BuildFromBillNoItemContentCollection(item.ContentCollection)
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildToBillNoClientSideEvents(events As ComboBoxClientSideEvents)
        events.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
            "ASPxCallbackPanel1.PerformCallback(7);//refresh update item qty" & vbTab & vbCrLf &
            "}"
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildToBillNo() As BootstrapComboBox
        Dim combo As New BootstrapComboBox()
        t_bill_no = combo
        combo.ApplyStyleSheetSkin(Me.Page)
        combo.ApplyStyleSheetThemeInternal()
        combo.ID = "t_bill_no"
        combo.DataSourceID = "SqlDataSource_inv_no"
        combo.TextField = "bill_no2"
        combo.ValueField = "id"
        combo.Width = New Unit(100.0R, UnitType.Percentage)
        BuildToBillNoClientSideEvents(combo.ClientSideEvents)
        Return combo
    End Function

    <DebuggerNonUserCode>
    Private Function BuildToBillNoItemContent() As ContentControl
        Dim content As New ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = content
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim combo As BootstrapComboBox = BuildToBillNo()
        parser.AddParsedSubObject(combo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Return content
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildToBillNoItemContentCollection(collection As ContentControlCollection)
        Dim content As ContentControl = BuildToBillNoItemContent()
        collection.Add(content)
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildToBillNoItem() As BootstrapLayoutItem
        Dim item As New BootstrapLayoutItem()
        item.Caption = "إلى رقم الجرد"
        item.ColSpanMd = 3
        BuildToBillNoItemContentCollection(item.ContentCollection)
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function BuildErrorLabel() As ASPxLabel
        Dim label As New ASPxLabel()
        error_label = label
        label.ApplyStyleSheetSkin(Me.Page)
        label.ApplyStyleSheetThemeInternal()
        label.ID = "error_label"
        label.Font.Bold = True
        label.ForeColor = System.Drawing.Color.Red
        label.RightToLeft = DevExpress.Utils.DefaultBoolean.True
        label.Width = New Unit(100.0R, UnitType.Percentage)
        Return label
    End Function

    <DebuggerNonUserCode>
    Private Function BuildErrorItemContent() As ContentControl
        Dim content As New ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = content
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim label As ASPxLabel = BuildErrorLabel()
        parser.AddParsedSubObject(label)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Return content
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildErrorItemContentCollection(collection As ContentControlCollection)
        Dim content As ContentControl = BuildErrorItemContent()
        collection.Add(content)
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildErrorItem() As BootstrapLayoutItem
        Dim item As New BootstrapLayoutItem()
        item.Caption = "error"
        item.ColSpanMd = 12
        item.ShowCaption = DevExpress.Utils.DefaultBoolean.False
        BuildErrorItemContentCollection(item.ContentCollection)
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function BuildHItemId() As ASPxHiddenField
        Dim field As New ASPxHiddenField()
        h_item_id = field
        field.ApplyStyleSheetSkin(Me.Page)
        field.ApplyStyleSheetThemeInternal()
        field.ID = "h_item_id"
        field.ClientInstanceName = "h_item_id"
        Return field
    End Function

    <DebuggerNonUserCode>
    Private Function BuildInvNoCompIdParameter() As SessionParameter
        Dim param As New SessionParameter()
        param.Name = "comp_id"
        param.SessionField = "comp_id"
        param.DefaultValue = "-1"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildInvNoSelectParameters(parameters As ParameterCollection)
        Dim param As SessionParameter = BuildInvNoCompIdParameter()
        parameters.Add(param)
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildSqlDataSourceInvNo() As SqlDataSource
        Dim source As New SqlDataSource()
        SqlDataSource_inv_no = source
        source.ID = "SqlDataSource_inv_no"
        source.SelectCommand = "select id,bill_no2 from bills2 where comp_id=@comp_id and tr_type=7 order by id desc"
        BuildInvNoSelectParameters(source.SelectParameters)
        source.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return source
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildGridClientSideEvents(events As BootstrapGridViewClientSideEvents)
        events.Init = "OnInit"
        events.BatchEditStartEditing = "OnBatchEditStartEditing"
        events.BatchEditEndEditing = "OnBatchEditEndEditing"
        events.BatchEditRowDeleting = "BatchEditRowDeleting"
        events.FocusedCellChanging = "FocusedCellChanging"
        events.BatchEditChangesSaving = "BatchEditChangesSaving"
        events.EndCallback = "function(s, e) {" & vbCrLf &
            vbTab & " // alert(isNewClicked+':'+s.cpHasErrors+':'+s.cpAddAccount);" & vbCrLf &
            "          " & vbCrLf &
            "            if (s.cpAddAccount) {  " & vbCrLf &
            "         " & vbCrLf &
            "            //ASPxGridView1.CancelEdit();" & vbCrLf &
            "             //restore_values(ASPxGridView1);" & vbCrLf &
            "            // alert(s.cpCusName);" & vbCrLf &
            "ASPxCallbackPanel1.PerformCallback(s.cpCusName);//add unkown account" & vbTab & vbCrLf &
            "        delete s.cpAddAccount;  " & vbCrLf &
            "            }" & vbCrLf &
            "            else if ( s.cpHasErrors)" & vbCrLf &
            "            {" & vbCrLf &
            "            //alert('restore_values');" & vbCrLf &
            "            restore_values(ASPxGridView1);" & vbCrLf &
            "            }" & vbCrLf &
            "            " & vbCrLf &
            "          if(save_update)//to avoid double refresh" & vbCrLf &
            "            {" & vbCrLf &
            "            save_update=false;" & vbCrLf &
            "            if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
            "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
            "                  //  alert('save_update');" & vbCrLf &
            "               save=true;//to avoid new row in init gv" & vbCrLf &
            "                                                        " & vbCrLf &
            vbTab & "            ASPxCallbackPanel1.PerformCallback(1);" & vbTab & vbCrLf &
            "            }" & vbCrLf &
            "            }" & vbCrLf &
            "          //   SetButtonsVisibility(s);" & vbCrLf &
            "      if (isNewClicked == true) {" & vbCrLf &
            "                isNewClicked = false;" & vbCrLf &
            "           // ASPxGridView1.AddNewRow();" & vbCrLf &
            "               // hf2.Set('isNewClicked', true);" & vbCrLf &
            "            }" & vbCrLf &
            "      " & vbCrLf &
            "            " & vbCrLf &
            "            " & vbCrLf &
            "}"
    End Sub

    <DebuggerNonUserCode>
    Private Sub BuildGridBatchEditSettings(settings As BootstrapGridViewBatchEditSettings)
        settings.ShowConfirmOnLosingChanges = False
    End Sub

    <DebuggerNonUserCode>
    Private Sub BuildGridEditingSettings(settings As BootstrapGridViewEditingSettings)
        settings.Mode = GridViewEditingMode.Batch
        settings.NewItemRowPosition = GridViewNewItemRowPosition.Bottom
        BuildGridBatchEditSettings(settings.BatchEditSettings)
    End Sub

    <DebuggerNonUserCode>
    Private Sub BuildGridSettings(settings As BootstrapGridViewSettings)
        settings.ShowFooter = True
        settings.ShowStatusBar = GridViewStatusBarMode.Hidden
    End Sub

    <DebuggerNonUserCode>
    Private Sub BuildGridBehaviorSettings(settings As BootstrapGridViewBehaviorSettings)
        settings.ConfirmDelete = True
        settings.AllowFocusedRow = True
    End Sub

    <DebuggerNonUserCode>
    Private Sub BuildGridDataSecuritySettings(settings As BootstrapGridViewDataSecuritySettings)
        settings.AllowDelete = False
        settings.AllowEdit = False
    End Sub

    <DebuggerNonUserCode>
    Private Sub BuildItemIdEditFormSettings(settings As BootstrapGridColumnEditFormSettings)
        settings.Visible = DevExpress.Utils.DefaultBoolean.False
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildItemIdColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.FieldName = "item_id"
        column.VisibleIndex = 0
        column.Visible = False
        column.ReadOnly = True
        BuildItemIdEditFormSettings(column.SettingsEditForm)
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildItemCostProperties(properties As BootstrapSpinEditProperties)
        properties.ClientInstanceName = "item_price"
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildItemCostColumn() As BootstrapGridViewSpinEditColumn
        Dim column As New BootstrapGridViewSpinEditColumn()
        column.Caption = "تكلفة الوحدة"
        column.VisibleIndex = 9
        column.FieldName = "item_cost"
        column.Visible = False
        BuildItemCostProperties(column.PropertiesSpinEdit)
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildInvQtyProperties(properties As BootstrapSpinEditProperties)
        properties.DisplayFormatString = "g"
        properties.ClientInstanceName = "qty"
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildInvQtyColumn() As BootstrapGridViewSpinEditColumn
        Dim column As New BootstrapGridViewSpinEditColumn()
        column.Caption = "كمية الجرد"
        column.FieldName = "inv_qty"
        column.VisibleIndex = 3
        BuildInvQtyProperties(column.PropertiesSpinEdit)
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildBrQtyProperties(properties As BootstrapSpinEditProperties)
        properties.ClientInstanceName = "item_total"
        properties.DisplayFormatString = "g"
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildBrQtyColumn() As BootstrapGridViewSpinEditColumn
        Dim column As New BootstrapGridViewSpinEditColumn()
        column.Caption = "كمية المخزن"
        column.FieldName = "br_qty"
        column.VisibleIndex = 4
        BuildBrQtyProperties(column.PropertiesSpinEdit)
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildItemNameEditFormSettings(settings As BootstrapGridColumnEditFormSettings)
        settings.Visible = DevExpress.Utils.DefaultBoolean.False
    End Sub

    <DebuggerNonUserCode>
    Private Sub BuildItemNameProperties(properties As BootstrapTextBoxProperties)
        properties.ClientInstanceName = "item_id"
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildItemNameColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.FieldName = "item_name"
        column.VisibleIndex = 1
        column.Caption = "إسم الصنف"
        BuildItemNameEditFormSettings(column.SettingsEditForm)
        BuildItemNameProperties(column.PropertiesTextEdit)
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildUnitItemProperties(properties As BootstrapTextBoxProperties)
        properties.ClientInstanceName = "unit_id"
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildUnitItemColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "الوحدة"
        column.FieldName = "unit_item"
        column.VisibleIndex = 2
        BuildUnitItemProperties(column.PropertiesTextEdit)
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildEDateProperties(properties As BootstrapTextBoxProperties)
        properties.ClientInstanceName = "e_date"
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildEDateColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "تاريخ الإنتهاء"
        column.FieldName = "e_date"
        column.Visible = False
        column.VisibleIndex = 2
        BuildEDateProperties(column.PropertiesTextEdit)
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildDiffQtyProperties(properties As BootstrapSpinEditProperties)
        properties.ClientInstanceName = "remark"
        properties.DisplayFormatString = "g"
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildDiffQtyColumn() As BootstrapGridViewSpinEditColumn
        Dim column As New BootstrapGridViewSpinEditColumn()
        column.Caption = "الفارق"
        column.FieldName = "diff_qty"
        column.VisibleIndex = 6
        BuildDiffQtyProperties(column.PropertiesSpinEdit)
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildGridColumns(columns As BootstrapGridViewColumnCollection)
        Dim itemIdColumn As BootstrapGridViewTextColumn = BuildItemIdColumn()
        columns.Add(itemIdColumn)
        Dim itemCostColumn As BootstrapGridViewSpinEditColumn = BuildItemCostColumn()
        columns.Add(itemCostColumn)
        Dim invQtyColumn As BootstrapGridViewSpinEditColumn = BuildInvQtyColumn()
        columns.Add(invQtyColumn)
        Dim brQtyColumn As BootstrapGridViewSpinEditColumn = BuildBrQtyColumn()
        columns.Add(brQtyColumn)
        Dim itemNameColumn As BootstrapGridViewTextColumn = BuildItemNameColumn()
        columns.Add(itemNameColumn)
        Dim unitItemColumn As BootstrapGridViewTextColumn = BuildUnitItemColumn()
        columns.Add(unitItemColumn)
        Dim eDateColumn As BootstrapGridViewTextColumn = BuildEDateColumn()
        columns.Add(eDateColumn)
        Dim diffQtyColumn As BootstrapGridViewSpinEditColumn = BuildDiffQtyColumn()
        columns.Add(diffQtyColumn)
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildDiffQtySummary() As ASPxSummaryItem
        Dim summary As New ASPxSummaryItem()
        summary.FieldName = "diff_qty"
        summary.SummaryType = DevExpress.Data.SummaryItemType.Sum
        summary.Tag = "C1_Sum"
        summary.DisplayFormat = "{0}"
        Return summary
    End Function

    <DebuggerNonUserCode>
    Private Function BuildTValSummary() As ASPxSummaryItem
        Dim summary As New ASPxSummaryItem()
        summary.FieldName = "t_val"
        summary.SummaryType = DevExpress.Data.SummaryItemType.Sum
        summary.Tag = "C2_Sum"
        Return summary
    End Function

    <DebuggerNonUserCode>
    Private Function BuildDValSummary() As ASPxSummaryItem
        Dim summary As New ASPxSummaryItem()
        summary.FieldName = "d_val"
        summary.SummaryType = DevExpress.Data.SummaryItemType.Sum
        summary.Tag = "C3_Sum"
        Return summary
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildGridTotalSummary(summaries As ASPxSummaryItemCollection)
        Dim diffQtySummary As ASPxSummaryItem = BuildDiffQtySummary()
        summaries.Add(diffQtySummary)
        Dim tValSummary As ASPxSummaryItem = BuildTValSummary()
        summaries.Add(tValSummary)
        Dim dValSummary As ASPxSummaryItem = BuildDValSummary()
        summaries.Add(dValSummary)
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildASPxGridView1() As BootstrapGridView
        Dim grid As New BootstrapGridView()
        ASPxGridView1 = grid
        grid.ApplyStyleSheetSkin(Me.Page)
        grid.ApplyStyleSheetThemeInternal()
        grid.ID = "ASPxGridView1"
        grid.AutoGenerateColumns = False
        grid.ClientInstanceName = "ASPxGridView1"
        grid.EnableCallBacks = True
        grid.KeyFieldName = "_id;e_date"
        BuildGridClientSideEvents(grid.ClientSideEvents)
        BuildGridEditingSettings(grid.SettingsEditing)
        BuildGridSettings(grid.Settings)
        BuildGridBehaviorSettings(grid.SettingsBehavior)
        BuildGridDataSecuritySettings(grid.SettingsDataSecurity)
        BuildGridColumns(grid.Columns)
        BuildGridTotalSummary(grid.TotalSummary)
        RemoveHandler grid.RowDeleted, AddressOf ASPxGridView1_RowDeleted
        AddHandler grid.RowDeleted, AddressOf ASPxGridView1_RowDeleted
        RemoveHandler grid.CustomColumnDisplayText, AddressOf ASPxGridView1_CustomColumnDisplayText
        AddHandler grid.CustomColumnDisplayText, AddressOf ASPxGridView1_CustomColumnDisplayText
        RemoveHandler grid.BatchUpdate, AddressOf ASPxGridView1_BatchUpdate
        AddHandler grid.BatchUpdate, AddressOf ASPxGridView1_BatchUpdate
        RemoveHandler grid.CellEditorInitialize, AddressOf ASPxGridView1_CellEditorInitialize
        AddHandler grid.CellEditorInitialize, AddressOf ASPxGridView1_CellEditorInitialize
        RemoveHandler grid.InitNewRow, AddressOf ASPxGridView1_InitNewRow
        AddHandler grid.InitNewRow, AddressOf ASPxGridView1_InitNewRow
        RemoveHandler grid.RowUpdating, AddressOf ASPxGridView1_RowUpdating
        AddHandler grid.RowUpdating, AddressOf ASPxGridView1_RowUpdating
        RemoveHandler grid.RowValidating, AddressOf ASPxGridView1_RowValidating
        AddHandler grid.RowValidating, AddressOf ASPxGridView1_RowValidating
        RemoveHandler grid.RowDeleting, AddressOf ASPxGridView1_RowDeleting
        AddHandler grid.RowDeleting, AddressOf ASPxGridView1_RowDeleting
        RemoveHandler grid.StartRowEditing, AddressOf ASPxGridView1_StartRowEditing
        AddHandler grid.StartRowEditing, AddressOf ASPxGridView1_StartRowEditing
        Return grid
    End Function

    <DebuggerNonUserCode>
    Private Function BuildAccountsCompIdParameter() As SessionParameter
        Dim param As New SessionParameter()
        param.Name = "comp_id"
        param.DefaultValue = "0"
        param.SessionField = "comp_id"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildAccountsSelectParameters(parameters As ParameterCollection)
        Dim param As SessionParameter = BuildAccountsCompIdParameter()
        parameters.Add(param)
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildSqlDataSourceAccounts() As SqlDataSource
        Dim source As New SqlDataSource()
        SqlDataSource_accounts = source
        source.ID = "SqlDataSource_accounts"
        source.SelectCommand = "select id,name,id cus_name,acc_no" & vbCrLf &
            "from customers " & vbCrLf &
            "where comp_id=@comp_id" & vbCrLf
        BuildAccountsSelectParameters(source.SelectParameters)
        source.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return source
    End Function

    <DebuggerNonUserCode>
    Private Function BuildGridItemContent() As ContentControl
        Dim content As New ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = content
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                " & vbCrLf & "                                                "))
        Dim itemIdField As ASPxHiddenField = BuildHItemId()
        parser.AddParsedSubObject(itemIdField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                " & vbCrLf & "                                                "))
        Dim invNoSource As SqlDataSource = BuildSqlDataSourceInvNo()
        parser.AddParsedSubObject(invNoSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                " & vbCrLf & "                                                "))
        Dim grid As BootstrapGridView = BuildASPxGridView1()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        Dim accountsSource As SqlDataSource = BuildSqlDataSourceAccounts()
        parser.AddParsedSubObject(accountsSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                            "))
        Return content
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildGridItemContentCollection(collection As ContentControlCollection)
        Dim content As ContentControl = BuildGridItemContent()
        collection.Add(content)
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildGridItem() As BootstrapLayoutItem
        Dim item As New BootstrapLayoutItem()
        item.ColSpanMd = 12
        item.Caption = ""
        item.ShowCaption = DevExpress.Utils.DefaultBoolean.False
        BuildGridItemContentCollection(item.ContentCollection)
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function BuildTrId() As BootstrapTextBox
        Dim box As New BootstrapTextBox()
        tr_id = box
        box.ApplyStyleSheetSkin(Me.Page)
        box.ApplyStyleSheetThemeInternal()
        box.ID = "tr_id"
        box.ClientVisible = False
        box.ClientInstanceName = "tr_id"
        Return box
    End Function

    <DebuggerNonUserCode>
    Private Function BuildTrIdItemContent() As ContentControl
        Dim content As New ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = content
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                               <div class=""col"">" & vbCrLf & "                                                "))
        Dim box As BootstrapTextBox = BuildTrId()
        parser.AddParsedSubObject(box)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                                " & vbCrLf & "                                                   </div>" & vbCrLf & "                                            "))
        Return content
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildTrIdItemContentCollection(collection As ContentControlCollection)
        Dim content As ContentControl = BuildTrIdItemContent()
        collection.Add(content)
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildTrIdItem() As BootstrapLayoutItem
        Dim item As New BootstrapLayoutItem()
        item.Caption = ""
        item.HorizontalAlign = FormLayoutHorizontalAlign.Center
        item.ColSpanMd = 12
        BuildTrIdItemContentCollection(item.ContentCollection)
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function BuildASPxFormLayout1E1() As ASPxSpinEdit
        Dim spin As New ASPxSpinEdit()
        ASPxFormLayout1_E1 = spin
        spin.ApplyStyleSheetSkin(Me.Page)
        spin.ApplyStyleSheetThemeInternal()
        spin.ID = "ASPxFormLayout1_E1"
        Dim target As ASPxSpinEdit = spin
        Dim bits(3) As Integer
        target.Number = New Decimal(bits)
        Return spin
    End Function

    <DebuggerNonUserCode>
    Private Function BuildIdItemContent() As ContentControl
        Dim content As New ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = content
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim spin As ASPxSpinEdit = BuildASPxFormLayout1E1()
        parser.AddParsedSubObject(spin)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return content
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildIdItemContentCollection(collection As ContentControlCollection)
        Dim content As ContentControl = BuildIdItemContent()
        collection.Add(content)
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildIdItem() As BootstrapLayoutItem
        Dim item As New BootstrapLayoutItem()
        item.FieldName = "id"
        item.Visible = False
        BuildIdItemContentCollection(item.ContentCollection)
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildFormLayoutItems(items As BootstrapLayoutItemCollection)
        Dim branchItem As BootstrapLayoutItem = BuildBranchItem()
        items.Add(branchItem)
        Dim dateItem As BootstrapLayoutItem = BuildDateItem()
        items.Add(dateItem)
        Dim fromBillNoItem As BootstrapLayoutItem = BuildFromBillNoItem()
        items.Add(fromBillNoItem)
        Dim toBillNoItem As BootstrapLayoutItem = BuildToBillNoItem()
        items.Add(toBillNoItem)
        Dim errorItem As BootstrapLayoutItem = BuildErrorItem()
        items.Add(errorItem)
        Dim gridItem As BootstrapLayoutItem = BuildGridItem()
        items.Add(gridItem)
        Dim trIdItem As BootstrapLayoutItem = BuildTrIdItem()
        items.Add(trIdItem)
        Dim idItem As BootstrapLayoutItem = BuildIdItem()
        items.Add(idItem)
    End Sub

    <DebuggerNonUserCode>
    Private Sub BuildFormLayoutItemCaptionSettings(settings As BootstrapLayoutItemCaptionSettings)
        settings.HorizontalAlign = FormLayoutHorizontalAlign.NotSet
    End Sub

    <DebuggerNonUserCode>
    Private Sub BuildFormLayoutItemSettings(settings As BootstrapLayoutGroupItemSettings)
        settings.HorizontalAlign = FormLayoutHorizontalAlign.NotSet
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildASPxFormLayout1() As BootstrapFormLayout
        Dim layout As New BootstrapFormLayout()
        ASPxFormLayout1 = layout
        layout.ApplyStyleSheetSkin(Me.Page)
        layout.ApplyStyleSheetThemeInternal()
        layout.ID = "ASPxFormLayout1"
        layout.ShowItemCaptionColon = False
        layout.ClientInstanceName = "ASPxFormLayout1"
        BuildFormLayoutCssClasses(layout.CssClasses)
        BuildFormLayoutItems(layout.Items)
        BuildFormLayoutItemCaptionSettings(layout.SettingsItemCaptions)
        BuildFormLayoutItemSettings(layout.SettingsItems)
        RemoveHandler layout.DataBinding, AddressOf ASPxFormLayout1_DataBinding
        AddHandler layout.DataBinding, AddressOf ASPxFormLayout1_DataBinding
        RemoveHandler layout.LayoutItemDataBound, AddressOf ASPxFormLayout1_LayoutItemDataBound
        AddHandler layout.LayoutItemDataBound, AddressOf ASPxFormLayout1_LayoutItemDataBound
        Return layout
    End Function

    <DebuggerNonUserCode>
    Private Function BuildCallbackPanelContent() As ContentControl
        Dim content As New ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = content
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        Dim compIdBox As BootstrapTextBox = BuildHCompId()
        parser.AddParsedSubObject(compIdBox)
        parser.AddParsedSubObject(New LiteralControl("   " & vbCrLf &
            "                <div class=""row fixed-top m-0 p-0 card"">" & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-12"">" & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim header As usercontrols_header_bill_inv_check_ascx = BuildHeaderBill()
        parser.AddParsedSubObject(header)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf &
            vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf &
            "    "))
        Dim layout As BootstrapFormLayout = BuildASPxFormLayout1()
        parser.AddParsedSubObject(layout)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   " & vbCrLf & "   " & vbCrLf & "                        "))
        Return content
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildCallbackPanelContentCollection(collection As ContentControlCollection)
        Dim content As ContentControl = BuildCallbackPanelContent()
        collection.Add(content)
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildASPxCallbackPanel1() As BootstrapCallbackPanel
        Dim panel As New BootstrapCallbackPanel()
        ASPxCallbackPanel1 = panel
        panel.ApplyStyleSheetSkin(Me.Page)
        panel.ApplyStyleSheetThemeInternal()
        panel.ID = "ASPxCallbackPanel1"
        panel.ClientInstanceName = "ASPxCallbackPanel1"
        BuildCallbackPanelClientSideEvents(panel.ClientSideEvents)
        BuildCallbackPanelContentCollection(panel.ContentCollection)
        RemoveHandler panel.Callback, AddressOf ASPxCallbackPanel1_Callback
        AddHandler panel.Callback, AddressOf ASPxCallbackPanel1_Callback
        Return panel
    End Function

    <DebuggerNonUserCode>
    Private Function BuildHf() As ASPxHiddenField
        Dim field As New ASPxHiddenField()
        hf = field
        field.ApplyStyleSheetSkin(Me.Page)
        field.ApplyStyleSheetThemeInternal()
        field.ID = "hf"
        field.ClientInstanceName = "hf"
        Return field
    End Function

    <DebuggerNonUserCode>
    Private Function BuildGvUserIdParameter() As SessionParameter
        Dim param As New SessionParameter()
        param.Name = "user_id"
        param.SessionField = "user_id"
        param.DefaultValue = "0"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Function BuildGvSessionIdParameter() As SessionParameter
        Dim param As New SessionParameter()
        param.Name = "session_id"
        param.SessionField = "session_id"
        param.DefaultValue = "-1"
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildGvSelectParameters(parameters As ParameterCollection)
        Dim userIdParam As SessionParameter = BuildGvUserIdParameter()
        parameters.Add(userIdParam)
        Dim sessionIdParam As SessionParameter = BuildGvSessionIdParameter()
        parameters.Add(sessionIdParam)
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildSqlDataSourceGv() As SqlDataSource
        Dim source As New SqlDataSource()
        SqlDataSource_gv = source
        source.ID = "SqlDataSource_gv"
        source.SelectCommand = "select a.no_ id,a.item_id,a.qty,a.price," & vbCrLf &
            "a.price*a.u_val item_price," & vbCrLf &
            "a.qty*a.price*a.u_val item_total," & vbCrLf &
            "(select name from units where id=a.unit_id) unit_id,a.u_val,a.tax_id,(select tax_type_id from tax where id=a.tax_id)*a.t_val t_val,a.remark," & vbCrLf &
            "        a.discount_id,a.d_val," & vbCrLf &
            "c.id curr_name,c.name curr,COALESCE(a.e_date::text,'') e_date" & vbCrLf &
            "        ,COALESCE(a.e_date::text,'') item_date" & vbCrLf &
            "from items_temp a,currency c" & vbCrLf &
            "where  a.curr_id=c.id" & vbCrLf &
            "and a.user_id=@user_id and a.session_id=@session_id " & vbCrLf &
            " order by a.no_ "
        BuildGvSelectParameters(source.SelectParameters)
        source.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return source
    End Function

    <DebuggerNonUserCode>
    Private Function BuildItemsCompIdParameter() As SessionParameter
        Dim param As New SessionParameter()
        param.DefaultValue = "0"
        param.Name = "comp_id"
        param.SessionField = "comp_id"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildItemsSelectParameters(parameters As ParameterCollection)
        Dim param As SessionParameter = BuildItemsCompIdParameter()
        parameters.Add(param)
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildSqlDataSourceItems() As SqlDataSource
        Dim source As New SqlDataSource()
        SqlDataSource_items = source
        source.ID = "SqlDataSource_items"
        source.SelectCommand = "select id,name,id item_id,barcode from items where comp_id=@comp_id"
        BuildItemsSelectParameters(source.SelectParameters)
        source.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return source
    End Function

    <DebuggerNonUserCode>
    Private Function BuildUnitsItemIdParameter() As Parameter
        Dim param As New Parameter()
        param.DefaultValue = "0"
        param.Name = "item_id"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildUnitsSelectParameters(parameters As ParameterCollection)
        Dim param As Parameter = BuildUnitsItemIdParameter()
        parameters.Add(param)
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildSqlDataSourceUnits() As SqlDataSource
        Dim source As New SqlDataSource()
        SqlDataSource_units = source
        source.ID = "SqlDataSource_units"
        source.SelectCommand = "select b.id,b.name,b.name unit_id from unit_item a,units b " & vbCrLf &
            "        where a.unit_id=b.id and  a.item_id=@item_id"
        BuildUnitsSelectParameters(source.SelectParameters)
        source.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return source
    End Function

    <DebuggerNonUserCode>
    Private Function BuildBillCompIdParameter() As Parameter
        Dim param As New Parameter()
        param.Name = "comp_id"
        param.DefaultValue = "0"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Function BuildBillTrIdParameter() As Parameter
        Dim param As New Parameter()
        param.Name = "tr_id"
        param.DefaultValue = "-1"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Function BuildBillTrTypeParameter() As Parameter
        Dim param As New Parameter()
        param.Name = "tr_type"
        param.DefaultValue = "7"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildBillSelectParameters(parameters As ParameterCollection)
        Dim compIdParam As Parameter = BuildBillCompIdParameter()
        parameters.Add(compIdParam)
        Dim trIdParam As Parameter = BuildBillTrIdParameter()
        parameters.Add(trIdParam)
        Dim trTypeParam As Parameter = BuildBillTrTypeParameter()
        parameters.Add(trTypeParam)
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildSqlDataSource1() As SqlDataSource
        Dim source As New SqlDataSource()
        SqlDataSource1 = source
        source.ID = "SqlDataSource1"
        source.SelectCommand = "select a.id id,a.date_,a.due_date,a.amount,a.d_amount,a.tax_amount,a.remarks,a.cash_id," & vbCrLf &
            "(select name from customers where id=a.cash_id and comp_id=d.id) fund_name," & vbCrLf &
            "c.name curr_name,a.bill_no2,a.bill_no2 p_ref_no,a.tr_type,a.is_back,a.bill_type,c.id curr,a.id p_id," & vbCrLf &
            "        a.br_id,a.cus_id,a.cus_id cus_name,a.discount_id,a.adj_id" & vbCrLf &
            "from bills2 a,currency c,companies d " & vbCrLf &
            "where  a.comp_id=d.id" & vbCrLf &
            "and a.curr_id=c.id" & vbCrLf &
            "and d.id=@comp_id and a.id=@tr_id and a.tr_type=@tr_type"
        BuildBillSelectParameters(source.SelectParameters)
        source.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return source
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildControlTree(control As usercontrols_inv_check_edit_ascx)
        Dim scriptsHolder As PlaceHolder = BuildScriptsPlaceHolder()
        Dim parser As IParserAccessor = control
        parser.AddParsedSubObject(scriptsHolder)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        Dim manager As ScriptManager = BuildScriptManager1()
        parser.AddParsedSubObject(manager)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & " " & vbCrLf & vbCrLf &
            "<div align=""center"" class=""container-fluid p-0 m-0 h-100"">" & vbCrLf & vbCrLf &
            vbTab & "<div class=""row  w-100 h-100 p-0 m-0""" & vbCrLf &
            vbTab & vbTab & "id=""container"">" & vbCrLf & vbCrLf &
            vbTab & vbTab & "<div class=""col-12 w-100 m-0 p-0"" dir=""rtl"" >" & vbCrLf &
            "   " & vbCrLf &
            "    " & vbCrLf &
            "    "))
        Dim panel As BootstrapCallbackPanel = BuildASPxCallbackPanel1()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & vbTab & vbTab & vbTab))
        Dim hiddenField As ASPxHiddenField = BuildHf()
        parser.AddParsedSubObject(hiddenField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbCrLf & vbCrLf & "    "))
        Dim gvSource As SqlDataSource = BuildSqlDataSourceGv()
        parser.AddParsedSubObject(gvSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
        Dim itemsSource As SqlDataSource = BuildSqlDataSourceItems()
        parser.AddParsedSubObject(itemsSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
        Dim unitsSource As SqlDataSource = BuildSqlDataSourceUnits()
        parser.AddParsedSubObject(unitsSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & vbCrLf & "    "))
        Dim billSource As SqlDataSource = BuildSqlDataSource1()
        parser.AddParsedSubObject(billSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</div>" & vbCrLf & "        </div>" & vbCrLf & "    </div>"))
    End Sub

    <DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        BuildControlTree(Me)
    End Sub
End Class
End Namespace
