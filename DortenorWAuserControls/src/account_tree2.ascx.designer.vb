Option Strict On
Option Explicit On


Imports DortenorWA.userControls
Namespace Global.ASP
Public Class usercontrols_account_tree2_ascx
    Inherits Global.userControls_account_tree2

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/account_tree2.ascx"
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
    Protected ReadOnly Property Profile As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile,Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property ApplicationInstance As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance,Global.ASP.global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As DevExpress.Web.ComboBoxClientSideEvents)
        __ctrl.SelectedIndexChanged = "function(s, e) { " & vbCrLf &
            "                              //  alert(s.GetValue());" & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "if (typeof(ASPxGridView1) != 'undefined')" & vbCrLf &
            "             " & vbCrLf &
            "                                ASPxGridView1.PerformCallback();" & vbCrLf &
            "                                CallbackPanel.PerformCallback(-1);" & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxComboBox1() As DevExpress.Web.Bootstrap.BootstrapComboBox
        Dim comboBox As New DevExpress.Web.Bootstrap.BootstrapComboBox()
        ASPxComboBox1 = comboBox
        comboBox.ApplyStyleSheetSkin(Me.Page)
        comboBox.ApplyStyleSheetThemeInternal()
        comboBox.ID = "ASPxComboBox1"
        comboBox.ClientInstanceName = "ASPxComboBox1"
        comboBox.EnableCallbackMode = True
        comboBox.DataSourceID = "SqlDataSource_comps"
        comboBox.TextField = "name"
        comboBox.ValueField = "id"
        __BuildControl__control2(comboBox.ClientSideEvents)
        Return comboBox
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
        __ctrl.EndCallback = "function(s, e) {" & vbCrLf &
            "                        var parent_id=s.cpParentValue;" & vbCrLf &
            "                        //alert(parent_id);" & vbCrLf &
            "                            if (s.cp_redirect) {  " & vbCrLf &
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
            "                        else" & vbCrLf &
            "                        {" & vbCrLf &
            "                        s.cpParentValue=null;" & vbCrLf &
            "                        edited=false;" & vbCrLf &
            "                        }" & vbCrLf &
            "                      " & vbCrLf &
            "                       " & vbTab & vbCrLf &
            "    }"
        __ctrl.RowClick = "function(s, e) {" & vbCrLf &
            "    ASPxGridView1.GetRowValues(e.visibleIndex, 'parent_id;acc_name', OnRowClick);  " & vbTab & vbCrLf &
            "    }"
        __ctrl.ToolbarItemClick = "OnToolbarItemClick"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn()
        column.ShowNewButtonInHeader = True
        column.VisibleIndex = 0
        column.ShowDeleteButton = False
        column.Visible = False
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridColumnEditFormSettings)
        __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.FieldName = "id"
        column.ReadOnly = True
        column.VisibleIndex = 1
        column.Visible = False
        __BuildControl__control7(column.SettingsEditForm)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        __BuildControl__control11(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapTextBoxProperties)
        __BuildControl__control10(__ctrl.ValidationSettings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.FieldName = "acc_name"
        column.VisibleIndex = 2
        column.Caption = "إسم الحساب"
        __BuildControl__control9(column.PropertiesTextEdit)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.FieldName = "parent_id"
        column.VisibleIndex = 6
        column.Visible = False
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.Caption = "التلفون"
        column.FieldName = "phone"
        column.VisibleIndex = 5
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control14() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.Caption = "الإيميل"
        column.FieldName = "email"
        column.VisibleIndex = 7
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.Caption = "العنوان"
        column.FieldName = "address"
        column.VisibleIndex = 8
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.Caption = "الرقم الضريبي"
        column.FieldName = "vat_no"
        column.VisibleIndex = 9
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control20(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control19(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        __BuildControl__control20(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapComboBoxProperties)
        __ctrl.DataSourceID = "SqlDataSource_account_parent"
        __ctrl.TextField = "name"
        __ctrl.ValueField = "id"
        __BuildControl__control19(__ctrl.ValidationSettings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn()
        column.Caption = "الحساب الرئيسي"
        column.FieldName = "parent_id"
        column.VisibleIndex = 3
        __BuildControl__control18(column.PropertiesComboBox)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As DevExpress.Web.Bootstrap.BootstrapListEditItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapListEditItem()
        item.Text = "رئيسي"
        item.ValueString = "0"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As DevExpress.Web.Bootstrap.BootstrapListEditItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapListEditItem()
        item.Text = "فرعي"
        item.ValueString = "1"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control23(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapListEditItemCollection)
        Dim mainItem As DevExpress.Web.Bootstrap.BootstrapListEditItem = __BuildControl__control24()
        __ctrl.Add(mainItem)
        Dim subItem As DevExpress.Web.Bootstrap.BootstrapListEditItem = __BuildControl__control25()
        __ctrl.Add(subItem)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control27(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control26(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        __BuildControl__control27(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control22(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapComboBoxProperties)
        __ctrl.ValueType = GetType(Integer)
        __BuildControl__control23(__ctrl.Items)
        __BuildControl__control26(__ctrl.ValidationSettings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn()
        column.Caption = "نوع الحساب"
        column.FieldName = "acc_type"
        column.VisibleIndex = 4
        __BuildControl__control22(column.PropertiesComboBox)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn()
        column.ShowEditButton = True
        column.VisibleIndex = 9
        column.Name = "edit"
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
        Dim newColumn As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn = __BuildControl__control5()
        __ctrl.Add(newColumn)
        Dim idColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control6()
        __ctrl.Add(idColumn)
        Dim nameColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control8()
        __ctrl.Add(nameColumn)
        Dim parentIdColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control12()
        __ctrl.Add(parentIdColumn)
        Dim phoneColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control13()
        __ctrl.Add(phoneColumn)
        Dim emailColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control14()
        __ctrl.Add(emailColumn)
        Dim addressColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control15()
        __ctrl.Add(addressColumn)
        Dim vatColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control16()
        __ctrl.Add(vatColumn)
        Dim parentColumn As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn = __BuildControl__control17()
        __ctrl.Add(parentColumn)
        Dim typeColumn As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn = __BuildControl__control21()
        __ctrl.Add(typeColumn)
        Dim editColumn As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn = __BuildControl__control28()
        __ctrl.Add(editColumn)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As DevExpress.Web.GridViewFormatConditionHighlight
        Dim condition As New DevExpress.Web.GridViewFormatConditionHighlight()
        condition.Expression = "[acc_type] = 1"
        condition.FieldName = "acc_type"
        condition.Format = DevExpress.Web.GridConditionHighlightFormat.GreenFillWithDarkGreenText
        condition.ApplyToRow = True
        condition.Enabled = False
        Return condition
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control29(ByVal __ctrl As DevExpress.Web.GridViewFormatConditionCollection)
        Dim condition As DevExpress.Web.GridViewFormatConditionHighlight = __BuildControl__control30()
        __ctrl.Add(condition)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Name = "New"
        item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.[New]
        item.Text = "إضافة حساب"
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Name = "Print"
        item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
        item.Text = "طباعة دليل الحسابات"
        item.CssClass = "px-1"
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Edit
        item.BeginGroup = True
        item.Text = "تعديل"
        item.Visible = False
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Delete
        item.Name = "Delete"
        item.Text = "حذف"
        item.Visible = False
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control33(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItemCollection)
        Dim newItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control34()
        __ctrl.Add(newItem)
        Dim printItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control35()
        __ctrl.Add(printItem)
        Dim editItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control36()
        __ctrl.Add(editItem)
        Dim deleteItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control37()
        __ctrl.Add(deleteItem)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbar
        Dim toolbar As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbar()
        toolbar.Name = "toolbar"
        toolbar.Position = DevExpress.Web.GridToolbarPosition.Top
        toolbar.ShowInsidePanel = True
        __BuildControl__control33(toolbar.Items)
        Return toolbar
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control31(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCollection)
        Dim toolbar As DevExpress.Web.Bootstrap.BootstrapGridViewToolbar = __BuildControl__control32()
        __ctrl.Add(toolbar)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxGridView1() As DevExpress.Web.Bootstrap.BootstrapGridView
        Dim gridView As New DevExpress.Web.Bootstrap.BootstrapGridView()
        ASPxGridView1 = gridView
        gridView.ApplyStyleSheetSkin(Me.Page)
        gridView.ApplyStyleSheetThemeInternal()
        gridView.ID = "ASPxGridView1"
        gridView.AutoGenerateColumns = False
        gridView.ClientInstanceName = "ASPxGridView1"
        gridView.KeyFieldName = "acc_id;acc_type"
        gridView.DataSourceID = "SqlDataSource1"
        gridView.SettingsBehavior.ConfirmDelete = True
        __BuildControl__control3(gridView.ClientSideEvents)
        __BuildControl__control4(gridView.Columns)
        __BuildControl__control29(gridView.FormatConditions)
        __BuildControl__control31(gridView.Toolbars)
        RemoveHandler gridView.RowInserting, AddressOf MyBase.ASPxGridView1_RowInserting
        AddHandler gridView.RowInserting, AddressOf MyBase.ASPxGridView1_RowInserting
        RemoveHandler gridView.DataBinding, AddressOf MyBase.ASPxGridView1_DataBinding
        AddHandler gridView.DataBinding, AddressOf MyBase.ASPxGridView1_DataBinding
        RemoveHandler gridView.DetailRowGetButtonVisibility, AddressOf MyBase.ASPxGridView1_DetailRowGetButtonVisibility
        AddHandler gridView.DetailRowGetButtonVisibility, AddressOf MyBase.ASPxGridView1_DetailRowGetButtonVisibility
        RemoveHandler gridView.RowUpdating, AddressOf MyBase.ASPxGridView1_RowUpdating
        AddHandler gridView.RowUpdating, AddressOf MyBase.ASPxGridView1_RowUpdating
        RemoveHandler gridView.CellEditorInitialize, AddressOf MyBase.ASPxGridView1_CellEditorInitialize
        AddHandler gridView.CellEditorInitialize, AddressOf MyBase.ASPxGridView1_CellEditorInitialize
        RemoveHandler gridView.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        AddHandler gridView.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        RemoveHandler gridView.CommandButtonInitialize, AddressOf MyBase.ASPxGridView1_CommandButtonInitialize
        AddHandler gridView.CommandButtonInitialize, AddressOf MyBase.ASPxGridView1_CommandButtonInitialize
        RemoveHandler gridView.ToolbarItemClick, AddressOf MyBase.ASPxGridView1_ToolbarItemClick
        AddHandler gridView.ToolbarItemClick, AddressOf MyBase.ASPxGridView1_ToolbarItemClick
        RemoveHandler gridView.InitNewRow, AddressOf MyBase.ASPxGridView1_InitNewRow
        AddHandler gridView.InitNewRow, AddressOf MyBase.ASPxGridView1_InitNewRow
        Return gridView
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control40(ByVal __ctrl As DevExpress.Web.ComboBoxClientSideEvents)
        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
            vbTab & "                  //  alert(s.GetValue());" & vbCrLf &
            "                        ASPxGridView1.PerformCallback(s.GetValue());" & vbCrLf &
            "                        //search in tree view " & vbCrLf &
            "                        stop = false;" & vbCrLf &
            "                        searchedString = s.GetValue();        " & vbCrLf &
            "                        Traverce(treeView);" & vbCrLf &
            "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control42() As DevExpress.Web.Bootstrap.BootstrapListBoxField
        Dim field As New DevExpress.Web.Bootstrap.BootstrapListBoxField()
        field.FieldName = "acc_id"
        field.SettingsMultiColumn.Caption = "رقم الحساب"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As DevExpress.Web.Bootstrap.BootstrapListBoxField
        Dim field As New DevExpress.Web.Bootstrap.BootstrapListBoxField()
        field.FieldName = "acc_name"
        field.SettingsMultiColumn.Caption = "إسم الحساب"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As DevExpress.Web.Bootstrap.BootstrapListBoxField
        Dim field As New DevExpress.Web.Bootstrap.BootstrapListBoxField()
        field.FieldName = "acc_parent"
        field.SettingsMultiColumn.Caption = "الحساب الرئيسي"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control41(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapListBoxFieldCollection)
        Dim idField As DevExpress.Web.Bootstrap.BootstrapListBoxField = __BuildControl__control42()
        __ctrl.Add(idField)
        Dim nameField As DevExpress.Web.Bootstrap.BootstrapListBoxField = __BuildControl__control43()
        __ctrl.Add(nameField)
        Dim parentField As DevExpress.Web.Bootstrap.BootstrapListBoxField = __BuildControl__control44()
        __ctrl.Add(parentField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control45(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapClearButton)
        __ctrl.DisplayMode = DevExpress.Web.ClearButtonDisplayMode.Always
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxComboBox2() As DevExpress.Web.Bootstrap.BootstrapComboBox
        Dim comboBox As New DevExpress.Web.Bootstrap.BootstrapComboBox()
        ASPxComboBox2 = comboBox
        comboBox.ApplyStyleSheetSkin(Me.Page)
        comboBox.ApplyStyleSheetThemeInternal()
        comboBox.ID = "ASPxComboBox2"
        comboBox.EnableCallbackMode = True
        comboBox.CallbackPageSize = 10
        comboBox.ValueField = "acc_name"
        comboBox.EnableMultiColumn = True
        comboBox.ClientInstanceName = "ASPxComboBox2"
        comboBox.TextFormatString = "{0} {1} {2}"
        comboBox.DropDownStyle = DevExpress.Web.DropDownStyle.DropDownList
        comboBox.NullText = "بحث...اسم الحساب"
        __BuildControl__control40(comboBox.ClientSideEvents)
        __BuildControl__control41(comboBox.Fields)
        __BuildControl__control45(comboBox.ClearButton)
        RemoveHandler comboBox.ItemsRequestedByFilterCondition, AddressOf MyBase.ASPxComboBox_OnItemsRequestedByFilterCondition_SQL
        AddHandler comboBox.ItemsRequestedByFilterCondition, AddressOf MyBase.ASPxComboBox_OnItemsRequestedByFilterCondition_SQL
        RemoveHandler comboBox.ItemRequestedByValue, AddressOf MyBase.ASPxComboBox_OnItemRequestedByValue_SQL
        AddHandler comboBox.ItemRequestedByValue, AddressOf MyBase.ASPxComboBox_OnItemRequestedByValue_SQL
        Return comboBox
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control46(ByVal __ctrl As DevExpress.Web.TreeViewClientSideEvents)
        __ctrl.NodeClick = "function(s, e) {" & vbCrLf &
            "    e.node.SetExpanded(!e.node.GetExpanded());" & vbCrLf &
            " ASPxGridView1.PerformCallback(e.node.GetText());" & vbCrLf &
            "    }"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltreeView() As DevExpress.Web.ASPxTreeView
        Dim tree As New DevExpress.Web.ASPxTreeView()
        treeView = tree
        tree.ApplyStyleSheetSkin(Me.Page)
        tree.ApplyStyleSheetThemeInternal()
        tree.ID = "treeView"
        tree.EnableCallBacks = True
        tree.ClientInstanceName = "treeView"
        tree.RightToLeft = DevExpress.Utils.DefaultBoolean.True
        tree.AllowSelectNode = True
        tree.Theme = "Default"
        __BuildControl__control46(tree.ClientSideEvents)
        RemoveHandler tree.VirtualModeCreateChildren, AddressOf MyBase.treeView_VirtualModeCreateChildren
        AddHandler tree.VirtualModeCreateChildren, AddressOf MyBase.treeView_VirtualModeCreateChildren
        Return tree
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As DevExpress.Web.ContentControl
        Dim content As New DevExpress.Web.ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = content
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                        <div>" & vbCrLf & "                            " & vbCrLf & "            "))
        Dim searchComboBox As DevExpress.Web.Bootstrap.BootstrapComboBox = __BuildControlASPxComboBox2()
        parser.AddParsedSubObject(searchComboBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        " & vbCrLf & "                "))
        Dim tree As DevExpress.Web.ASPxTreeView = __BuildControltreeView()
        parser.AddParsedSubObject(tree)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                          "))
        Return content
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control38(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = __BuildControl__control39()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxCallbackPanel1() As DevExpress.Web.Bootstrap.BootstrapCallbackPanel
        Dim panel As New DevExpress.Web.Bootstrap.BootstrapCallbackPanel()
        ASPxCallbackPanel1 = panel
        panel.ApplyStyleSheetSkin(Me.Page)
        panel.ApplyStyleSheetThemeInternal()
        panel.ID = "ASPxCallbackPanel1"
        panel.ClientInstanceName = "CallbackPanel"
        __BuildControl__control38(panel.ContentCollection)
        RemoveHandler panel.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
        AddHandler panel.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
        Return panel
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control48() As System.Web.UI.WebControls.SessionParameter
        Dim parameter As New System.Web.UI.WebControls.SessionParameter()
        parameter.DefaultValue = "0"
        parameter.Name = "comp_id"
        parameter.SessionField = "comp_id"
        parameter.DbType = System.Data.DbType.Int32
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As System.Web.UI.WebControls.SessionParameter
        Dim parameter As New System.Web.UI.WebControls.SessionParameter()
        parameter.DefaultValue = "-1"
        parameter.Name = "user_id"
        parameter.SessionField = "user_id"
        parameter.DbType = System.Data.DbType.Int32
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control47(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim compParameter As System.Web.UI.WebControls.SessionParameter = __BuildControl__control48()
        __ctrl.Add(compParameter)
        Dim userParameter As System.Web.UI.WebControls.SessionParameter = __BuildControl__control49()
        __ctrl.Add(userParameter)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_comps() As System.Web.UI.WebControls.SqlDataSource
        Dim dataSource As New System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource_comps = dataSource
        dataSource.ID = "SqlDataSource_comps"
        dataSource.SelectCommand = "select id,name from companies " & vbCrLf & "where id=@comp_id or 0=@user_id" & vbCrLf & "order by id"
        __BuildControl__control47(dataSource.SelectParameters)
        dataSource.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control51() As System.Web.UI.WebControls.ControlParameter
        Dim parameter As New System.Web.UI.WebControls.ControlParameter()
        parameter.ControlID = "ASPxComboBox1"
        parameter.Name = "comp_id"
        parameter.PropertyName = "Value"
        parameter.Type = System.TypeCode.Int32
        parameter.DefaultValue = "0"
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control52() As System.Web.UI.WebControls.Parameter
        Dim parameter As New System.Web.UI.WebControls.Parameter()
        parameter.Name = "acc_p_id"
        parameter.DefaultValue = "0"
        parameter.DbType = System.Data.DbType.Int32
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control53() As System.Web.UI.WebControls.Parameter
        Dim parameter As New System.Web.UI.WebControls.Parameter()
        parameter.Name = "parent_id"
        parameter.DefaultValue = "0"
        parameter.DbType = System.Data.DbType.Int32
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control50(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim compParameter As System.Web.UI.WebControls.ControlParameter = __BuildControl__control51()
        __ctrl.Add(compParameter)
        Dim accountParameter As System.Web.UI.WebControls.Parameter = __BuildControl__control52()
        __ctrl.Add(accountParameter)
        Dim parentParameter As System.Web.UI.WebControls.Parameter = __BuildControl__control53()
        __ctrl.Add(parentParameter)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
        Dim dataSource As New System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource1 = dataSource
        dataSource.ID = "SqlDataSource1"
        dataSource.SelectCommand = "select a.id_no as acc_id, acc_p_id::text order_id ,a.id order_id2,name acc_name,acc_p_id::text parent_id," & vbCrLf &
            "(select b.name from account_tree b where b.id = a.acc_p_id ) acc_parent, 1 acc_type,gsm phone, a.email,a.address address" & vbCrLf &
            "                ,a.vat_no vat_no" & vbCrLf &
            "from customers a" & vbCrLf &
            "where a.comp_id=@comp_id" & vbCrLf &
            "and a.acc_p_id=@acc_p_id" & vbCrLf &
            "union" & vbCrLf &
            "select a.id,  a.id::text order_id" & vbCrLf &
            ",id as acc_id, name as acc_name, parent_id::text," & vbCrLf &
            "(select b.name from account_tree b where b.id = a.parent_id ) acc_parent,0 acc_type" & vbCrLf &
            "                ,'' phone,'' email,'' address,'' vat_no" & vbCrLf &
            "  from account_tree a where a.parent_id=@parent_id" & vbCrLf &
            "               " & vbCrLf &
            "                order by  order_id,order_id2 desc"
        __BuildControl__control50(dataSource.SelectParameters)
        dataSource.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_account_parent() As System.Web.UI.WebControls.SqlDataSource
        Dim dataSource As New System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource_account_parent = dataSource
        dataSource.ID = "SqlDataSource_account_parent"
        dataSource.SelectCommand = "select id,name from account_tree order by id::text"
        dataSource.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_account_tree2_ascx)
        __ctrl.EnableTheming = True
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(51086, 4181, True))
        Dim companyComboBox As DevExpress.Web.Bootstrap.BootstrapComboBox = __BuildControlASPxComboBox1()
        parser.AddParsedSubObject(companyComboBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "             </div>" & vbCrLf & "            "))
        Dim gridView As DevExpress.Web.Bootstrap.BootstrapGridView = __BuildControlASPxGridView1()
        parser.AddParsedSubObject(gridView)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        </div>" & vbCrLf & vbCrLf & "         <div class=""col-auto border"">" & vbCrLf & "                   "))
        Dim panel As DevExpress.Web.Bootstrap.BootstrapCallbackPanel = __BuildControlASPxCallbackPanel1()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            " & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf & "  " & vbCrLf & "       " & vbCrLf & "    "))
        Dim companiesSource As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource_comps()
        parser.AddParsedSubObject(companiesSource)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & "            "))
        Dim accountsSource As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource1()
        parser.AddParsedSubObject(accountsSource)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            "))
        Dim parentSource As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource_account_parent()
        parser.AddParsedSubObject(parentSource)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</div>"))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
