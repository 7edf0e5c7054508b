Option Strict On
Option Explicit On

Imports DortenorWA.userControls
Namespace Global.ASP
Public Class usercontrols_account_tree_ascx
    Inherits Global.userControls_account_tree

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/account_tree.ascx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            __initialized = True
        End If
    End Sub

    '''<summary>
    '''Profile property.
    '''</summary>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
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

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As DevExpress.Web.ComboBoxClientSideEvents)
        __ctrl.SelectedIndexChanged = "function(s, e) { " & vbCrLf &
            "                              //  alert(s.GetValue());" & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "if (typeof(ASPxGridView1) != 'undefined')" & vbCrLf &
            "             " & vbCrLf &
            "                                ASPxGridView1.PerformCallback(-1);" & vbCrLf &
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
        comboBox.DataSourceID = "SqlDataSource_comps"
        comboBox.TextField = "name"
        comboBox.ValueField = "id"
        __BuildControl__control2(comboBox.ClientSideEvents)
        Return comboBox
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As System.Web.UI.WebControls.SessionParameter
        Dim param As New System.Web.UI.WebControls.SessionParameter()
        param.DefaultValue = "0"
        param.Name = "comp_id"
        param.SessionField = "comp_id"
        param.DbType = System.Data.DbType.Int32
        Return param
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As System.Web.UI.WebControls.SessionParameter
        Dim param As New System.Web.UI.WebControls.SessionParameter()
        param.DefaultValue = "-1"
        param.Name = "user_id"
        param.SessionField = "user_id"
        param.DbType = System.Data.DbType.Int32
        Return param
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim compParam As System.Web.UI.WebControls.SessionParameter = __BuildControl__control4()
        __ctrl.Add(compParam)
        Dim userParam As System.Web.UI.WebControls.SessionParameter = __BuildControl__control5()
        __ctrl.Add(userParam)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_comps() As System.Web.UI.WebControls.SqlDataSource
        Dim dataSource As New System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource_comps = dataSource
        dataSource.ID = "SqlDataSource_comps"
        dataSource.SelectCommand = "select id,name from companies " & vbCrLf &
            "where id=@comp_id or 0=@user_id" & vbCrLf &
            "order by id"
        __BuildControl__control3(dataSource.SelectParameters)
        dataSource.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewDataSecuritySettings)
        __ctrl.AllowInsert = True
        __ctrl.AllowDelete = True
        __ctrl.AllowEdit = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
        __ctrl.ToolbarItemClick = "OnToolbarItemClick"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn()
        column.VisibleIndex = 0
        column.Visible = False
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridColumnEditFormSettings)
        __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.FieldName = "acc_id"
        column.ReadOnly = True
        column.VisibleIndex = 1
        column.Caption = "id"
        column.Visible = False
        __BuildControl__control11(column.SettingsEditForm)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control15(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        __BuildControl__control15(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control13(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapTextBoxProperties)
        __BuildControl__control14(__ctrl.ValidationSettings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.FieldName = "acc_name"
        column.VisibleIndex = 3
        column.Caption = "إسم الحساب"
        __BuildControl__control13(column.PropertiesTextEdit)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.FieldName = "parent_id"
        column.VisibleIndex = 7
        column.Visible = False
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.Caption = "التلفون"
        column.FieldName = "phone"
        column.VisibleIndex = 6
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.Caption = "الإيميل"
        column.FieldName = "email"
        column.VisibleIndex = 8
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.Caption = "العنوان"
        column.FieldName = "address"
        column.VisibleIndex = 9
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.Caption = "الرقم الضريبي"
        column.FieldName = "vat_no"
        column.VisibleIndex = 9
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control23(ByVal __ctrl As DevExpress.Web.ComboBoxClientSideEvents)
        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf & "onChangeParentType();" & vbTab & vbCrLf & "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control25(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control24(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        __BuildControl__control25(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control22(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapComboBoxProperties)
        __ctrl.DataSourceID = "SqlDataSource_account_parent"
        __ctrl.TextField = "name"
        __ctrl.ValueField = "id"
        __ctrl.ClientInstanceName = "parent_id"
        __BuildControl__control23(__ctrl.ClientSideEvents)
        __BuildControl__control24(__ctrl.ValidationSettings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn()
        column.Caption = "الحساب الرئيسي"
        column.FieldName = "parent_id"
        column.VisibleIndex = 4
        __BuildControl__control22(column.PropertiesComboBox)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As DevExpress.Web.Bootstrap.BootstrapListEditItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapListEditItem()
        item.Text = "فرعي"
        item.ValueString = "1"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As DevExpress.Web.Bootstrap.BootstrapListEditItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapListEditItem()
        item.Text = "رئيسي"
        item.ValueString = "0"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control28(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapListEditItemCollection)
        Dim subItem As DevExpress.Web.Bootstrap.BootstrapListEditItem = __BuildControl__control29()
        __ctrl.Add(subItem)
        Dim mainItem As DevExpress.Web.Bootstrap.BootstrapListEditItem = __BuildControl__control30()
        __ctrl.Add(mainItem)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control31(ByVal __ctrl As DevExpress.Web.ComboBoxClientSideEvents)
        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf & "onChangeParentType();" & vbTab & vbCrLf & "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control33(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control32(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        __BuildControl__control33(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control27(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapComboBoxProperties)
        __ctrl.ClientInstanceName = "acc_type"
        __BuildControl__control28(__ctrl.Items)
        __BuildControl__control31(__ctrl.ClientSideEvents)
        __BuildControl__control32(__ctrl.ValidationSettings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn()
        column.Caption = "نوع الحساب"
        column.FieldName = "acc_type"
        column.VisibleIndex = 5
        __BuildControl__control27(column.PropertiesComboBox)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn()
        column.ShowEditButton = True
        column.Visible = False
        column.VisibleIndex = 10
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control38(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control37(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        __BuildControl__control38(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control36(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapTextBoxProperties)
        __BuildControl__control37(__ctrl.ValidationSettings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.Caption = "رقم الحساب"
        column.FieldName = "acc_no"
        column.VisibleIndex = 2
        column.Name = "acc_no"
        __BuildControl__control36(column.PropertiesTextEdit)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control8(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
        Dim selectColumn As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn = __BuildControl__control9()
        __ctrl.Add(selectColumn)
        Dim idColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control10()
        __ctrl.Add(idColumn)
        Dim nameColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control12()
        __ctrl.Add(nameColumn)
        Dim parentIdColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control16()
        __ctrl.Add(parentIdColumn)
        Dim phoneColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control17()
        __ctrl.Add(phoneColumn)
        Dim emailColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control18()
        __ctrl.Add(emailColumn)
        Dim addressColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control19()
        __ctrl.Add(addressColumn)
        Dim vatColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control20()
        __ctrl.Add(vatColumn)
        Dim parentColumn As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn = __BuildControl__control21()
        __ctrl.Add(parentColumn)
        Dim typeColumn As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn = __BuildControl__control26()
        __ctrl.Add(typeColumn)
        Dim editColumn As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn = __BuildControl__control34()
        __ctrl.Add(editColumn)
        Dim accNoColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control35()
        __ctrl.Add(accNoColumn)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control39(ByVal __ctrl As DevExpress.Web.ASPxGridViewDetailSettings)
        __ctrl.AllowOnlyOneMasterRowExpanded = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As DevExpress.Web.GridViewFormatConditionHighlight
        Dim condition As New DevExpress.Web.GridViewFormatConditionHighlight()
        condition.Expression = "[acc_type] = 1"
        condition.FieldName = "acc_type"
        condition.Format = DevExpress.Web.GridConditionHighlightFormat.GreenFillWithDarkGreenText
        condition.ApplyToRow = True
        condition.Enabled = False
        Return condition
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control40(ByVal __ctrl As DevExpress.Web.GridViewFormatConditionCollection)
        Dim condition As DevExpress.Web.GridViewFormatConditionHighlight = __BuildControl__control41()
        __ctrl.Add(condition)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control43(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewCommandButtonSettings)
        __ctrl.Text = System.Convert.ToString(MyBase.GetGlobalResourceObject("Resource", "new_gv"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control44(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewCommandButtonSettings)
        __ctrl.CssClass = "bg-primary mx-2"
        __ctrl.IconCssClass = "fa fa-save px-1"
        __ctrl.RenderMode = DevExpress.Web.GridCommandButtonRenderMode.Button
        __ctrl.Text = System.Convert.ToString(MyBase.GetGlobalResourceObject("Resource", "save_gv"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control45(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewCommandButtonSettings)
        __ctrl.IconCssClass = "fa fa-close"
        __ctrl.RenderMode = DevExpress.Web.GridCommandButtonRenderMode.Button
        __ctrl.Text = System.Convert.ToString(MyBase.GetGlobalResourceObject("Resource", "cancel_gv"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control46(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewCommandButtonSettings)
        __ctrl.Text = System.Convert.ToString(MyBase.GetGlobalResourceObject("Resource", "edit_gv"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control42(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewCommandButtonsSettings)
        __BuildControl__control43(__ctrl.NewButton)
        __BuildControl__control44(__ctrl.UpdateButton)
        __BuildControl__control45(__ctrl.CancelButton)
        __BuildControl__control46(__ctrl.EditButton)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control50() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Name = "New"
        item.Text = "إضافة حساب"
        item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.[New]
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control51() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Name = "Edit"
        item.Text = "تعديل"
        item.Visible = True
        item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Edit
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control52() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Delete
        item.Name = "Delete"
        item.Text = "حذف"
        item.BeginGroup = True
        item.Visible = False
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control56(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapClearButton)
        __ctrl.DisplayMode = DevExpress.Web.ClearButtonDisplayMode.OnHover
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control55() As DevExpress.Web.Bootstrap.BootstrapButtonEdit
        Dim searchBox As New DevExpress.Web.Bootstrap.BootstrapButtonEdit()
        searchBox.TemplateControl = Me
        searchBox.ApplyStyleSheetSkin(Me.Page)
        searchBox.ApplyStyleSheetThemeInternal()
        searchBox.ID = "tbToolbarSearch"
        searchBox.Text = ""
        searchBox.NullText = "بحث ..."
        __BuildControl__control56(searchBox.ClearButton)
        Return searchBox
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control54(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim searchBox As DevExpress.Web.Bootstrap.BootstrapButtonEdit = __BuildControl__control55()
        parser.AddParsedSubObject(searchBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control53() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Template = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control54))
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control57() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
        item.Text = "PDF"
        item.Name = "ExportToPDF"
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control58() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
        item.Text = "Excel"
        item.BeginGroup = True
        item.Name = "ExportToXLSX"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control59() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        item.Name = "Import"
        item.Text = "إستيراد من إكسل"
        item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
        item.BeginGroup = True
        item.CssClass = "mx-1"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control49(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItemCollection)
        Dim newItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control50()
        __ctrl.Add(newItem)
        Dim editItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control51()
        __ctrl.Add(editItem)
        Dim deleteItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control52()
        __ctrl.Add(deleteItem)
        Dim searchItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control53()
        __ctrl.Add(searchItem)
        Dim pdfItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control57()
        __ctrl.Add(pdfItem)
        Dim excelItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control58()
        __ctrl.Add(excelItem)
        Dim importItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control59()
        __ctrl.Add(importItem)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control48() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbar
        Dim toolbar As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbar()
        toolbar.Name = "toolbar"
        toolbar.Position = DevExpress.Web.GridToolbarPosition.Top
        toolbar.ShowInsidePanel = True
        __BuildControl__control49(toolbar.Items)
        Return toolbar
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control47(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCollection)
        Dim toolbar As DevExpress.Web.Bootstrap.BootstrapGridViewToolbar = __BuildControl__control48()
        __ctrl.Add(toolbar)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control60(ByVal __ctrl As DevExpress.Web.ASPxGridViewSearchPanelSettings)
        __ctrl.CustomEditorID = "tbToolbarSearch"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control61(ByVal __ctrl As DevExpress.Web.ASPxGridViewExportSettings)
        __ctrl.FileName = "File_"
        __ctrl.EnableClientSideExportAPI = False
        __ctrl.ExcelExportMode = DevExpress.Export.ExportType.DataAware
        __ctrl.RightToLeft = DevExpress.Utils.DefaultBoolean.True
        __ctrl.ReportHeader = "الحسابات"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control62(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
        __ctrl.ToolbarItemClick = "OnToolbarItemClick"
        __ctrl.EndCallback = "function(s,e){" & vbCrLf &
            "     " & vbCrLf &
            " if(s.cpError)" & vbCrLf &
            "  {" & vbCrLf &
            "delete s.cpError;" & vbCrLf &
            "            alert('لايمكنك الحذف ');" & vbCrLf &
            "            }" & vbCrLf &
            "          }"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxGridView1() As DevExpress.Web.Bootstrap.BootstrapGridView
        Dim grid As New DevExpress.Web.Bootstrap.BootstrapGridView()
        ASPxGridView1 = grid
        grid.ApplyStyleSheetSkin(Me.Page)
        grid.ApplyStyleSheetThemeInternal()
        grid.ID = "ASPxGridView1"
        grid.AutoGenerateColumns = False
        grid.ClientInstanceName = "ASPxGridView1"
        grid.KeyFieldName = "acc_id"
        grid.DataSourceID = "SqlDataSource1"
        grid.SettingsBehavior.ProcessFocusedRowChangedOnServer = True
        grid.SettingsBehavior.ConfirmDelete = True
        __BuildControl__control6(grid.SettingsDataSecurity)
        __BuildControl__control7(grid.ClientSideEvents)
        __BuildControl__control62(grid.ClientSideEvents)
        __BuildControl__control8(grid.Columns)
        __BuildControl__control39(grid.SettingsDetail)
        __BuildControl__control40(grid.FormatConditions)
        __BuildControl__control42(grid.SettingsCommandButton)
        __BuildControl__control47(grid.Toolbars)
        __BuildControl__control60(grid.SettingsSearchPanel)
        __BuildControl__control61(grid.SettingsExport)
        RemoveHandler grid.RowInserting, AddressOf MyBase.ASPxGridView1_RowInserting
        AddHandler grid.RowInserting, AddressOf MyBase.ASPxGridView1_RowInserting
        RemoveHandler grid.DetailRowGetButtonVisibility, AddressOf MyBase.ASPxGridView1_DetailRowGetButtonVisibility
        AddHandler grid.DetailRowGetButtonVisibility, AddressOf MyBase.ASPxGridView1_DetailRowGetButtonVisibility
        RemoveHandler grid.RowUpdating, AddressOf MyBase.ASPxGridView1_RowUpdating
        AddHandler grid.RowUpdating, AddressOf MyBase.ASPxGridView1_RowUpdating
        RemoveHandler grid.CellEditorInitialize, AddressOf MyBase.ASPxGridView1_CellEditorInitialize
        AddHandler grid.CellEditorInitialize, AddressOf MyBase.ASPxGridView1_CellEditorInitialize
        RemoveHandler grid.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        AddHandler grid.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        RemoveHandler grid.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
        AddHandler grid.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
        RemoveHandler grid.FocusedRowChanged, AddressOf MyBase.ASPxGridView1_FocusedRowChanged
        AddHandler grid.FocusedRowChanged, AddressOf MyBase.ASPxGridView1_FocusedRowChanged
        RemoveHandler grid.ToolbarItemClick, AddressOf MyBase.ASPxGridView1_ToolbarItemClick
        AddHandler grid.ToolbarItemClick, AddressOf MyBase.ASPxGridView1_ToolbarItemClick
        Return grid
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlExporter() As DevExpress.Web.ASPxGridViewExporter
        Dim gridExporter As New DevExpress.Web.ASPxGridViewExporter()
        Exporter = gridExporter
        gridExporter.ApplyStyleSheetSkin(Me.Page)
        gridExporter.ID = "Exporter"
        gridExporter.GridViewID = "ASPxGridView1"
        Return gridExporter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control64() As System.Web.UI.WebControls.ControlParameter
        Dim param As New System.Web.UI.WebControls.ControlParameter()
        param.ControlID = "ASPxComboBox1"
        param.Name = "comp_id"
        param.PropertyName = "Value"
        param.Type = System.TypeCode.Int32
        param.DefaultValue = "0"
        Return param
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control63(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim compParam As System.Web.UI.WebControls.ControlParameter = __BuildControl__control64()
        __ctrl.Add(compParam)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
        Dim dataSource As New System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource1 = dataSource
        dataSource.ID = "SqlDataSource1"
        dataSource.SelectCommand = "select a.acc_no::text acc_no, a.id_no as acc_id, acc_p_id::text order_id ,a.id order_id2,name acc_name,acc_p_id::text parent_id," & vbCrLf &
            "(select b.name from account_tree b where b.id = a.acc_p_id ) acc_parent, 1 acc_type,gsm phone, a.email" & vbCrLf &
            "                ,a.address address,a.vat_no vat_no" & vbCrLf &
            "from customers a" & vbCrLf &
            "where a.comp_id=@comp_id" & vbCrLf &
            "union" & vbCrLf &
            "select a.id::text ,a.id,  a.id::text order_id" & vbCrLf &
            ",id as acc_id, name as acc_name, parent_id::text," & vbCrLf &
            "(select b.name from account_tree b where b.id = a.parent_id ) acc_parent,0 acc_type,'' phone,'' email" & vbCrLf &
            "                ,'' address,'' vat_no" & vbCrLf &
            "  from account_tree a  " & vbCrLf &
            "  order by acc_no, order_id,acc_type ,acc_id  ,order_id2 desc"
        __BuildControl__control63(dataSource.SelectParameters)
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
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_account_tree_ascx)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(31452, 2012, True))
        Dim companyCombo As DevExpress.Web.Bootstrap.BootstrapComboBox = __BuildControlASPxComboBox1()
        parser.AddParsedSubObject(companyCombo)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(" " & vbCrLf & "                                 </div>" & vbCrLf & "   </div>" & vbCrLf & "                            "))
        Dim companiesSource As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource_comps()
        parser.AddParsedSubObject(companiesSource)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & "   " & vbCrLf & vbCrLf & "    " & vbCrLf & "            "))
        Dim accountsGrid As DevExpress.Web.Bootstrap.BootstrapGridView = __BuildControlASPxGridView1()
        parser.AddParsedSubObject(accountsGrid)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "     "))
        Dim gridExporter As DevExpress.Web.ASPxGridViewExporter = __BuildControlExporter()
        parser.AddParsedSubObject(gridExporter)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            "))
        Dim accountsSource As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource1()
        parser.AddParsedSubObject(accountsSource)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            "))
        Dim parentsSource As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource_account_parent()
        parser.AddParsedSubObject(parentsSource)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        </div>" & vbCrLf & "     </div>" & vbCrLf & " </div>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
