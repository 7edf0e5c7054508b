Option Strict On
Option Explicit On

Imports DortenorWA.userControls
Imports System.Web.UI
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
Public Class usercontrols_cost_details_list_ascx
    Inherits Global.userControls_cost_details_list

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/cost_details_list.ascx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            __initialized = True
        End If
    End Sub

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As BootstrapCallbackPanelClientSideEvents)
        __ctrl.EndCallback = "function(s, e) {" & vbCrLf & vbCrLf & "            if (s.cp_redirect) {  " & vbCrLf & "        window.open(s.cp_redirect_url, '_blank');  " & vbCrLf & "        delete (s.cp_redirect);  " & vbCrLf & "    }" & vbCrLf & "      " & vbCrLf & "}"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlExporter() As DevExpress.Web.ASPxGridViewExporter
        Dim ctrl As New DevExpress.Web.ASPxGridViewExporter()
        Me.Exporter = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "Exporter"
        ctrl.GridViewID = "ASPxGridView1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control5(ByVal __ctrl As BootstrapGridViewSettings)
        __ctrl.ShowHeaderFilterButton = False
        __ctrl.ShowGroupFooter = DevExpress.Web.GridViewGroupFooterMode.VisibleIfExpanded
        __ctrl.ShowFooter = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As BootstrapGridViewBehaviorSettings)
        __ctrl.AllowFocusedRow = True
        __ctrl.EnableRowHotTrack = True
        __ctrl.ConfirmDelete = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As BootstrapGridViewSettings)
        __ctrl.ShowHeaderFilterButton = False
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control8(ByVal __ctrl As BootstrapGridViewBehaviorSettings)
        __ctrl.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        __ctrl.AutoExpandAllGroups = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As BootstrapGridViewDataSecuritySettings)
        __ctrl.AllowInsert = True
        __ctrl.AllowDelete = True
        __ctrl.AllowEdit = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As BootstrapGridViewAdaptivitySettings)
        __ctrl.AdaptivityMode = DevExpress.Web.GridViewAdaptivityMode.HideDataCells
        __ctrl.AllowOnlyOneAdaptiveDetailExpanded = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As BootstrapGridViewCssClasses)
        __ctrl.FocusedRow = "td table-primary"
        __ctrl.PanelHeading = "px-0 py-0 w-100"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(ByVal __ctrl As BootstrapGridViewTextSettings)
        __ctrl.CommandClearFilter = "إلغاء"
        __ctrl.SearchPanelEditorNullText = "بحث ..."
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control13(ByVal __ctrl As BootstrapGridViewTextSettings)
        __ctrl.GroupPanel = "إسحب أي عمود من الجدول لتقسيم البيانات الى مجموعات"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As BootstrapGridViewCommandColumn
        Dim ctrl As New BootstrapGridViewCommandColumn()
        ctrl.VisibleIndex = 0
        ctrl.Visible = False
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control19(ByVal __ctrl As BootstrapGridColumnEditFormSettings)
        __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.FieldName = "_id"
        ctrl.ReadOnly = True
        ctrl.VisibleIndex = 1
        ctrl.Caption = "id"
        ctrl.Visible = False
        __BuildControl__control19(ctrl.SettingsEditForm)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.FieldName = "f_name"
        ctrl.VisibleIndex = 3
        ctrl.Caption = "الحساب"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.FieldName = "p_id"
        ctrl.VisibleIndex = 3
        ctrl.Caption = "رقم المستند"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.FieldName = "db"
        ctrl.VisibleIndex = 7
        ctrl.Caption = "دائن"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.Caption = "مدين"
        ctrl.FieldName = "cr"
        ctrl.VisibleIndex = 6
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.Caption = "الرصيد"
        ctrl.FieldName = "bal"
        ctrl.VisibleIndex = 8
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.Caption = "نوع المستند"
        ctrl.FieldName = "doc_type"
        ctrl.VisibleIndex = 4
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control28(ByVal __ctrl As DevExpress.Web.ComboBoxClientSideEvents)
        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf & "onChangeParentType();" & vbTab & vbCrLf & "}"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control30(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control29(ByVal __ctrl As BootstrapEditorValidationSettings)
        __BuildControl__control30(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control27(ByVal __ctrl As BootstrapComboBoxProperties)
        __ctrl.DataSourceID = "SqlDataSource_account_parent"
        __ctrl.TextField = "name"
        __ctrl.ValueField = "id"
        __ctrl.ClientInstanceName = "parent_id"
        __BuildControl__control28(__ctrl.ClientSideEvents)
        __BuildControl__control29(__ctrl.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As BootstrapGridViewComboBoxColumn
        Dim ctrl As New BootstrapGridViewComboBoxColumn()
        ctrl.Caption = "التفاصيل"
        ctrl.FieldName = "org_remarks"
        ctrl.VisibleIndex = 5
        __BuildControl__control27(ctrl.PropertiesComboBox)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As BootstrapListEditItem
        Dim ctrl As New BootstrapListEditItem()
        ctrl.Text = "رئيسي"
        ctrl.ValueString = "0"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As BootstrapListEditItem
        Dim ctrl As New BootstrapListEditItem()
        ctrl.Text = "فرعي"
        ctrl.ValueString = "1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control33(ByVal __ctrl As BootstrapListEditItemCollection)
        Dim mainItem As BootstrapListEditItem = __BuildControl__control34()
        __ctrl.Add(mainItem)
        Dim subItem As BootstrapListEditItem = __BuildControl__control35()
        __ctrl.Add(subItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control36(ByVal __ctrl As DevExpress.Web.ComboBoxClientSideEvents)
        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf & "onChangeParentType();" & vbTab & vbCrLf & "}"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control38(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control37(ByVal __ctrl As BootstrapEditorValidationSettings)
        __BuildControl__control38(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control32(ByVal __ctrl As BootstrapComboBoxProperties)
        __ctrl.ClientInstanceName = "acc_type"
        __BuildControl__control33(__ctrl.Items)
        __BuildControl__control36(__ctrl.ClientSideEvents)
        __BuildControl__control37(__ctrl.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control31() As BootstrapGridViewComboBoxColumn
        Dim ctrl As New BootstrapGridViewComboBoxColumn()
        ctrl.Caption = "العملة"
        ctrl.FieldName = "curr_name"
        ctrl.VisibleIndex = 9
        __BuildControl__control32(ctrl.PropertiesComboBox)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control42(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control41(ByVal __ctrl As BootstrapEditorValidationSettings)
        __BuildControl__control42(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control40(ByVal __ctrl As BootstrapDateEditProperties)
        __BuildControl__control41(__ctrl.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As BootstrapGridViewDateColumn
        Dim ctrl As New BootstrapGridViewDateColumn()
        ctrl.Caption = "التاريخ"
        ctrl.FieldName = "date_"
        ctrl.VisibleIndex = 2
        ctrl.PropertiesDateEdit.DisplayFormatString = "dd/MM/yyyy"
        __BuildControl__control40(ctrl.PropertiesDateEdit)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.Caption = "b_id"
        ctrl.FieldName = "b_id"
        ctrl.Visible = False
        ctrl.VisibleIndex = 14
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.Caption = "fund_name"
        ctrl.FieldName = "fund_name"
        ctrl.Visible = False
        ctrl.VisibleIndex = 11
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.Caption = "other_account"
        ctrl.FieldName = "other_account"
        ctrl.Visible = False
        ctrl.VisibleIndex = 12
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control46() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.Caption = "bill_tr_type"
        ctrl.FieldName = "bill_tr_type"
        ctrl.Visible = False
        ctrl.VisibleIndex = 13
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control16(ByVal __ctrl As BootstrapGridViewColumnCollection)
        Dim commandColumn As BootstrapGridViewCommandColumn = __BuildControl__control17()
        __ctrl.Add(commandColumn)
        Dim idColumn As BootstrapGridViewTextColumn = __BuildControl__control18()
        __ctrl.Add(idColumn)
        Dim accountColumn As BootstrapGridViewTextColumn = __BuildControl__control20()
        __ctrl.Add(accountColumn)
        Dim docNumberColumn As BootstrapGridViewTextColumn = __BuildControl__control21()
        __ctrl.Add(docNumberColumn)
        Dim dbColumn As BootstrapGridViewTextColumn = __BuildControl__control22()
        __ctrl.Add(dbColumn)
        Dim crColumn As BootstrapGridViewTextColumn = __BuildControl__control23()
        __ctrl.Add(crColumn)
        Dim balanceColumn As BootstrapGridViewTextColumn = __BuildControl__control24()
        __ctrl.Add(balanceColumn)
        Dim docTypeColumn As BootstrapGridViewTextColumn = __BuildControl__control25()
        __ctrl.Add(docTypeColumn)
        Dim detailsColumn As BootstrapGridViewComboBoxColumn = __BuildControl__control26()
        __ctrl.Add(detailsColumn)
        Dim currencyColumn As BootstrapGridViewComboBoxColumn = __BuildControl__control31()
        __ctrl.Add(currencyColumn)
        Dim dateColumn As BootstrapGridViewDateColumn = __BuildControl__control39()
        __ctrl.Add(dateColumn)
        Dim billIdColumn As BootstrapGridViewTextColumn = __BuildControl__control43()
        __ctrl.Add(billIdColumn)
        Dim fundNameColumn As BootstrapGridViewTextColumn = __BuildControl__control44()
        __ctrl.Add(fundNameColumn)
        Dim otherAccountColumn As BootstrapGridViewTextColumn = __BuildControl__control45()
        __ctrl.Add(otherAccountColumn)
        Dim billTypeColumn As BootstrapGridViewTextColumn = __BuildControl__control46()
        __ctrl.Add(billTypeColumn)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As BootstrapGridViewBandColumn
        Dim ctrl As New BootstrapGridViewBandColumn()
        ctrl.Caption = " "
        ctrl.Name = "title"
        ctrl.VisibleIndex = 1
        ctrl.CssClasses.HeaderCell = "text-center text-bold"
        __BuildControl__control16(ctrl.Columns)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As BootstrapGridViewColumnCollection)
        Dim bandColumn As BootstrapGridViewBandColumn = __BuildControl__control15()
        __ctrl.Add(bandColumn)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control47(ByVal __ctrl As DevExpress.Web.ASPxGridViewDetailSettings)
        __ctrl.AllowOnlyOneMasterRowExpanded = True
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As DevExpress.Web.GridViewFormatConditionIconSet
        Dim ctrl As New DevExpress.Web.GridViewFormatConditionIconSet()
        ctrl.FieldName = "bal"
        ctrl.Format = CType(20, DevExpress.Web.GridConditionIconSetFormat)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control48(ByVal __ctrl As DevExpress.Web.GridViewFormatConditionCollection)
        Dim iconSet As DevExpress.Web.GridViewFormatConditionIconSet = __BuildControl__control49()
        __ctrl.Add(iconSet)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control53() As BootstrapGridViewToolbarItem
        Dim ctrl As New BootstrapGridViewToolbarItem()
        ctrl.Command = BootstrapGridViewToolbarCommand.Edit
        ctrl.Name = "Edit"
        ctrl.Text = "تعديل"
        ctrl.BeginGroup = True
        ctrl.DisplayMode = DevExpress.Web.GridToolbarItemDisplayMode.Image
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control57(ByVal __ctrl As BootstrapClearButton)
        __ctrl.DisplayMode = CType(3, DevExpress.Web.ClearButtonDisplayMode)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control58(ByVal __ctrl As DevExpress.Web.ButtonEditClientSideEvents)
        __ctrl.ButtonClick = "function(s,e) { search(e); }"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control60() As BootstrapEditButton
        Dim ctrl As New BootstrapEditButton()
        ctrl.IconCssClass = "fa fa-search text-dark"
        ctrl.ButtonCssClass = "bg-light border-0 p-1"
        ctrl.Visible = False
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control59(ByVal __ctrl As BootstrapEditButtonCollection)
        Dim searchButton As BootstrapEditButton = __BuildControl__control60()
        __ctrl.Add(searchButton)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control56() As BootstrapButtonEdit
        Dim ctrl As New BootstrapButtonEdit()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "tbToolbarSearch"
        ctrl.Width = New System.Web.UI.WebControls.Unit(150.0, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.NullText = "بحث ..."
        __BuildControl__control57(ctrl.ClearButton)
        __BuildControl__control58(ctrl.ClientSideEvents)
        __BuildControl__control59(ctrl.Buttons)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control55(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 12)))
        Dim searchBox As BootstrapButtonEdit = __BuildControl__control56()
        parser.AddParsedSubObject(searchBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & New String(ControlChars.Tab, 11)))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control54() As BootstrapGridViewToolbarItem
        Dim ctrl As New BootstrapGridViewToolbarItem()
        ctrl.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control55))
        ctrl.BeginGroup = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control61() As BootstrapGridViewToolbarItem
        Dim ctrl As New BootstrapGridViewToolbarItem()
        ctrl.Command = BootstrapGridViewToolbarCommand.Custom
        ctrl.Text = "PDF"
        ctrl.Name = "ExportToPDF"
        ctrl.BeginGroup = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control62() As BootstrapGridViewToolbarItem
        Dim ctrl As New BootstrapGridViewToolbarItem()
        ctrl.Command = BootstrapGridViewToolbarCommand.Custom
        ctrl.Text = "Excel"
        ctrl.BeginGroup = True
        ctrl.Name = "ExportToXLSX"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control66(ByVal __ctrl As DevExpress.Web.ComboBoxClientSideEvents)
        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf & vbTab & vbCrLf & " ASPxCallbackPanel1.PerformCallback(100);//refresh gv" & vbCrLf & vbCrLf & "}"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control65() As BootstrapComboBox
        Dim ctrl As New BootstrapComboBox()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "inp_cus_name_"
        ctrl.DataSourceID = "SqlDataSource_accounts"
        ctrl.ValueField = "id"
        ctrl.TextField = "name"
        ctrl.NullText = "مركز التكلفة"
        ctrl.HelpTextSettings.Position = CType(3, DevExpress.Web.HelpTextPosition)
        ctrl.AutoPostBack = False
        ctrl.ValueType = GetType(String)
        __BuildControl__control66(ctrl.ClientSideEvents)
        RemoveHandler ctrl.Init, AddressOf MyBase.cus_name_Load
        AddHandler ctrl.Init, AddressOf MyBase.cus_name_Load
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control64(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div dir=""ltr"">" & vbCrLf & "                            "))
        Dim costCenterBox As BootstrapComboBox = __BuildControl__control65()
        parser.AddParsedSubObject(costCenterBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </div>" & vbCrLf & "                        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control63() As BootstrapGridViewToolbarItem
        Dim ctrl As New BootstrapGridViewToolbarItem()
        ctrl.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control64))
        ctrl.Name = "inp_cus_name"
        ctrl.BeginGroup = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control69() As BootstrapDateEdit
        Dim ctrl As New BootstrapDateEdit()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "f_date_"
        ctrl.ClientInstanceName = "f_date_"
        ctrl.Width = New System.Web.UI.WebControls.Unit(150.0, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.NullText = "من تاريخ"
        ctrl.EditFormatString = "yyyy-MM-dd"
        ctrl.DisplayFormatString = "yyyy-MM-dd"
        ctrl.HelpTextSettings.Position = CType(3, DevExpress.Web.HelpTextPosition)
        RemoveHandler ctrl.Init, AddressOf MyBase.f_date__Load
        AddHandler ctrl.Init, AddressOf MyBase.f_date__Load
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control68(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                             <div dir=""ltr"">" & vbCrLf & "                            "))
        Dim fromDateBox As BootstrapDateEdit = __BuildControl__control69()
        parser.AddParsedSubObject(fromDateBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                           </div>" & vbCrLf & "                        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control67() As BootstrapGridViewToolbarItem
        Dim ctrl As New BootstrapGridViewToolbarItem()
        ctrl.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control68))
        ctrl.Name = "f_date"
        ctrl.BeginGroup = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control72() As BootstrapDateEdit
        Dim ctrl As New BootstrapDateEdit()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "t_date"
        ctrl.NullText = "إلى تاريخ"
        ctrl.Width = New System.Web.UI.WebControls.Unit(150.0, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.EditFormatString = "yyyy-MM-dd"
        ctrl.DisplayFormatString = "yyyy-MM-dd"
        ctrl.HelpTextSettings.Position = CType(3, DevExpress.Web.HelpTextPosition)
        RemoveHandler ctrl.Init, AddressOf MyBase.t_date_Load
        AddHandler ctrl.Init, AddressOf MyBase.t_date_Load
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control71(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                             <div dir=""ltr"">" & vbCrLf & "                            "))
        Dim toDateBox As BootstrapDateEdit = __BuildControl__control72()
        parser.AddParsedSubObject(toDateBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                           </div>" & vbCrLf & "                        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control70() As BootstrapGridViewToolbarItem
        Dim ctrl As New BootstrapGridViewToolbarItem()
        ctrl.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control71))
        ctrl.Name = "t_date"
        ctrl.BeginGroup = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control73() As BootstrapGridViewToolbarItem
        Dim ctrl As New BootstrapGridViewToolbarItem()
        ctrl.Command = BootstrapGridViewToolbarCommand.Refresh
        ctrl.BeginGroup = True
        ctrl.Text = "تحديث"
        ctrl.DisplayMode = DevExpress.Web.GridToolbarItemDisplayMode.Image
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control74() As BootstrapGridViewToolbarItem
        Dim ctrl As New BootstrapGridViewToolbarItem()
        ctrl.Command = BootstrapGridViewToolbarCommand.Custom
        ctrl.BeginGroup = True
        ctrl.Name = "Print"
        ctrl.IconCssClass = "fa fa-print px-1"
        ctrl.DisplayMode = DevExpress.Web.GridToolbarItemDisplayMode.Image
        ctrl.CssClass = "mx-1"
        ctrl.Text = "طباعة"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control52(ByVal __ctrl As BootstrapGridViewToolbarItemCollection)
        Dim editItem As BootstrapGridViewToolbarItem = __BuildControl__control53()
        __ctrl.Add(editItem)
        Dim searchItem As BootstrapGridViewToolbarItem = __BuildControl__control54()
        __ctrl.Add(searchItem)
        Dim pdfItem As BootstrapGridViewToolbarItem = __BuildControl__control61()
        __ctrl.Add(pdfItem)
        Dim excelItem As BootstrapGridViewToolbarItem = __BuildControl__control62()
        __ctrl.Add(excelItem)
        Dim costCenterItem As BootstrapGridViewToolbarItem = __BuildControl__control63()
        __ctrl.Add(costCenterItem)
        Dim fromDateItem As BootstrapGridViewToolbarItem = __BuildControl__control67()
        __ctrl.Add(fromDateItem)
        Dim toDateItem As BootstrapGridViewToolbarItem = __BuildControl__control70()
        __ctrl.Add(toDateItem)
        Dim refreshItem As BootstrapGridViewToolbarItem = __BuildControl__control73()
        __ctrl.Add(refreshItem)
        Dim printItem As BootstrapGridViewToolbarItem = __BuildControl__control74()
        __ctrl.Add(printItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control51() As BootstrapGridViewToolbar
        Dim ctrl As New BootstrapGridViewToolbar()
        ctrl.Name = "toolbar"
        ctrl.Position = DevExpress.Web.GridToolbarPosition.Top
        ctrl.ShowInsidePanel = True
        __BuildControl__control52(ctrl.Items)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control50(ByVal __ctrl As BootstrapGridViewToolbarCollection)
        Dim toolbar As BootstrapGridViewToolbar = __BuildControl__control51()
        __ctrl.Add(toolbar)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control75(ByVal __ctrl As DevExpress.Web.ASPxGridViewSearchPanelSettings)
        __ctrl.CustomEditorID = "tbToolbarSearch"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control76(ByVal __ctrl As BootstrapGridViewClientSideEvents)
        __ctrl.ToolbarItemClick = "OnToolbarItemClick"
        __ctrl.RowDblClick = "function(s, e) {" & vbCrLf & "ASPxGridView1.PerformCallback(1);" & vbTab & vbCrLf & "}"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control79() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(1, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "        ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control79
        Return ctrl
    End Function

    Public Sub __DataBind__control79(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        Dim Container As DevExpress.Web.GridViewFooterRowTemplateContainer = CType(ctrl.BindingContainer, DevExpress.Web.GridViewFooterRowTemplateContainer)
        ctrl.SetDataBoundString(0, System.Convert.ToString(MyBase.GenerateFooter(), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control78(ByVal __ctrl As Control)
        Dim footerLiteral As DataBoundLiteralControl = __BuildControl__control79()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(footerLiteral)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control77(ByVal __ctrl As BootstrapGridViewTemplates)
        __ctrl.FooterRow = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control78))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control81() As DevExpress.Web.ASPxSummaryItem
        Dim ctrl As New DevExpress.Web.ASPxSummaryItem()
        ctrl.FieldName = "bal"
        ctrl.SummaryType = DevExpress.Data.SummaryItemType.Custom
        ctrl.ShowInGroupFooterColumn = "bal"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control80(ByVal __ctrl As DevExpress.Web.ASPxSummaryItemCollection)
        Dim summaryItem As DevExpress.Web.ASPxSummaryItem = __BuildControl__control81()
        __ctrl.Add(summaryItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxGridView1() As BootstrapGridView
        Dim ctrl As New BootstrapGridView()
        Me.ASPxGridView1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxGridView1"
        ctrl.AutoGenerateColumns = False
        ctrl.ClientInstanceName = "ASPxGridView1"
        ctrl.EnableCallBacks = True
        ctrl.KeyFieldName = "_id;bill_id;org_p_id"
        ctrl.DataSourceID = "SqlDataSource1"
        __BuildControl__control5(ctrl.Settings)
        __BuildControl__control7(ctrl.Settings)
        __BuildControl__control6(ctrl.SettingsBehavior)
        __BuildControl__control8(ctrl.SettingsBehavior)
        __BuildControl__control9(ctrl.SettingsDataSecurity)
        __BuildControl__control10(ctrl.SettingsAdaptivity)
        __BuildControl__control11(ctrl.CssClasses)
        __BuildControl__control12(ctrl.SettingsText)
        __BuildControl__control13(ctrl.SettingsText)
        __BuildControl__control14(ctrl.Columns)
        __BuildControl__control47(ctrl.SettingsDetail)
        __BuildControl__control48(ctrl.FormatConditions)
        __BuildControl__control50(ctrl.Toolbars)
        __BuildControl__control75(ctrl.SettingsSearchPanel)
        __BuildControl__control76(ctrl.ClientSideEvents)
        __BuildControl__control77(ctrl.Templates)
        __BuildControl__control80(ctrl.GroupSummary)
        RemoveHandler ctrl.ToolbarItemClick, AddressOf MyBase.ASPxGridView1_ToolbarItemClick
        AddHandler ctrl.ToolbarItemClick, AddressOf MyBase.ASPxGridView1_ToolbarItemClick
        RemoveHandler ctrl.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        AddHandler ctrl.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        RemoveHandler ctrl.SummaryDisplayText, AddressOf MyBase.ASPxGridView1_SummaryDisplayText
        AddHandler ctrl.SummaryDisplayText, AddressOf MyBase.ASPxGridView1_SummaryDisplayText
        RemoveHandler ctrl.CustomSummaryCalculate, AddressOf MyBase.ASPxGridView1_CustomSummaryCalculate
        AddHandler ctrl.CustomSummaryCalculate, AddressOf MyBase.ASPxGridView1_CustomSummaryCalculate
        RemoveHandler ctrl.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        AddHandler ctrl.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As DevExpress.Web.ContentControl
        Dim ctrl As New DevExpress.Web.ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    " & vbCrLf & "    "))
        Dim exporterControl As DevExpress.Web.ASPxGridViewExporter = __BuildControlExporter()
        parser.AddParsedSubObject(exporterControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "   " & vbCrLf & "            "))
        Dim gridView As BootstrapGridView = __BuildControlASPxGridView1()
        parser.AddParsedSubObject(gridView)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = __BuildControl__control4()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxCallbackPanel1() As BootstrapCallbackPanel
        Dim ctrl As New BootstrapCallbackPanel()
        Me.ASPxCallbackPanel1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxCallbackPanel1"
        ctrl.ClientInstanceName = "ASPxCallbackPanel1"
        __BuildControl__control2(ctrl.ClientSideEvents)
        __BuildControl__control3(ctrl.ContentCollection)
        RemoveHandler ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
        AddHandler ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control83() As System.Web.UI.WebControls.SessionParameter
        Dim ctrl As New System.Web.UI.WebControls.SessionParameter()
        ctrl.Name = "comp_id"
        ctrl.DefaultValue = "0"
        ctrl.SessionField = "comp_id"
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control82(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim compParam As System.Web.UI.WebControls.SessionParameter = __BuildControl__control83()
        __ctrl.Add(compParam)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_accounts() As System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource_accounts = ctrl
        ctrl.ID = "SqlDataSource_accounts"
        ctrl.SelectCommand = "select id,name as name" & vbCrLf & "from cc_customers where comp_id=@comp_id"
        __BuildControl__control82(ctrl.SelectParameters)
        ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control85() As System.Web.UI.WebControls.SessionParameter
        Dim ctrl As New System.Web.UI.WebControls.SessionParameter()
        ctrl.DefaultValue = "-1"
        ctrl.Name = "cost_details_id"
        ctrl.SessionField = "cost_details_id"
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control86() As System.Web.UI.WebControls.SessionParameter
        Dim ctrl As New System.Web.UI.WebControls.SessionParameter()
        ctrl.DefaultValue = "-1"
        ctrl.Name = "comp_id"
        ctrl.SessionField = "comp_id"
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control87() As System.Web.UI.WebControls.Parameter
        Dim ctrl As New System.Web.UI.WebControls.Parameter()
        ctrl.Name = "f_date"
        ctrl.DefaultValue = "%"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control88() As System.Web.UI.WebControls.Parameter
        Dim ctrl As New System.Web.UI.WebControls.Parameter()
        ctrl.Name = "t_date"
        ctrl.DefaultValue = "%"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control84(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim costDetailsParam As System.Web.UI.WebControls.SessionParameter = __BuildControl__control85()
        __ctrl.Add(costDetailsParam)
        Dim compParam As System.Web.UI.WebControls.SessionParameter = __BuildControl__control86()
        __ctrl.Add(compParam)
        Dim fromDateParam As System.Web.UI.WebControls.Parameter = __BuildControl__control87()
        __ctrl.Add(fromDateParam)
        Dim toDateParam As System.Web.UI.WebControls.Parameter = __BuildControl__control88()
        __ctrl.Add(toDateParam)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource1 = ctrl
        ctrl.ID = "SqlDataSource1"
        ctrl.SelectCommand = "select a.id as _id,a.id as b_id, a.* from get_cc_account_det(@cost_details_id, @comp_id, @f_date, @t_date) a"
        __BuildControl__control84(ctrl.SelectParameters)
        ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_account_parent() As System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource_account_parent = ctrl
        ctrl.ID = "SqlDataSource_account_parent"
        ctrl.SelectCommand = "select id,name from cc_account_tree order by id::text"
        ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_cost_details_list_ascx)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(68470, 1215, True))
        Dim callbackPanel As BootstrapCallbackPanel = __BuildControlASPxCallbackPanel1()
        parser.AddParsedSubObject(callbackPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "          " & vbCrLf & "           " & vbCrLf))
        Dim accountsSource As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource_accounts()
        parser.AddParsedSubObject(accountsSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "            "))
        Dim detailsSource As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource1()
        parser.AddParsedSubObject(detailsSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim parentSource As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource_account_parent()
        parser.AddParsedSubObject(parentSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "</div>" & vbCrLf & "    </div>"))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
