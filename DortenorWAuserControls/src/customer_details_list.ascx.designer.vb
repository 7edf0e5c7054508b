Option Strict On
Option Explicit On

Imports DortenorWA.userControls
Imports System.Globalization
Imports System.Web.Compilation
Imports System.Web.UI
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
Public Class usercontrols_customer_details_list_ascx
    Inherits Global.userControls_customer_details_list

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    <System.Diagnostics.DebuggerNonUserCode>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/customer_details_list.ascx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            __initialized = True
        End If
    End Sub

    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control2(__ctrl As BootstrapCallbackPanelClientSideEvents)
        __ctrl.EndCallback = "function(s, e) {" & vbCrLf & vbCrLf & "            if (s.cp_redirect) {  " & vbCrLf & "        window.open(s.cp_redirect_url, '_blank');  " & vbCrLf & "        delete (s.cp_redirect);  " & vbCrLf & "    }" & vbCrLf & "      " & vbCrLf & "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlExporter() As ASPxGridViewExporter
        Dim exporterControl As ASPxGridViewExporter = New ASPxGridViewExporter()
        Exporter = exporterControl
        exporterControl.ApplyStyleSheetSkin(Me.Page)
        exporterControl.ID = "Exporter"
        exporterControl.GridViewID = "ASPxGridView1"
        Return exporterControl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control5(__ctrl As BootstrapGridViewSettings)
        __ctrl.ShowHeaderFilterButton = False
        __ctrl.ShowGroupFooter = GridViewGroupFooterMode.VisibleIfExpanded
        __ctrl.ShowFooter = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control6(__ctrl As BootstrapGridViewBehaviorSettings)
        __ctrl.AllowFocusedRow = True
        __ctrl.EnableRowHotTrack = True
        __ctrl.ConfirmDelete = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control7(__ctrl As BootstrapGridViewSettings)
        __ctrl.ShowHeaderFilterButton = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control8(__ctrl As BootstrapGridViewBehaviorSettings)
        __ctrl.SortMode = Global.DevExpress.XtraGrid.ColumnSortMode.DisplayText
        __ctrl.AutoExpandAllGroups = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control9(__ctrl As BootstrapGridViewDataSecuritySettings)
        __ctrl.AllowInsert = True
        __ctrl.AllowDelete = True
        __ctrl.AllowEdit = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control10(__ctrl As BootstrapGridViewAdaptivitySettings)
        __ctrl.AdaptivityMode = GridViewAdaptivityMode.HideDataCells
        __ctrl.AllowOnlyOneAdaptiveDetailExpanded = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control11(__ctrl As BootstrapGridViewCssClasses)
        __ctrl.FocusedRow = "td table-primary"
        __ctrl.PanelHeading = "px-0 py-0 w-100"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control12(__ctrl As BootstrapGridViewTextSettings)
        __ctrl.CommandClearFilter = "إلغاء"
        __ctrl.SearchPanelEditorNullText = "بحث ..."
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control13(__ctrl As BootstrapGridViewTextSettings)
        __ctrl.GroupPanel = "إسحب أي عمود من الجدول لتقسيم البيانات الى مجموعات"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control17() As BootstrapGridViewCommandColumn
        Dim column As BootstrapGridViewCommandColumn = New BootstrapGridViewCommandColumn()
        column.ShowNewButtonInHeader = True
        column.VisibleIndex = 0
        column.Visible = False
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control19(__ctrl As BootstrapGridColumnEditFormSettings)
        __ctrl.Visible = Global.DevExpress.Utils.DefaultBoolean.False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control18() As BootstrapGridViewTextColumn
        Dim column As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        column.FieldName = "_id"
        column.ReadOnly = True
        column.VisibleIndex = 1
        column.Caption = "id"
        column.Visible = False
        __BuildControl__control19(column.SettingsEditForm)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control20() As BootstrapGridViewTextColumn
        Dim column As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        column.FieldName = "cc_name"
        column.VisibleIndex = 3
        column.Caption = "مركز التكلفة"
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control21() As BootstrapGridViewTextColumn
        Dim column As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        column.FieldName = "p_id"
        column.VisibleIndex = 3
        column.Caption = "رقم المستند"
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control22() As BootstrapGridViewTextColumn
        Dim column As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        column.FieldName = "db"
        column.VisibleIndex = 7
        column.Caption = "دائن"
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control23() As BootstrapGridViewTextColumn
        Dim column As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        column.Caption = "مدين"
        column.FieldName = "cr"
        column.VisibleIndex = 6
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control24() As BootstrapGridViewTextColumn
        Dim column As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        column.Caption = "الرصيد"
        column.FieldName = "bal"
        column.VisibleIndex = 8
        column.CssClasses.DataCell = "text-center"
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control25() As BootstrapGridViewTextColumn
        Dim column As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        column.Caption = "نوع المستند"
        column.FieldName = "doc_type"
        column.VisibleIndex = 4
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control28(__ctrl As ComboBoxClientSideEvents)
        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf & "onChangeParentType();" & vbTab & vbCrLf & "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control30(__ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control29(__ctrl As BootstrapEditorValidationSettings)
        __BuildControl__control30(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control27(__ctrl As BootstrapComboBoxProperties)
        __ctrl.DataSourceID = "SqlDataSource_account_parent"
        __ctrl.TextField = "name"
        __ctrl.ValueField = "id"
        __ctrl.ClientInstanceName = "parent_id"
        __BuildControl__control28(__ctrl.ClientSideEvents)
        __BuildControl__control29(__ctrl.ValidationSettings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control26() As BootstrapGridViewComboBoxColumn
        Dim column As BootstrapGridViewComboBoxColumn = New BootstrapGridViewComboBoxColumn()
        column.Caption = "التفاصيل"
        column.FieldName = "org_remarks"
        column.VisibleIndex = 5
        __BuildControl__control27(column.PropertiesComboBox)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control34() As BootstrapListEditItem
        Dim item As BootstrapListEditItem = New BootstrapListEditItem()
        item.Text = "رئيسي"
        item.ValueString = "0"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control35() As BootstrapListEditItem
        Dim item As BootstrapListEditItem = New BootstrapListEditItem()
        item.Text = "فرعي"
        item.ValueString = "1"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control33(__ctrl As BootstrapListEditItemCollection)
        Dim mainItem As BootstrapListEditItem = __BuildControl__control34()
        __ctrl.Add(mainItem)
        Dim subItem As BootstrapListEditItem = __BuildControl__control35()
        __ctrl.Add(subItem)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control36(__ctrl As ComboBoxClientSideEvents)
        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf & "onChangeParentType();" & vbTab & vbCrLf & "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control38(__ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control37(__ctrl As BootstrapEditorValidationSettings)
        __BuildControl__control38(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control32(__ctrl As BootstrapComboBoxProperties)
        __ctrl.ClientInstanceName = "acc_type"
        __BuildControl__control33(__ctrl.Items)
        __BuildControl__control36(__ctrl.ClientSideEvents)
        __BuildControl__control37(__ctrl.ValidationSettings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control31() As BootstrapGridViewComboBoxColumn
        Dim column As BootstrapGridViewComboBoxColumn = New BootstrapGridViewComboBoxColumn()
        column.Caption = "العملة"
        column.FieldName = "curr_name"
        column.VisibleIndex = 9
        __BuildControl__control32(column.PropertiesComboBox)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control42(__ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control41(__ctrl As BootstrapEditorValidationSettings)
        __BuildControl__control42(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control40(__ctrl As BootstrapDateEditProperties)
        __BuildControl__control41(__ctrl.ValidationSettings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control39() As BootstrapGridViewDateColumn
        Dim column As BootstrapGridViewDateColumn = New BootstrapGridViewDateColumn()
        column.Caption = "التاريخ"
        column.FieldName = "date_"
        column.VisibleIndex = 2
        column.PropertiesDateEdit.DisplayFormatString = "dd/MM/yyyy"
        __BuildControl__control40(column.PropertiesDateEdit)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control43() As BootstrapGridViewTextColumn
        Dim column As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        column.Caption = "name"
        column.FieldName = "name"
        column.Visible = False
        column.VisibleIndex = 10
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control44() As BootstrapGridViewTextColumn
        Dim column As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        column.Caption = "b_id"
        column.FieldName = "b_id"
        column.Visible = False
        column.VisibleIndex = 14
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control45() As BootstrapGridViewTextColumn
        Dim column As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        column.Caption = "fund_name"
        column.FieldName = "fund_name"
        column.Visible = False
        column.VisibleIndex = 11
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control46() As BootstrapGridViewTextColumn
        Dim column As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        column.Caption = "other_account"
        column.FieldName = "other_account"
        column.Visible = False
        column.VisibleIndex = 12
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control47() As BootstrapGridViewTextColumn
        Dim column As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        column.Caption = "bill_tr_type"
        column.FieldName = "bill_tr_type"
        column.Visible = False
        column.VisibleIndex = 13
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control16(__ctrl As BootstrapGridViewColumnCollection)
        Dim commandColumn As BootstrapGridViewCommandColumn = __BuildControl__control17()
        __ctrl.Add(commandColumn)
        Dim idColumn As BootstrapGridViewTextColumn = __BuildControl__control18()
        __ctrl.Add(idColumn)
        Dim costCenterColumn As BootstrapGridViewTextColumn = __BuildControl__control20()
        __ctrl.Add(costCenterColumn)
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
        Dim remarksColumn As BootstrapGridViewComboBoxColumn = __BuildControl__control26()
        __ctrl.Add(remarksColumn)
        Dim currencyColumn As BootstrapGridViewComboBoxColumn = __BuildControl__control31()
        __ctrl.Add(currencyColumn)
        Dim dateColumn As BootstrapGridViewDateColumn = __BuildControl__control39()
        __ctrl.Add(dateColumn)
        Dim nameColumn As BootstrapGridViewTextColumn = __BuildControl__control43()
        __ctrl.Add(nameColumn)
        Dim billIdColumn As BootstrapGridViewTextColumn = __BuildControl__control44()
        __ctrl.Add(billIdColumn)
        Dim fundNameColumn As BootstrapGridViewTextColumn = __BuildControl__control45()
        __ctrl.Add(fundNameColumn)
        Dim otherAccountColumn As BootstrapGridViewTextColumn = __BuildControl__control46()
        __ctrl.Add(otherAccountColumn)
        Dim billTypeColumn As BootstrapGridViewTextColumn = __BuildControl__control47()
        __ctrl.Add(billTypeColumn)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control15() As BootstrapGridViewBandColumn
        Dim column As BootstrapGridViewBandColumn = New BootstrapGridViewBandColumn()
        column.Caption = ""
        column.Name = "title"
        column.VisibleIndex = 1
        column.CssClasses.HeaderCell = "text-center text-bold"
        __BuildControl__control16(column.Columns)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control14(__ctrl As BootstrapGridViewColumnCollection)
        Dim bandColumn As BootstrapGridViewBandColumn = __BuildControl__control15()
        __ctrl.Add(bandColumn)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control48(__ctrl As ASPxGridViewDetailSettings)
        __ctrl.AllowOnlyOneMasterRowExpanded = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control50() As GridViewFormatConditionIconSet
        Dim condition As GridViewFormatConditionIconSet = New GridViewFormatConditionIconSet()
        condition.FieldName = "bal"
        condition.Format = CType(20, GridConditionIconSetFormat)
        Return condition
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control49(__ctrl As GridViewFormatConditionCollection)
        Dim condition As GridViewFormatConditionIconSet = __BuildControl__control50()
        __ctrl.Add(condition)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control54() As BootstrapGridViewToolbarItem
        Dim item As BootstrapGridViewToolbarItem = New BootstrapGridViewToolbarItem()
        item.Command = CType(14, BootstrapGridViewToolbarCommand)
        item.Name = "Edit"
        item.Text = "تعديل"
        item.BeginGroup = True
        item.DisplayMode = CType(1, GridToolbarItemDisplayMode)
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control58(__ctrl As BootstrapClearButton)
        __ctrl.DisplayMode = CType(3, ClearButtonDisplayMode)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control59(__ctrl As ButtonEditClientSideEvents)
        __ctrl.ButtonClick = "function(s,e) { search(e); }"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control61() As BootstrapEditButton
        Dim button As BootstrapEditButton = New BootstrapEditButton()
        button.IconCssClass = "fa fa-search text-dark"
        button.ButtonCssClass = "bg-light border-0 p-1"
        button.Visible = False
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control60(__ctrl As BootstrapEditButtonCollection)
        Dim button As BootstrapEditButton = __BuildControl__control61()
        __ctrl.Add(button)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control57() As BootstrapButtonEdit
        Dim searchBox As BootstrapButtonEdit = New BootstrapButtonEdit()
        searchBox.TemplateControl = Me
        searchBox.ApplyStyleSheetSkin(Me.Page)
        searchBox.ApplyStyleSheetThemeInternal()
        searchBox.ID = "tbToolbarSearch"
        searchBox.Width = New WebControls.Unit(150.0R, WebControls.UnitType.Pixel)
        searchBox.NullText = "بحث ..."
        __BuildControl__control58(searchBox.ClearButton)
        __BuildControl__control59(searchBox.ClientSideEvents)
        __BuildControl__control60(searchBox.Buttons)
        Return searchBox
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control56(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim searchBox As BootstrapButtonEdit = __BuildControl__control57()
        parser.AddParsedSubObject(searchBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control55() As BootstrapGridViewToolbarItem
        Dim item As BootstrapGridViewToolbarItem = New BootstrapGridViewToolbarItem()
        item.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control56))
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control62() As BootstrapGridViewToolbarItem
        Dim item As BootstrapGridViewToolbarItem = New BootstrapGridViewToolbarItem()
        item.Command = CType(0, BootstrapGridViewToolbarCommand)
        item.Text = "PDF"
        item.Name = "ExportToPDF"
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control63() As BootstrapGridViewToolbarItem
        Dim item As BootstrapGridViewToolbarItem = New BootstrapGridViewToolbarItem()
        item.Command = CType(0, BootstrapGridViewToolbarCommand)
        item.Text = "Excel"
        item.BeginGroup = True
        item.Name = "ExportToXLSX"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control67(__ctrl As ComboBoxClientSideEvents)
        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf & vbTab & vbCrLf & " ASPxCallbackPanel1.PerformCallback(100);//refresh gv" & vbCrLf & vbCrLf & "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control66() As BootstrapComboBox
        Dim accountBox As BootstrapComboBox = New BootstrapComboBox()
        accountBox.TemplateControl = Me
        accountBox.ApplyStyleSheetSkin(Me.Page)
        accountBox.ApplyStyleSheetThemeInternal()
        accountBox.ID = "inp_cus_name_"
        accountBox.DataSourceID = "SqlDataSource_accounts"
        accountBox.ValueField = "id"
        accountBox.TextField = "name"
        accountBox.NullText = "الحساب"
        accountBox.HelpTextSettings.Position = CType(3, HelpTextPosition)
        accountBox.AutoPostBack = False
        accountBox.ValueType = GetType(String)
        __BuildControl__control67(accountBox.ClientSideEvents)
        RemoveHandler accountBox.Init, AddressOf cus_name_Load
        AddHandler accountBox.Init, AddressOf cus_name_Load
        Return accountBox
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control65(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                           <div dir=""ltr"">" & vbCrLf & vbCrLf & "                           " & vbCrLf & "                            "))
        Dim accountBox As BootstrapComboBox = __BuildControl__control66()
        parser.AddParsedSubObject(accountBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                               </div>" & vbCrLf & "                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control64() As BootstrapGridViewToolbarItem
        Dim item As BootstrapGridViewToolbarItem = New BootstrapGridViewToolbarItem()
        item.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control65))
        item.Name = "inp_cus_name"
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control70() As BootstrapDateEdit
        Dim dateBox As BootstrapDateEdit = New BootstrapDateEdit()
        dateBox.TemplateControl = Me
        dateBox.ApplyStyleSheetSkin(Me.Page)
        dateBox.ApplyStyleSheetThemeInternal()
        dateBox.ID = "f_date_"
        dateBox.ClientInstanceName = "f_date_"
        dateBox.Width = New WebControls.Unit(150.0R, WebControls.UnitType.Pixel)
        dateBox.NullText = "من تاريخ"
        dateBox.EditFormatString = "yyyy-MM-dd"
        dateBox.DisplayFormatString = "yyyy-MM-dd"
        dateBox.HelpTextSettings.Position = CType(3, HelpTextPosition)
        RemoveHandler dateBox.Init, AddressOf f_date__Load
        AddHandler dateBox.Init, AddressOf f_date__Load
        Return dateBox
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control69(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div dir=""ltr"">" & vbCrLf & "                            "))
        Dim dateBox As BootstrapDateEdit = __BuildControl__control70()
        parser.AddParsedSubObject(dateBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                           </div>" & vbCrLf & "                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control68() As BootstrapGridViewToolbarItem
        Dim item As BootstrapGridViewToolbarItem = New BootstrapGridViewToolbarItem()
        item.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control69))
        item.Name = "f_date"
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control73() As BootstrapDateEdit
        Dim dateBox As BootstrapDateEdit = New BootstrapDateEdit()
        dateBox.TemplateControl = Me
        dateBox.ApplyStyleSheetSkin(Me.Page)
        dateBox.ApplyStyleSheetThemeInternal()
        dateBox.ID = "t_date"
        dateBox.NullText = "إلى تاريخ"
        dateBox.Width = New WebControls.Unit(150.0R, WebControls.UnitType.Pixel)
        dateBox.EditFormatString = "yyyy-MM-dd"
        dateBox.DisplayFormatString = "yyyy-MM-dd"
        dateBox.HelpTextSettings.Position = CType(3, HelpTextPosition)
        RemoveHandler dateBox.Init, AddressOf t_date_Load
        AddHandler dateBox.Init, AddressOf t_date_Load
        Return dateBox
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control72(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                             <div dir=""ltr"">" & vbCrLf & "                            "))
        Dim dateBox As BootstrapDateEdit = __BuildControl__control73()
        parser.AddParsedSubObject(dateBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                           </div>" & vbCrLf & "                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control71() As BootstrapGridViewToolbarItem
        Dim item As BootstrapGridViewToolbarItem = New BootstrapGridViewToolbarItem()
        item.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control72))
        item.Name = "t_date"
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control74() As BootstrapGridViewToolbarItem
        Dim item As BootstrapGridViewToolbarItem = New BootstrapGridViewToolbarItem()
        item.Command = CType(12, BootstrapGridViewToolbarCommand)
        item.BeginGroup = True
        item.Text = "تحديث"
        item.DisplayMode = CType(1, GridToolbarItemDisplayMode)
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control75() As BootstrapGridViewToolbarItem
        Dim item As BootstrapGridViewToolbarItem = New BootstrapGridViewToolbarItem()
        item.Command = CType(0, BootstrapGridViewToolbarCommand)
        item.BeginGroup = True
        item.Name = "Print"
        item.IconCssClass = "fa fa-print px-1"
        item.Text = "طباعة"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control76() As BootstrapGridViewToolbarItem
        Dim item As BootstrapGridViewToolbarItem = New BootstrapGridViewToolbarItem()
        item.Command = CType(0, BootstrapGridViewToolbarCommand)
        item.BeginGroup = True
        item.Name = "Accounts"
        item.IconCssClass = "fa fa-users px-1"
        item.CssClass = "mx-1"
        item.Text = "حركة الحسابات"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control53(__ctrl As BootstrapGridViewToolbarItemCollection)
        Dim editItem As BootstrapGridViewToolbarItem = __BuildControl__control54()
        __ctrl.Add(editItem)
        Dim searchItem As BootstrapGridViewToolbarItem = __BuildControl__control55()
        __ctrl.Add(searchItem)
        Dim pdfItem As BootstrapGridViewToolbarItem = __BuildControl__control62()
        __ctrl.Add(pdfItem)
        Dim excelItem As BootstrapGridViewToolbarItem = __BuildControl__control63()
        __ctrl.Add(excelItem)
        Dim accountItem As BootstrapGridViewToolbarItem = __BuildControl__control64()
        __ctrl.Add(accountItem)
        Dim fromDateItem As BootstrapGridViewToolbarItem = __BuildControl__control68()
        __ctrl.Add(fromDateItem)
        Dim toDateItem As BootstrapGridViewToolbarItem = __BuildControl__control71()
        __ctrl.Add(toDateItem)
        Dim refreshItem As BootstrapGridViewToolbarItem = __BuildControl__control74()
        __ctrl.Add(refreshItem)
        Dim printItem As BootstrapGridViewToolbarItem = __BuildControl__control75()
        __ctrl.Add(printItem)
        Dim accountsItem As BootstrapGridViewToolbarItem = __BuildControl__control76()
        __ctrl.Add(accountsItem)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control52() As BootstrapGridViewToolbar
        Dim toolbar As BootstrapGridViewToolbar = New BootstrapGridViewToolbar()
        toolbar.Name = "toolbar"
        toolbar.Position = GridToolbarPosition.Top
        toolbar.ShowInsidePanel = True
        __BuildControl__control53(toolbar.Items)
        Return toolbar
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control51(__ctrl As BootstrapGridViewToolbarCollection)
        Dim toolbar As BootstrapGridViewToolbar = __BuildControl__control52()
        __ctrl.Add(toolbar)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control77(__ctrl As ASPxGridViewSearchPanelSettings)
        __ctrl.CustomEditorID = "tbToolbarSearch"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control78(__ctrl As BootstrapGridViewClientSideEvents)
        __ctrl.ToolbarItemClick = "OnToolbarItemClick"
        __ctrl.RowDblClick = "function(s, e) {" & vbCrLf & "ASPxGridView1.PerformCallback(1);" & vbTab & vbCrLf & "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control81() As DataBoundLiteralControl
        Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control81
        Return literal
    End Function

    Public Sub __DataBind__control81(sender As Object, e As EventArgs)
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As GridViewFooterRowTemplateContainer = CType(literal.BindingContainer, GridViewFooterRowTemplateContainer)
        literal.SetDataBoundString(0, Convert.ToString(MyBase.GenerateFooter(), CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control80(__ctrl As Control)
        Dim literal As DataBoundLiteralControl = __BuildControl__control81()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(literal)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control79(__ctrl As BootstrapGridViewTemplates)
        __ctrl.FooterRow = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control80))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control83() As ASPxSummaryItem
        Dim summary As ASPxSummaryItem = New ASPxSummaryItem()
        summary.FieldName = "bal"
        summary.SummaryType = Global.DevExpress.Data.SummaryItemType.Custom
        summary.ShowInGroupFooterColumn = "bal"
        Return summary
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control82(__ctrl As ASPxSummaryItemCollection)
        Dim summary As ASPxSummaryItem = __BuildControl__control83()
        __ctrl.Add(summary)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlASPxGridView1() As BootstrapGridView
        Dim grid As BootstrapGridView = New BootstrapGridView()
        ASPxGridView1 = grid
        grid.ApplyStyleSheetSkin(Me.Page)
        grid.ApplyStyleSheetThemeInternal()
        grid.ID = "ASPxGridView1"
        grid.AutoGenerateColumns = False
        grid.ClientInstanceName = "ASPxGridView1"
        grid.EnableCallBacks = True
        grid.KeyFieldName = "_id;bill_id;org_p_id"
        grid.DataSourceID = "SqlDataSource1"
        __BuildControl__control5(grid.Settings)
        __BuildControl__control7(grid.Settings)
        __BuildControl__control6(grid.SettingsBehavior)
        __BuildControl__control8(grid.SettingsBehavior)
        __BuildControl__control9(grid.SettingsDataSecurity)
        __BuildControl__control10(grid.SettingsAdaptivity)
        __BuildControl__control11(grid.CssClasses)
        __BuildControl__control12(grid.SettingsText)
        __BuildControl__control13(grid.SettingsText)
        __BuildControl__control14(grid.Columns)
        __BuildControl__control48(grid.SettingsDetail)
        __BuildControl__control49(grid.FormatConditions)
        __BuildControl__control51(grid.Toolbars)
        __BuildControl__control77(grid.SettingsSearchPanel)
        __BuildControl__control78(grid.ClientSideEvents)
        __BuildControl__control79(grid.Templates)
        __BuildControl__control82(grid.GroupSummary)
        RemoveHandler grid.ToolbarItemClick, AddressOf ASPxGridView1_ToolbarItemClick
        AddHandler grid.ToolbarItemClick, AddressOf ASPxGridView1_ToolbarItemClick
        RemoveHandler grid.CustomColumnDisplayText, AddressOf ASPxGridView1_CustomColumnDisplayText
        AddHandler grid.CustomColumnDisplayText, AddressOf ASPxGridView1_CustomColumnDisplayText
        RemoveHandler grid.SummaryDisplayText, AddressOf ASPxGridView1_SummaryDisplayText
        AddHandler grid.SummaryDisplayText, AddressOf ASPxGridView1_SummaryDisplayText
        RemoveHandler grid.CustomSummaryCalculate, AddressOf ASPxGridView1_CustomSummaryCalculate
        AddHandler grid.CustomSummaryCalculate, AddressOf ASPxGridView1_CustomSummaryCalculate
        RemoveHandler grid.CustomCallback, AddressOf ASPxGridView1_CustomCallback
        AddHandler grid.CustomCallback, AddressOf ASPxGridView1_CustomCallback
        Return grid
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control4() As ContentControl
        Dim content As ContentControl = New ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = content
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    " & vbCrLf & "    "))
        Dim exporterControl As ASPxGridViewExporter = __BuildControlExporter()
        parser.AddParsedSubObject(exporterControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "   " & vbCrLf & "            "))
        Dim grid As BootstrapGridView = __BuildControlASPxGridView1()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        Return content
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control3(__ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control4()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlASPxCallbackPanel1() As BootstrapCallbackPanel
        Dim panel As BootstrapCallbackPanel = New BootstrapCallbackPanel()
        ASPxCallbackPanel1 = panel
        panel.ApplyStyleSheetSkin(Me.Page)
        panel.ApplyStyleSheetThemeInternal()
        panel.ID = "ASPxCallbackPanel1"
        panel.ClientInstanceName = "ASPxCallbackPanel1"
        __BuildControl__control2(panel.ClientSideEvents)
        __BuildControl__control3(panel.ContentCollection)
        RemoveHandler panel.Callback, AddressOf ASPxCallbackPanel1_Callback
        AddHandler panel.Callback, AddressOf ASPxCallbackPanel1_Callback
        Return panel
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control85() As WebControls.SessionParameter
        Dim parameter As WebControls.SessionParameter = New WebControls.SessionParameter()
        parameter.Name = "comp_id"
        parameter.DefaultValue = "0"
        parameter.SessionField = "comp_id"
        parameter.DbType = System.Data.DbType.Int32
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control84(__ctrl As WebControls.ParameterCollection)
        Dim parameter As WebControls.SessionParameter = __BuildControl__control85()
        __ctrl.Add(parameter)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource_accounts() As WebControls.SqlDataSource
        Dim source As WebControls.SqlDataSource = New WebControls.SqlDataSource()
        SqlDataSource_accounts = source
        source.ID = "SqlDataSource_accounts"
        source.SelectCommand = "select id,name" & vbCrLf & "from customers where (acc_p_id::text like '12%' or acc_p_id::text like '22%')" & vbCrLf & "and comp_id=@comp_id"
        __BuildControl__control84(source.SelectParameters)
        source.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return source
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control87() As WebControls.SessionParameter
        Dim parameter As WebControls.SessionParameter = New WebControls.SessionParameter()
        parameter.DefaultValue = "0"
        parameter.Name = "cus_details_id"
        parameter.SessionField = "cus_details_id"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control88() As WebControls.SessionParameter
        Dim parameter As WebControls.SessionParameter = New WebControls.SessionParameter()
        parameter.DefaultValue = "-1"
        parameter.Name = "comp_id"
        parameter.SessionField = "comp_id"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control89() As WebControls.Parameter
        Dim parameter As WebControls.Parameter = New WebControls.Parameter()
        parameter.Name = "f_date"
        parameter.DefaultValue = "%"
        parameter.Type = TypeCode.String
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control90() As WebControls.Parameter
        Dim parameter As WebControls.Parameter = New WebControls.Parameter()
        parameter.Name = "t_date"
        parameter.DefaultValue = "%"
        parameter.Type = TypeCode.String
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control86(__ctrl As WebControls.ParameterCollection)
        Dim customerParameter As WebControls.SessionParameter = __BuildControl__control87()
        __ctrl.Add(customerParameter)
        Dim companyParameter As WebControls.SessionParameter = __BuildControl__control88()
        __ctrl.Add(companyParameter)
        Dim fromDateParameter As WebControls.Parameter = __BuildControl__control89()
        __ctrl.Add(fromDateParameter)
        Dim toDateParameter As WebControls.Parameter = __BuildControl__control90()
        __ctrl.Add(toDateParameter)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource1() As WebControls.SqlDataSource
        Dim source As WebControls.SqlDataSource = New WebControls.SqlDataSource()
        SqlDataSource1 = source
        source.ID = "SqlDataSource1"
        source.SelectCommand = "select a.id as _id,(select bb.name from cc_transactions aa, cc_customers bb " & vbCrLf & "                where (bb.id=aa.cc_cus_id or bb.id=aa.p_cc_cus_id) and aa.tr_id=a.id) cc_name" & vbCrLf & "                , a.* from get_account_det(@cus_details_id, @comp_id, @f_date, @t_date) a"
        __BuildControl__control86(source.SelectParameters)
        source.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return source
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource_account_parent() As WebControls.SqlDataSource
        Dim source As WebControls.SqlDataSource = New WebControls.SqlDataSource()
        SqlDataSource_account_parent = source
        source.ID = "SqlDataSource_account_parent"
        source.SelectCommand = "select id,name from account_tree order by id::text"
        source.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return source
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlTree(__ctrl As usercontrols_customer_details_list_ascx)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(21415, 1366, True))
        Dim panel As BootstrapCallbackPanel = __BuildControlASPxCallbackPanel1()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "          " & vbCrLf & "           " & vbCrLf))
        Dim accountsSource As WebControls.SqlDataSource = __BuildControlSqlDataSource_accounts()
        parser.AddParsedSubObject(accountsSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "            "))
        Dim detailsSource As WebControls.SqlDataSource = __BuildControlSqlDataSource1()
        parser.AddParsedSubObject(detailsSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim parentSource As WebControls.SqlDataSource = __BuildControlSqlDataSource_account_parent()
        parser.AddParsedSubObject(parentSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "                     </div>" & vbCrLf & "     </div>"))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
