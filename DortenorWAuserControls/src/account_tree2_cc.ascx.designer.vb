Option Strict On
Option Explicit On

Imports DortenorWA.userControls
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
Public Class usercontrols_account_tree2_cc_ascx
    Inherits Global.userControls_account_tree2_cc

    Private Shared initialized As Boolean

    Private Shared stringResource As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/account_tree2_cc.ascx"
        If Not initialized Then
            stringResource = MyBase.ReadStringResource()
            initialized = True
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

    <DebuggerNonUserCode()>
    Private Sub __BuildControlComboBox1ClientSideEvents(target As ComboBoxClientSideEvents)
        target.SelectedIndexChanged = "function(s, e) { " & vbCrLf &
            "                              //  alert(s.GetValue());" & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "if (typeof(ASPxGridView1) != 'undefined')" & vbCrLf &
            "             " & vbCrLf &
            "                                ASPxGridView1.PerformCallback();" & vbCrLf &
            "                                CallbackPanel.PerformCallback(-1);" & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "}"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxComboBox1() As BootstrapComboBox
        Dim ctrl As New BootstrapComboBox()
        ASPxComboBox1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxComboBox1"
        ctrl.ClientInstanceName = "ASPxComboBox1"
        ctrl.EnableCallbackMode = True
        ctrl.DataSourceID = "SqlDataSource_comps"
        ctrl.TextField = "name"
        ctrl.ValueField = "id"
        __BuildControlComboBox1ClientSideEvents(ctrl.ClientSideEvents)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlGridView1ClientSideEvents(target As BootstrapGridViewClientSideEvents)
        target.EndCallback = "function(s, e) {" & vbCrLf &
            "                        var parent_id=s.cpParentValue;" & vbCrLf &
            "                        //alert(parent_id);" & vbCrLf &
            "                              if (s.cp_redirect) {  " & vbCrLf &
            "                              window.open(s.cp_redirect_url, '_blank');" & vbCrLf &
            "                             delete (s.cp_redirect);  " & vbCrLf &
            "                            }" & vbCrLf &
            "                       else if (parent_id!=null&&typeof(parent_id) != 'undefined'&&edited==false)" & vbCrLf &
            "                        {" & vbCrLf &
            "                        //alert(parent_id);" & vbCrLf &
            "                       edited=true;" & vbCrLf &
            "                    CallbackPanel.PerformCallback(-1); " & vbCrLf &
            vbCrLf &
            "                        }" & vbCrLf &
            vbCrLf &
            "                        else" & vbCrLf &
            "                        {" & vbCrLf &
            "                        s.cpParentValue=null;" & vbCrLf &
            "                        edited=false;" & vbCrLf &
            "                        }" & vbCrLf &
            "                      " & vbCrLf &
            "                       " & vbTab & vbCrLf &
            "    }"
        target.RowClick = "function(s, e) {" & vbCrLf &
            "    ASPxGridView1.GetRowValues(e.visibleIndex, 'parent_id;acc_name', OnRowClick);  " & vbTab & vbCrLf &
            "    }"
        target.ToolbarItemClick = "OnToolbarItemClick"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlNewCommandColumn() As BootstrapGridViewCommandColumn
        Dim ctrl As New BootstrapGridViewCommandColumn()
        ctrl.ShowNewButtonInHeader = True
        ctrl.VisibleIndex = 0
        ctrl.ShowDeleteButton = False
        ctrl.Visible = False
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlIdColumnEditFormSettings(target As BootstrapGridColumnEditFormSettings)
        target.Visible = Global.DevExpress.Utils.DefaultBoolean.False
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlIdColumn() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.FieldName = "id"
        ctrl.ReadOnly = True
        ctrl.VisibleIndex = 1
        ctrl.Visible = False
        __BuildControlIdColumnEditFormSettings(ctrl.SettingsEditForm)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlAccNameRequiredField(target As RequiredFieldValidationPattern)
        target.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlAccNameValidationSettings(target As BootstrapEditorValidationSettings)
        __BuildControlAccNameRequiredField(target.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlAccNameTextBoxProperties(target As BootstrapTextBoxProperties)
        __BuildControlAccNameValidationSettings(target.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlAccNameColumn() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.FieldName = "acc_name"
        ctrl.VisibleIndex = 2
        ctrl.Caption = "إسم مركز التكلفة"
        __BuildControlAccNameTextBoxProperties(ctrl.PropertiesTextEdit)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlParentIdColumn() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.FieldName = "parent_id"
        ctrl.VisibleIndex = 6
        ctrl.Visible = False
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlPhoneColumn() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.Caption = "التلفون"
        ctrl.FieldName = "phone"
        ctrl.VisibleIndex = 5
        ctrl.Visible = False
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlEmailColumn() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.Caption = "الإيميل"
        ctrl.FieldName = "email"
        ctrl.VisibleIndex = 7
        ctrl.Visible = False
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlAddressColumn() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.Caption = "العنوان"
        ctrl.FieldName = "address"
        ctrl.Visible = False
        ctrl.VisibleIndex = 8
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlVatNoColumn() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.Caption = "الرقم الضريبي"
        ctrl.FieldName = "vat_no"
        ctrl.Visible = False
        ctrl.VisibleIndex = 9
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlParentRequiredField(target As RequiredFieldValidationPattern)
        target.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlParentValidationSettings(target As BootstrapEditorValidationSettings)
        __BuildControlParentRequiredField(target.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlParentComboBoxProperties(target As BootstrapComboBoxProperties)
        target.DataSourceID = "SqlDataSource_account_parent"
        target.TextField = "name"
        target.ValueField = "id"
        __BuildControlParentValidationSettings(target.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlParentComboBoxColumn() As BootstrapGridViewComboBoxColumn
        Dim ctrl As New BootstrapGridViewComboBoxColumn()
        ctrl.Caption = "مركز التكلفة الرئيسي"
        ctrl.FieldName = "parent_id"
        ctrl.CssClasses.DataCell = "text-center"
        ctrl.VisibleIndex = 3
        __BuildControlParentComboBoxProperties(ctrl.PropertiesComboBox)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlMainAccTypeItem() As BootstrapListEditItem
        Dim ctrl As New BootstrapListEditItem()
        ctrl.Text = "رئيسي"
        ctrl.ValueString = "0"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlSubAccTypeItem() As BootstrapListEditItem
        Dim ctrl As New BootstrapListEditItem()
        ctrl.Text = "فرعي"
        ctrl.ValueString = "1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlAccTypeItems(target As BootstrapListEditItemCollection)
        Dim mainItem As BootstrapListEditItem = __BuildControlMainAccTypeItem()
        target.Add(mainItem)
        Dim subItem As BootstrapListEditItem = __BuildControlSubAccTypeItem()
        target.Add(subItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlAccTypeRequiredField(target As RequiredFieldValidationPattern)
        target.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlAccTypeValidationSettings(target As BootstrapEditorValidationSettings)
        __BuildControlAccTypeRequiredField(target.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlAccTypeComboBoxProperties(target As BootstrapComboBoxProperties)
        target.ValueType = GetType(Integer)
        __BuildControlAccTypeItems(target.Items)
        __BuildControlAccTypeValidationSettings(target.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlAccTypeColumn() As BootstrapGridViewComboBoxColumn
        Dim ctrl As New BootstrapGridViewComboBoxColumn()
        ctrl.Caption = "نوع الحساب"
        ctrl.CssClasses.DataCell = "text-center"
        ctrl.FieldName = "acc_type"
        ctrl.VisibleIndex = 4
        __BuildControlAccTypeComboBoxProperties(ctrl.PropertiesComboBox)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlEditCommandColumn() As BootstrapGridViewCommandColumn
        Dim ctrl As New BootstrapGridViewCommandColumn()
        ctrl.ShowEditButton = True
        ctrl.VisibleIndex = 9
        ctrl.Name = "edit"
        ctrl.Visible = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlGridView1Columns(target As BootstrapGridViewColumnCollection)
        Dim newCommandColumn As BootstrapGridViewCommandColumn = __BuildControlNewCommandColumn()
        target.Add(newCommandColumn)
        Dim idColumn As BootstrapGridViewTextColumn = __BuildControlIdColumn()
        target.Add(idColumn)
        Dim accNameColumn As BootstrapGridViewTextColumn = __BuildControlAccNameColumn()
        target.Add(accNameColumn)
        Dim parentIdColumn As BootstrapGridViewTextColumn = __BuildControlParentIdColumn()
        target.Add(parentIdColumn)
        Dim phoneColumn As BootstrapGridViewTextColumn = __BuildControlPhoneColumn()
        target.Add(phoneColumn)
        Dim emailColumn As BootstrapGridViewTextColumn = __BuildControlEmailColumn()
        target.Add(emailColumn)
        Dim addressColumn As BootstrapGridViewTextColumn = __BuildControlAddressColumn()
        target.Add(addressColumn)
        Dim vatNoColumn As BootstrapGridViewTextColumn = __BuildControlVatNoColumn()
        target.Add(vatNoColumn)
        Dim parentColumn As BootstrapGridViewComboBoxColumn = __BuildControlParentComboBoxColumn()
        target.Add(parentColumn)
        Dim accTypeColumn As BootstrapGridViewComboBoxColumn = __BuildControlAccTypeColumn()
        target.Add(accTypeColumn)
        Dim editCommandColumn As BootstrapGridViewCommandColumn = __BuildControlEditCommandColumn()
        target.Add(editCommandColumn)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlAccTypeHighlight() As GridViewFormatConditionHighlight
        Dim ctrl As New GridViewFormatConditionHighlight()
        ctrl.Expression = "[acc_type] = 1"
        ctrl.FieldName = "acc_type"
        ctrl.Format = GridConditionHighlightFormat.GreenFillWithDarkGreenText
        ctrl.ApplyToRow = True
        ctrl.Enabled = False
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlGridView1FormatConditions(target As GridViewFormatConditionCollection)
        Dim highlight As GridViewFormatConditionHighlight = __BuildControlAccTypeHighlight()
        target.Add(highlight)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlNewToolbarItem() As BootstrapGridViewToolbarItem
        Dim ctrl As New BootstrapGridViewToolbarItem()
        ctrl.Name = "New"
        ctrl.Command = BootstrapGridViewToolbarCommand.New
        ctrl.Text = "إضافة مركز تكلفة"
        ctrl.BeginGroup = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlPrintToolbarItem() As BootstrapGridViewToolbarItem
        Dim ctrl As New BootstrapGridViewToolbarItem()
        ctrl.Name = "Print"
        ctrl.Command = BootstrapGridViewToolbarCommand.Custom
        ctrl.Text = "طباعة دليل مراكز التكلفة"
        ctrl.CssClass = "px-1"
        ctrl.BeginGroup = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlEditToolbarItem() As BootstrapGridViewToolbarItem
        Dim ctrl As New BootstrapGridViewToolbarItem()
        ctrl.Command = BootstrapGridViewToolbarCommand.Edit
        ctrl.BeginGroup = True
        ctrl.Text = "تعديل"
        ctrl.Visible = False
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlDeleteToolbarItem() As BootstrapGridViewToolbarItem
        Dim ctrl As New BootstrapGridViewToolbarItem()
        ctrl.Command = BootstrapGridViewToolbarCommand.Delete
        ctrl.Name = "Delete"
        ctrl.Text = "حذف"
        ctrl.Visible = False
        ctrl.BeginGroup = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlToolbarItems(target As BootstrapGridViewToolbarItemCollection)
        Dim newItem As BootstrapGridViewToolbarItem = __BuildControlNewToolbarItem()
        target.Add(newItem)
        Dim printItem As BootstrapGridViewToolbarItem = __BuildControlPrintToolbarItem()
        target.Add(printItem)
        Dim editItem As BootstrapGridViewToolbarItem = __BuildControlEditToolbarItem()
        target.Add(editItem)
        Dim deleteItem As BootstrapGridViewToolbarItem = __BuildControlDeleteToolbarItem()
        target.Add(deleteItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlToolbar() As BootstrapGridViewToolbar
        Dim ctrl As New BootstrapGridViewToolbar()
        ctrl.Name = "toolbar"
        ctrl.Position = GridToolbarPosition.Top
        ctrl.ShowInsidePanel = True
        __BuildControlToolbarItems(ctrl.Items)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlGridView1Toolbars(target As BootstrapGridViewToolbarCollection)
        Dim toolbar As BootstrapGridViewToolbar = __BuildControlToolbar()
        target.Add(toolbar)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxGridView1() As BootstrapGridView
        Dim ctrl As New BootstrapGridView()
        ASPxGridView1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxGridView1"
        ctrl.AutoGenerateColumns = False
        ctrl.ClientInstanceName = "ASPxGridView1"
        ctrl.KeyFieldName = "acc_id;acc_type"
        ctrl.DataSourceID = "SqlDataSource1"
        ctrl.SettingsBehavior.ConfirmDelete = True
        __BuildControlGridView1ClientSideEvents(ctrl.ClientSideEvents)
        __BuildControlGridView1Columns(ctrl.Columns)
        __BuildControlGridView1FormatConditions(ctrl.FormatConditions)
        __BuildControlGridView1Toolbars(ctrl.Toolbars)
        RemoveHandler ctrl.RowInserting, AddressOf MyBase.ASPxGridView1_RowInserting
        AddHandler ctrl.RowInserting, AddressOf MyBase.ASPxGridView1_RowInserting
        RemoveHandler ctrl.DataBinding, AddressOf MyBase.ASPxGridView1_DataBinding
        AddHandler ctrl.DataBinding, AddressOf MyBase.ASPxGridView1_DataBinding
        RemoveHandler ctrl.DetailRowGetButtonVisibility, AddressOf MyBase.ASPxGridView1_DetailRowGetButtonVisibility
        AddHandler ctrl.DetailRowGetButtonVisibility, AddressOf MyBase.ASPxGridView1_DetailRowGetButtonVisibility
        RemoveHandler ctrl.RowUpdating, AddressOf MyBase.ASPxGridView1_RowUpdating
        AddHandler ctrl.RowUpdating, AddressOf MyBase.ASPxGridView1_RowUpdating
        RemoveHandler ctrl.CellEditorInitialize, AddressOf MyBase.ASPxGridView1_CellEditorInitialize
        AddHandler ctrl.CellEditorInitialize, AddressOf MyBase.ASPxGridView1_CellEditorInitialize
        RemoveHandler ctrl.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        AddHandler ctrl.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        RemoveHandler ctrl.ToolbarItemClick, AddressOf MyBase.ASPxGridView1_ToolbarItemClick
        AddHandler ctrl.ToolbarItemClick, AddressOf MyBase.ASPxGridView1_ToolbarItemClick
        RemoveHandler ctrl.InitNewRow, AddressOf MyBase.ASPxGridView1_InitNewRow
        AddHandler ctrl.InitNewRow, AddressOf MyBase.ASPxGridView1_InitNewRow
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlComboBox2ClientSideEvents(target As ComboBoxClientSideEvents)
        target.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
            vbTab & "                  //  alert(s.GetValue());" & vbCrLf &
            "                        ASPxGridView1.PerformCallback(s.GetValue());" & vbCrLf &
            "                        //search in tree view " & vbCrLf &
            "                        stop = false;" & vbCrLf &
            "                        searchedString = s.GetValue();        " & vbCrLf &
            "                        Traverce(treeView);" & vbCrLf &
            "}"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlAccIdField() As BootstrapListBoxField
        Dim ctrl As New BootstrapListBoxField()
        ctrl.FieldName = "acc_id"
        ctrl.SettingsMultiColumn.Caption = "رقم مركز التكلفة"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlAccNameField() As BootstrapListBoxField
        Dim ctrl As New BootstrapListBoxField()
        ctrl.FieldName = "acc_name"
        ctrl.SettingsMultiColumn.Caption = "الإسم"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlAccParentField() As BootstrapListBoxField
        Dim ctrl As New BootstrapListBoxField()
        ctrl.FieldName = "acc_parent"
        ctrl.SettingsMultiColumn.Caption = "مركز التكلفة الرئيسي"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlComboBox2Fields(target As BootstrapListBoxFieldCollection)
        Dim accIdField As BootstrapListBoxField = __BuildControlAccIdField()
        target.Add(accIdField)
        Dim accNameField As BootstrapListBoxField = __BuildControlAccNameField()
        target.Add(accNameField)
        Dim accParentField As BootstrapListBoxField = __BuildControlAccParentField()
        target.Add(accParentField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlComboBox2ClearButton(target As BootstrapClearButton)
        target.DisplayMode = ClearButtonDisplayMode.OnHover
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxComboBox2() As BootstrapComboBox
        Dim ctrl As New BootstrapComboBox()
        ASPxComboBox2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxComboBox2"
        ctrl.EnableCallbackMode = True
        ctrl.CallbackPageSize = 10
        ctrl.ValueField = "acc_name"
        ctrl.ClientInstanceName = "ASPxComboBox2"
        ctrl.TextFormatString = "{0} {1} {2}"
        ctrl.EnableMultiColumn = True
        ctrl.DropDownStyle = DropDownStyle.DropDown
        ctrl.NullText = "بحث...اسم مركز التكلفة"
        __BuildControlComboBox2ClientSideEvents(ctrl.ClientSideEvents)
        __BuildControlComboBox2Fields(ctrl.Fields)
        __BuildControlComboBox2ClearButton(ctrl.ClearButton)
        RemoveHandler ctrl.ItemsRequestedByFilterCondition, AddressOf MyBase.ASPxComboBox_OnItemsRequestedByFilterCondition_SQL
        AddHandler ctrl.ItemsRequestedByFilterCondition, AddressOf MyBase.ASPxComboBox_OnItemsRequestedByFilterCondition_SQL
        RemoveHandler ctrl.ItemRequestedByValue, AddressOf MyBase.ASPxComboBox_OnItemRequestedByValue_SQL
        AddHandler ctrl.ItemRequestedByValue, AddressOf MyBase.ASPxComboBox_OnItemRequestedByValue_SQL
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTreeViewClientSideEvents(target As TreeViewClientSideEvents)
        target.NodeClick = "function(s, e) {" & vbCrLf &
            "    e.node.SetExpanded(!e.node.GetExpanded());" & vbCrLf &
            " ASPxGridView1.PerformCallback(e.node.GetText());" & vbCrLf &
            "    }"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControltreeView() As ASPxTreeView
        Dim ctrl As New ASPxTreeView()
        treeView = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "treeView"
        ctrl.EnableCallBacks = True
        ctrl.ClientInstanceName = "treeView"
        ctrl.RightToLeft = Global.DevExpress.Utils.DefaultBoolean.True
        ctrl.AllowSelectNode = True
        ctrl.Theme = "Default"
        __BuildControlTreeViewClientSideEvents(ctrl.ClientSideEvents)
        RemoveHandler ctrl.VirtualModeCreateChildren, AddressOf MyBase.treeView_VirtualModeCreateChildren
        AddHandler ctrl.VirtualModeCreateChildren, AddressOf MyBase.treeView_VirtualModeCreateChildren
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlCallbackPanelContent() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                        <div>" & vbCrLf & "                            " & vbCrLf & "            "))
        Dim comboBox2 As BootstrapComboBox = __BuildControlASPxComboBox2()
        parser.AddParsedSubObject(comboBox2)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        " & vbCrLf & "                "))
        Dim tree As ASPxTreeView = __BuildControltreeView()
        parser.AddParsedSubObject(tree)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                          "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlCallbackPanelContentCollection(target As ContentControlCollection)
        Dim content As ContentControl = __BuildControlCallbackPanelContent()
        target.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxCallbackPanel1() As BootstrapCallbackPanel
        Dim ctrl As New BootstrapCallbackPanel()
        ASPxCallbackPanel1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxCallbackPanel1"
        ctrl.ClientInstanceName = "CallbackPanel"
        __BuildControlCallbackPanelContentCollection(ctrl.ContentCollection)
        RemoveHandler ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
        AddHandler ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlCompIdSessionParameter() As Global.System.Web.UI.WebControls.SessionParameter
        Dim ctrl As New Global.System.Web.UI.WebControls.SessionParameter()
        ctrl.DefaultValue = "0"
        ctrl.Name = "comp_id"
        ctrl.SessionField = "comp_id"
        ctrl.DbType = DbType.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlUserIdSessionParameter() As Global.System.Web.UI.WebControls.SessionParameter
        Dim ctrl As New Global.System.Web.UI.WebControls.SessionParameter()
        ctrl.DefaultValue = "-1"
        ctrl.Name = "user_id"
        ctrl.SessionField = "user_id"
        ctrl.DbType = DbType.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlCompsSelectParameters(target As Global.System.Web.UI.WebControls.ParameterCollection)
        Dim compIdParameter As Global.System.Web.UI.WebControls.SessionParameter = __BuildControlCompIdSessionParameter()
        target.Add(compIdParameter)
        Dim userIdParameter As Global.System.Web.UI.WebControls.SessionParameter = __BuildControlUserIdSessionParameter()
        target.Add(userIdParameter)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_comps() As Global.System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As New Global.System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource_comps = ctrl
        ctrl.ID = "SqlDataSource_comps"
        ctrl.SelectCommand = "select id,name from companies " & vbCrLf &
            "where id=@comp_id or 0=@user_id" & vbCrLf &
            "order by id"
        __BuildControlCompsSelectParameters(ctrl.SelectParameters)
        ctrl.ProviderName = Convert.ToString(Global.System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlCompIdParameter1() As Global.System.Web.UI.WebControls.ControlParameter
        Dim ctrl As New Global.System.Web.UI.WebControls.ControlParameter()
        ctrl.ControlID = "ASPxComboBox1"
        ctrl.Name = "comp_id"
        ctrl.PropertyName = "Value"
        ctrl.Type = TypeCode.Int32
        ctrl.DefaultValue = "0"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlAccPIdParameter() As Global.System.Web.UI.WebControls.Parameter
        Dim ctrl As New Global.System.Web.UI.WebControls.Parameter()
        ctrl.Name = "acc_p_id"
        ctrl.DefaultValue = "0"
        ctrl.DbType = DbType.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlParentIdParameter() As Global.System.Web.UI.WebControls.Parameter
        Dim ctrl As New Global.System.Web.UI.WebControls.Parameter()
        ctrl.Name = "parent_id"
        ctrl.DefaultValue = "0"
        ctrl.DbType = DbType.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlCompIdParameter2() As Global.System.Web.UI.WebControls.ControlParameter
        Dim ctrl As New Global.System.Web.UI.WebControls.ControlParameter()
        ctrl.ControlID = "ASPxComboBox1"
        ctrl.Name = "comp_id"
        ctrl.PropertyName = "Value"
        ctrl.Type = TypeCode.Int32
        ctrl.DefaultValue = "0"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlSqlDataSource1SelectParameters(target As Global.System.Web.UI.WebControls.ParameterCollection)
        Dim compIdParameter1 As Global.System.Web.UI.WebControls.ControlParameter = __BuildControlCompIdParameter1()
        target.Add(compIdParameter1)
        Dim accPIdParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControlAccPIdParameter()
        target.Add(accPIdParameter)
        Dim parentIdParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControlParentIdParameter()
        target.Add(parentIdParameter)
        Dim compIdParameter2 As Global.System.Web.UI.WebControls.ControlParameter = __BuildControlCompIdParameter2()
        target.Add(compIdParameter2)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource1() As Global.System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As New Global.System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource1 = ctrl
        ctrl.ID = "SqlDataSource1"
        ctrl.SelectCommand = "select a.id_no as acc_id, acc_p_id::text order_id ,a.id order_id2,name acc_name,acc_p_id::text parent_id," & vbCrLf &
            "(select b.name from cc_account_tree b where b.id = a.acc_p_id and b.comp_id=a.comp_id ) acc_parent, 1 acc_type,gsm phone, a.email,a.address address" & vbCrLf &
            "                ,'' vat_no" & vbCrLf &
            "from cc_customers a" & vbCrLf &
            "where a.comp_id=@comp_id" & vbCrLf &
            "and a.acc_p_id=@acc_p_id" & vbCrLf &
            "union" & vbCrLf &
            "select a.id,  a.id::text order_id" & vbCrLf &
            ",id as acc_id, name as acc_name, parent_id::text," & vbCrLf &
            "(select b.name from cc_account_tree b where b.id = a.parent_id and b.comp_id=a.comp_id) acc_parent,0 acc_type" & vbCrLf &
            "                ,'' phone,'' email,'' address,'' vat_no" & vbCrLf &
            "  from cc_account_tree a where a.parent_id=@parent_id and a.comp_id=@comp_id" & vbCrLf &
            "               " & vbCrLf &
            "                order by  order_id,order_id2 desc"
        __BuildControlSqlDataSource1SelectParameters(ctrl.SelectParameters)
        ctrl.ProviderName = Convert.ToString(Global.System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlCompIdParameter3() As Global.System.Web.UI.WebControls.ControlParameter
        Dim ctrl As New Global.System.Web.UI.WebControls.ControlParameter()
        ctrl.ControlID = "ASPxComboBox1"
        ctrl.Name = "comp_id"
        ctrl.PropertyName = "Value"
        ctrl.Type = TypeCode.Int32
        ctrl.DefaultValue = "0"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlAccountParentSelectParameters(target As Global.System.Web.UI.WebControls.ParameterCollection)
        Dim compIdParameter As Global.System.Web.UI.WebControls.ControlParameter = __BuildControlCompIdParameter3()
        target.Add(compIdParameter)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_account_parent() As Global.System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As New Global.System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource_account_parent = ctrl
        ctrl.ID = "SqlDataSource_account_parent"
        ctrl.SelectCommand = "select id,name from cc_account_tree where comp_id=@comp_id order by id::text"
        __BuildControlAccountParentSelectParameters(ctrl.SelectParameters)
        ctrl.ProviderName = Convert.ToString(Global.System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(target As usercontrols_account_tree2_cc_ascx)
        Dim parser As Global.System.Web.UI.IParserAccessor = target
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(59799, 3166, True))
        Dim comboBox1 As BootstrapComboBox = __BuildControlASPxComboBox1()
        parser.AddParsedSubObject(comboBox1)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "             </div>" & vbCrLf & "            "))
        Dim gridView1 As BootstrapGridView = __BuildControlASPxGridView1()
        parser.AddParsedSubObject(gridView1)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        </div>" & vbCrLf & vbCrLf & "         <div class=""col-auto border"">" & vbCrLf & "                   "))
        Dim callbackPanel1 As BootstrapCallbackPanel = __BuildControlASPxCallbackPanel1()
        parser.AddParsedSubObject(callbackPanel1)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "            " & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf & "  " & vbCrLf & "    "))
        Dim compsSource As Global.System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource_comps()
        parser.AddParsedSubObject(compsSource)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbTab))
        Dim accountsSource As Global.System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource1()
        parser.AddParsedSubObject(accountsSource)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbTab))
        Dim accountParentSource As Global.System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource_account_parent()
        parser.AddParsedSubObject(accountParentSource)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "</div>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
