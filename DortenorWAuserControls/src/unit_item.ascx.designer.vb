Option Strict On
Option Explicit On

Imports DortenorWA.userControls
Imports System.Web.Compilation
Imports System.Web.UI
Imports DevExpress.Web

Namespace Global.ASP
Public Class usercontrols_unit_item_ascx
    Inherits Global.userControls_unit_item

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/unit_item.ascx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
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

    <DebuggerNonUserCode()>
    Private Function __BuildControlExporter() As ASPxGridViewExporter
        Dim gridExporter As New ASPxGridViewExporter()
        Exporter = gridExporter
        gridExporter.ApplyStyleSheetSkin(Me.Page)
        gridExporter.ID = "Exporter"
        gridExporter.GridViewID = "ASPxGridView1"
        Return gridExporter
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As ComboBoxClientSideEvents)
        __ctrl.SelectedIndexChanged = "function(s, e) { " & vbCrLf &
            "                              //  alert(s.GetValue());" & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "if (typeof(ASPxGridView1) != 'undefined')" & vbCrLf &
            "             " & vbCrLf &
            "                               // ASPxGridView1.PerformCallback(-1);" & vbCrLf &
            "             ASPxGridView1.CancelEdit();" & vbCrLf &
            "             ASPxGridView1.Refresh();" & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "}"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxComboBox1() As ASPxComboBox
        Dim comboBox As New ASPxComboBox()
        ASPxComboBox1 = comboBox
        comboBox.ApplyStyleSheetSkin(Me.Page)
        comboBox.ApplyStyleSheetThemeInternal()
        comboBox.ID = "ASPxComboBox1"
        comboBox.Caption = "إسم الشركة"
        comboBox.DataSourceID = "SqlDataSource_comps"
        comboBox.RightToLeft = DevExpress.Utils.DefaultBoolean.True
        comboBox.TextField = "name"
        comboBox.ValueField = "id"
        __BuildControl__control2(comboBox.ClientSideEvents)
        Return comboBox
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As WebControls.SessionParameter
        Dim parameter As New WebControls.SessionParameter()
        parameter.DefaultValue = "0"
        parameter.Name = "comp_id"
        parameter.SessionField = "comp_id"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As WebControls.SessionParameter
        Dim parameter As New WebControls.SessionParameter()
        parameter.DefaultValue = "-1"
        parameter.Name = "user_id"
        parameter.SessionField = "user_id"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As WebControls.ParameterCollection)
        Dim companyParameter As WebControls.SessionParameter = __BuildControl__control4()
        __ctrl.Add(companyParameter)
        Dim userParameter As WebControls.SessionParameter = __BuildControl__control5()
        __ctrl.Add(userParameter)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_comps() As WebControls.SqlDataSource
        Dim dataSource As New WebControls.SqlDataSource()
        SqlDataSource_comps = dataSource
        dataSource.ID = "SqlDataSource_comps"
        dataSource.SelectCommand = "select id,name from companies " & vbCrLf & "where id=@comp_id or 0=@user_id" & vbCrLf & "order by id"
        __BuildControl__control3(dataSource.SelectParameters)
        dataSource.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), Globalization.CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As ASPxGridViewBehaviorSettings)
        __ctrl.ConfirmDelete = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As ImageProperties)
        __ctrl.IconID = "actions_add_16x16"
        __ctrl.ToolTip = "إضافة وحدة للصنف"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control8(ByVal __ctrl As GridViewCommandButtonSettings)
        __ctrl.Text = "إضافة وحدة للصنف"
        __BuildControl__control9(__ctrl.Image)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As GridViewCommandButtonSettings)
        __ctrl.Text = "جفظ"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As GridViewCommandButtonSettings)
        __ctrl.Text = "إلغاء"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control13(ByVal __ctrl As ImageProperties)
        __ctrl.IconID = "comments_editcomment_16x16"
        __ctrl.ToolTip = "تعديل"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(ByVal __ctrl As GridViewCommandButtonSettings)
        __ctrl.ButtonType = GridCommandButtonRenderMode.Image
        __ctrl.RenderMode = GridCommandButtonRenderMode.Image
        __BuildControl__control13(__ctrl.Image)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control15(ByVal __ctrl As ImageProperties)
        __ctrl.IconID = "data_deletedatasource_16x16"
        __ctrl.ToolTip = "حذف"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As GridViewCommandButtonSettings)
        __ctrl.ButtonType = GridCommandButtonRenderMode.Image
        __ctrl.RenderMode = GridCommandButtonRenderMode.Image
        __BuildControl__control15(__ctrl.Image)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As ASPxGridViewCommandButtonSettings)
        __BuildControl__control8(__ctrl.NewButton)
        __BuildControl__control10(__ctrl.UpdateButton)
        __BuildControl__control11(__ctrl.CancelButton)
        __BuildControl__control12(__ctrl.EditButton)
        __BuildControl__control14(__ctrl.DeleteButton)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control16(ByVal __ctrl As ASPxGridViewTextSettings)
        __ctrl.SearchPanelEditorNullText = "بحث ..."
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control19(ByVal __ctrl As GridColumnEditFormSettings)
        __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As GridViewDataTextColumn
        Dim column As New GridViewDataTextColumn()
        column.FieldName = "id"
        column.ReadOnly = True
        column.Visible = False
        column.VisibleIndex = 1
        __BuildControl__control19(column.EditFormSettings)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control23(ByVal __ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control22(ByVal __ctrl As DevExpress.Web.ValidationSettings)
        __BuildControl__control23(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control21(ByVal __ctrl As ComboBoxProperties)
        __ctrl.DataSourceID = "SqlDataSource_items"
        __ctrl.TextField = "name"
        __ctrl.ValueField = "item_id"
        __BuildControl__control22(__ctrl.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As GridViewDataComboBoxColumn
        Dim column As New GridViewDataComboBoxColumn()
        column.Caption = "إسم الصنف"
        column.FieldName = "item_id"
        column.VisibleIndex = 2
        __BuildControl__control21(column.PropertiesComboBox)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control27(ByVal __ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control26(ByVal __ctrl As DevExpress.Web.ValidationSettings)
        __BuildControl__control27(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control25(ByVal __ctrl As ComboBoxProperties)
        __ctrl.DataSourceID = "SqlDataSource_units"
        __ctrl.TextField = "name"
        __ctrl.ValueField = "unit_id"
        __BuildControl__control26(__ctrl.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As GridViewDataComboBoxColumn
        Dim column As New GridViewDataComboBoxColumn()
        column.Caption = "الوحدة "
        column.FieldName = "unit_id"
        column.VisibleIndex = 3
        __BuildControl__control25(column.PropertiesComboBox)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control31(ByVal __ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control30(ByVal __ctrl As DevExpress.Web.ValidationSettings)
        __BuildControl__control31(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control29(ByVal __ctrl As SpinEditProperties)
        __ctrl.DisplayFormatString = "g"
        __BuildControl__control30(__ctrl.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As GridViewDataSpinEditColumn
        Dim column As New GridViewDataSpinEditColumn()
        column.Caption = "معدل التحويل"
        column.FieldName = "u_val"
        column.VisibleIndex = 4
        __BuildControl__control29(column.PropertiesSpinEdit)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control33(ByVal __ctrl As GridColumnEditFormSettings)
        __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As GridViewDataTextColumn
        Dim column As New GridViewDataTextColumn()
        column.Caption = "الوحدة الأساسية"
        column.FieldName = "base_unit"
        column.VisibleIndex = 5
        column.ReadOnly = True
        __BuildControl__control33(column.EditFormSettings)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control17(ByVal __ctrl As GridViewColumnCollection)
        Dim idColumn As GridViewDataTextColumn = __BuildControl__control18()
        __ctrl.Add(idColumn)
        Dim itemColumn As GridViewDataComboBoxColumn = __BuildControl__control20()
        __ctrl.Add(itemColumn)
        Dim unitColumn As GridViewDataComboBoxColumn = __BuildControl__control24()
        __ctrl.Add(unitColumn)
        Dim rateColumn As GridViewDataSpinEditColumn = __BuildControl__control28()
        __ctrl.Add(rateColumn)
        Dim baseUnitColumn As GridViewDataTextColumn = __BuildControl__control32()
        __ctrl.Add(baseUnitColumn)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control34(ByVal __ctrl As ASPxGridViewSettings)
        __ctrl.ShowHeaderFilterButton = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control35(ByVal __ctrl As ASPxGridViewBehaviorSettings)
        __ctrl.AllowFocusedRow = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control40(ByVal __ctrl As MenuItemImageProperties)
        __ctrl.IconID = "actions_add_16x16"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As GridViewToolbarItem
        Dim item As New GridViewToolbarItem()
        item.Command = GridViewToolbarCommand.[New]
        item.Name = "New"
        item.Text = "إضافة وحدة قياس للصنف"
        __BuildControl__control40(item.Image)
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control42(ByVal __ctrl As MenuItemImageProperties)
        __ctrl.IconID = "edit_edit_16x16"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As GridViewToolbarItem
        Dim item As New GridViewToolbarItem()
        item.Command = GridViewToolbarCommand.Edit
        item.Name = "Edit"
        item.Text = "تعديل"
        __BuildControl__control42(item.Image)
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As GridViewToolbarItem
        Dim item As New GridViewToolbarItem()
        item.Command = GridViewToolbarCommand.Delete
        item.Name = "Delete"
        item.Text = "حذف"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control48() As SpinButtonExtended
        Dim button As New SpinButtonExtended()
        button.Image.IconID = "find_find_16x16gray"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control47(ByVal __ctrl As EditButtonCollection)
        Dim button As SpinButtonExtended = __BuildControl__control48()
        __ctrl.Add(button)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control46() As ASPxButtonEdit
        Dim searchEdit As New ASPxButtonEdit()
        searchEdit.TemplateControl = Me
        searchEdit.ApplyStyleSheetSkin(Me.Page)
        searchEdit.ApplyStyleSheetThemeInternal()
        searchEdit.ID = "tbToolbarSearch"
        searchEdit.NullText = "بحث..."
        searchEdit.Height = New WebControls.Unit(100.0R, WebControls.UnitType.Percentage)
        __BuildControl__control47(searchEdit.Buttons)
        Return searchEdit
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control45(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim searchEdit As ASPxButtonEdit = __BuildControl__control46()
        parser.AddParsedSubObject(searchEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control49(ByVal __ctrl As MenuItemImageProperties)
        __ctrl.IconID = "actions_download_16x16office2013"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As GridViewToolbarItem
        Dim item As New GridViewToolbarItem()
        item.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control45))
        item.BeginGroup = True
        __BuildControl__control49(item.Image)
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control54() As SpinButtonExtended
        Dim button As New SpinButtonExtended()
        button.Image.IconID = "find_find_16x16gray"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control53(ByVal __ctrl As EditButtonCollection)
        Dim button As SpinButtonExtended = __BuildControl__control54()
        __ctrl.Add(button)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control52() As ASPxButtonEdit
        Dim searchEdit As New ASPxButtonEdit()
        searchEdit.TemplateControl = Me
        searchEdit.ApplyStyleSheetSkin(Me.Page)
        searchEdit.ApplyStyleSheetThemeInternal()
        searchEdit.ID = "tbToolbarSearch"
        searchEdit.NullText = "بحث..."
        searchEdit.Height = New WebControls.Unit(100.0R, WebControls.UnitType.Percentage)
        __BuildControl__control53(searchEdit.Buttons)
        Return searchEdit
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control51(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim searchEdit As ASPxButtonEdit = __BuildControl__control52()
        parser.AddParsedSubObject(searchEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        " & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control55(ByVal __ctrl As MenuItemImageProperties)
        __ctrl.IconID = "spreadsheet_spreadsheetgroup_16x16"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control50() As GridViewToolbarItem
        Dim item As New GridViewToolbarItem()
        item.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control51))
        item.Command = GridViewToolbarCommand.Custom
        item.Name = "New3"
        item.Text = "إضافة وحدة قياس"
        item.Visible = False
        __BuildControl__control55(item.Image)
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control59(ByVal __ctrl As MenuItemImageProperties)
        __ctrl.IconID = "export_exporttopdf_16x16office2013"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control58() As GridViewToolbarItem
        Dim item As New GridViewToolbarItem()
        item.Name = "ExportToPDF"
        item.Text = "PDF"
        item.Image.IconID = "export_exporttopdf_16x16office2013"
        __BuildControl__control59(item.Image)
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control61(ByVal __ctrl As MenuItemImageProperties)
        __ctrl.IconID = "export_exporttoxlsx_16x16office2013"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control60() As GridViewToolbarItem
        Dim item As New GridViewToolbarItem()
        item.Name = "ExportToXLSX"
        item.Text = "XLSX"
        item.Image.IconID = "export_exporttoxlsx_16x16office2013"
        __BuildControl__control61(item.Image)
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control63(ByVal __ctrl As MenuItemImageProperties)
        __ctrl.IconID = "export_exporttoxls_16x16office2013"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control62() As GridViewToolbarItem
        Dim item As New GridViewToolbarItem()
        item.Name = "ExportToXLS"
        item.Text = "XLS"
        item.Image.IconID = "export_exporttoxls_16x16office2013"
        __BuildControl__control63(item.Image)
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control57(ByVal __ctrl As GridViewToolbarItemCollection)
        Dim pdfItem As GridViewToolbarItem = __BuildControl__control58()
        __ctrl.Add(pdfItem)
        Dim xlsxItem As GridViewToolbarItem = __BuildControl__control60()
        __ctrl.Add(xlsxItem)
        Dim xlsItem As GridViewToolbarItem = __BuildControl__control62()
        __ctrl.Add(xlsItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control64(ByVal __ctrl As MenuItemImageProperties)
        __ctrl.IconID = "actions_download_16x16office2013"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control56() As GridViewToolbarItem
        Dim item As New GridViewToolbarItem()
        item.Text = "تصدير إلى"
        item.Image.IconID = "actions_download_16x16office2013"
        item.BeginGroup = True
        item.Name = "Expor"
        __BuildControl__control57(item.Items)
        __BuildControl__control64(item.Image)
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control65() As GridViewToolbarItem
        Dim item As New GridViewToolbarItem()
        item.Command = GridViewToolbarCommand.ClearFilter
        item.Text = "إلغاء الفلتر"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control38(ByVal __ctrl As GridViewToolbarItemCollection)
        Dim newItem As GridViewToolbarItem = __BuildControl__control39()
        __ctrl.Add(newItem)
        Dim editItem As GridViewToolbarItem = __BuildControl__control41()
        __ctrl.Add(editItem)
        Dim deleteItem As GridViewToolbarItem = __BuildControl__control43()
        __ctrl.Add(deleteItem)
        Dim searchItem As GridViewToolbarItem = __BuildControl__control44()
        __ctrl.Add(searchItem)
        Dim hiddenSearchItem As GridViewToolbarItem = __BuildControl__control50()
        __ctrl.Add(hiddenSearchItem)
        Dim exportItem As GridViewToolbarItem = __BuildControl__control56()
        __ctrl.Add(exportItem)
        Dim clearFilterItem As GridViewToolbarItem = __BuildControl__control65()
        __ctrl.Add(clearFilterItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As GridViewToolbar
        Dim toolbar As New GridViewToolbar()
        toolbar.Name = "toolbar"
        __BuildControl__control38(toolbar.Items)
        Return toolbar
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control36(ByVal __ctrl As GridViewToolbarCollection)
        Dim toolbar As GridViewToolbar = __BuildControl__control37()
        __ctrl.Add(toolbar)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control66(ByVal __ctrl As ASPxGridViewSearchPanelSettings)
        __ctrl.CustomEditorID = "tbToolbarSearch"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control67(ByVal __ctrl As GridViewClientSideEvents)
        __ctrl.ToolbarItemClick = "OnToolbarItemClick"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control70() As ASPxGridViewTemplateReplacement
        Dim replacement As New ASPxGridViewTemplateReplacement()
        replacement.TemplateControl = Me
        replacement.ApplyStyleSheetSkin(Me.Page)
        replacement.ReplacementType = GridViewTemplateReplacementType.EditFormEditors
        replacement.ID = "ASPxGridViewTemplateReplacement3"
        Return replacement
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control71() As ASPxGridViewTemplateReplacement
        Dim replacement As New ASPxGridViewTemplateReplacement()
        replacement.TemplateControl = Me
        replacement.ApplyStyleSheetSkin(Me.Page)
        replacement.ID = "ASPxGridViewTemplateReplacement1"
        replacement.ReplacementType = GridViewTemplateReplacementType.EditFormUpdateButton
        Return replacement
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control72() As ASPxGridViewTemplateReplacement
        Dim replacement As New ASPxGridViewTemplateReplacement()
        replacement.TemplateControl = Me
        replacement.ApplyStyleSheetSkin(Me.Page)
        replacement.ID = "ASPxGridViewTemplateReplacement2"
        replacement.ReplacementType = GridViewTemplateReplacementType.EditFormCancelButton
        Return replacement
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control69(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <table style=""width: 100%"">" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td>" & vbCrLf & "                            "))
        Dim replacement3 As ASPxGridViewTemplateReplacement = __BuildControl__control70()
        parser.AddParsedSubObject(replacement3)
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(24443, 386, True))
        Dim replacement1 As ASPxGridViewTemplateReplacement = __BuildControl__control71()
        parser.AddParsedSubObject(replacement1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td width=""30%"" align=""center"">" & vbCrLf & "                                "))
        Dim replacement2 As ASPxGridViewTemplateReplacement = __BuildControl__control72()
        parser.AddParsedSubObject(replacement2)
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(24829, 284, True))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control68(ByVal __ctrl As GridViewTemplates)
        __ctrl.EditForm = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control69), Nothing)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxGridView1() As ASPxGridView
        Dim grid As New ASPxGridView()
        ASPxGridView1 = grid
        grid.ApplyStyleSheetSkin(Me.Page)
        grid.ApplyStyleSheetThemeInternal()
        grid.ID = "ASPxGridView1"
        grid.AutoGenerateColumns = False
        grid.ClientInstanceName = "ASPxGridView1"
        grid.DataSourceID = "SqlDataSource1"
        grid.KeyFieldName = "id"
        grid.RightToLeft = DevExpress.Utils.DefaultBoolean.True
        grid.Width = New WebControls.Unit(80.0R, WebControls.UnitType.Percentage)
        __BuildControl__control6(grid.SettingsBehavior)
        __BuildControl__control35(grid.SettingsBehavior)
        __BuildControl__control7(grid.SettingsCommandButton)
        __BuildControl__control16(grid.SettingsText)
        __BuildControl__control17(grid.Columns)
        __BuildControl__control34(grid.Settings)
        __BuildControl__control36(grid.Toolbars)
        __BuildControl__control66(grid.SettingsSearchPanel)
        __BuildControl__control67(grid.ClientSideEvents)
        __BuildControl__control68(grid.Templates)
        RemoveHandler grid.CellEditorInitialize, AddressOf MyBase.ASPxGridView1_CellEditorInitialize
        AddHandler grid.CellEditorInitialize, AddressOf MyBase.ASPxGridView1_CellEditorInitialize
        RemoveHandler grid.ToolbarItemClick, AddressOf MyBase.ASPxGridView1_ToolbarItemClick
        AddHandler grid.ToolbarItemClick, AddressOf MyBase.ASPxGridView1_ToolbarItemClick
        Return grid
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control74() As WebControls.ControlParameter
        Dim parameter As New WebControls.ControlParameter()
        parameter.ControlID = "ASPxComboBox1"
        parameter.Name = "comp_id"
        parameter.PropertyName = "Value"
        parameter.Type = TypeCode.Int32
        parameter.DefaultValue = "-1"
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control73(ByVal __ctrl As WebControls.ParameterCollection)
        Dim parameter As WebControls.ControlParameter = __BuildControl__control74()
        __ctrl.Add(parameter)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_items() As WebControls.SqlDataSource
        Dim dataSource As New WebControls.SqlDataSource()
        SqlDataSource_items = dataSource
        dataSource.ID = "SqlDataSource_items"
        dataSource.SelectCommand = "select id,name,id item_id from items where comp_id=@comp_id"
        __BuildControl__control73(dataSource.SelectParameters)
        dataSource.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), Globalization.CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_units() As WebControls.SqlDataSource
        Dim dataSource As New WebControls.SqlDataSource()
        SqlDataSource_units = dataSource
        dataSource.ID = "SqlDataSource_units"
        dataSource.SelectCommand = "select id,name,id unit_id from units order by id"
        dataSource.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), Globalization.CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control76() As WebControls.ControlParameter
        Dim parameter As New WebControls.ControlParameter()
        parameter.ControlID = "ASPxComboBox1"
        parameter.Name = "comp_id"
        parameter.PropertyName = "Value"
        parameter.Type = TypeCode.Int32
        parameter.DefaultValue = "-1"
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control75(ByVal __ctrl As WebControls.ParameterCollection)
        Dim parameter As WebControls.ControlParameter = __BuildControl__control76()
        __ctrl.Add(parameter)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource1() As WebControls.SqlDataSource
        Dim dataSource As New WebControls.SqlDataSource()
        SqlDataSource1 = dataSource
        dataSource.ID = "SqlDataSource1"
        dataSource.DeleteCommand = "delete from unit_item where id=?"
        dataSource.InsertCommand = "insert into unit_item (item_id,unit_id,u_val ) values (?,?,?)"
        dataSource.SelectCommand = " select id,item_id,unit_id,u_val," & vbCrLf &
            "        (select a.name from units a,items b where a.id=b.unit_id " & vbCrLf &
            vbTab & vbTab & " and b.id=c.item_id ) base_unit" & vbCrLf &
            "        from unit_item c where c.unit_id not in " & vbCrLf &
            "        (select d.unit_id from items d where d.id=c.item_id)" & vbCrLf &
            "        and c.item_id in (select id from items where comp_id=@comp_id)" & vbCrLf &
            "        order by item_id,unit_id"
        dataSource.UpdateCommand = "update unit_item set " & vbCrLf & "item_id=?,unit_id=?,u_val=? where id=?"
        __BuildControl__control75(dataSource.SelectParameters)
        dataSource.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), Globalization.CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_unit_item_ascx)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(25113, 833, True))
        Dim gridExporter As ASPxGridViewExporter = __BuildControlExporter()
        parser.AddParsedSubObject(gridExporter)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        Dim companyComboBox As ASPxComboBox = __BuildControlASPxComboBox1()
        parser.AddParsedSubObject(companyComboBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim companiesDataSource As WebControls.SqlDataSource = __BuildControlSqlDataSource_comps()
        parser.AddParsedSubObject(companiesDataSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <br />" & vbCrLf & "    "))
        Dim grid As ASPxGridView = __BuildControlASPxGridView1()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim itemsDataSource As WebControls.SqlDataSource = __BuildControlSqlDataSource_items()
        parser.AddParsedSubObject(itemsDataSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim unitsDataSource As WebControls.SqlDataSource = __BuildControlSqlDataSource_units()
        parser.AddParsedSubObject(unitsDataSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim unitItemDataSource As WebControls.SqlDataSource = __BuildControlSqlDataSource1()
        parser.AddParsedSubObject(unitItemDataSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</div>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
