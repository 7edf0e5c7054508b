Option Strict On
Option Explicit On


Imports DortenorWA.userControls
Namespace Global.ASP
Public Class usercontrols_stock_list_ascx
    Inherits Global.userControls_stock_list

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    <System.Diagnostics.DebuggerNonUserCode>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/stock_list.ascx"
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
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control2(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapCallbackPanelClientSideEvents)
        __ctrl.EndCallback = "function(s, e) {" & vbCrLf & vbTab & "//alert('finish');" & vbCrLf & "           // alert(s.cpAmount);" & vbCrLf & "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlExporter() As Global.DevExpress.Web.ASPxGridViewExporter
        Dim ctrl As New Global.DevExpress.Web.ASPxGridViewExporter()
        Exporter = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "Exporter"
        ctrl.GridViewID = "ASPxGridView1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlcomp_title() As Global.DevExpress.Web.ASPxLabel
        Dim ctrl As New Global.DevExpress.Web.ASPxLabel()
        comp_title = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "comp_title"
        ctrl.ClientInstanceName = "comp_title"
        ctrl.CssClass = "display-6 fs-6 card-title align-middle"
        ctrl.Text = "إسم الشركة:"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control5(ByVal __ctrl As Global.DevExpress.Web.ComboBoxClientSideEvents)
        __ctrl.SelectedIndexChanged = "function(s, e) { " & vbCrLf &
            "                              //  alert(s.GetValue());" & vbCrLf &
            StrDup(7, vbTab) & "if (typeof(ASPxGridView1) != 'undefined')" & vbCrLf &
            "             " & vbCrLf &
            "                               // ASPxGridView1.PerformCallback(-1);" & vbCrLf &
            "             ASPxGridView1.Refresh();" & vbCrLf &
            StrDup(6, vbTab) & vbCrLf &
            StrDup(7, vbTab) & vbCrLf &
            StrDup(7, vbTab) & "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlASPxComboBox1() As Global.DevExpress.Web.Bootstrap.BootstrapComboBox
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapComboBox()
        ASPxComboBox1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxComboBox1"
        ctrl.CssClasses.Control = "w-100"
        ctrl.DataSourceID = "SqlDataSource_comps"
        ctrl.TextField = "name"
        ctrl.ValueField = "id"
        __BuildControl__control5(DirectCast(ctrl, Global.DevExpress.Web.ASPxComboBox).ClientSideEvents)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control7() As Global.System.Web.UI.WebControls.SessionParameter
        Dim ctrl As New Global.System.Web.UI.WebControls.SessionParameter()
        ctrl.DefaultValue = "0"
        ctrl.Name = "comp_id"
        ctrl.SessionField = "comp_id"
        ctrl.Type = Global.System.TypeCode.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control8() As Global.System.Web.UI.WebControls.SessionParameter
        Dim ctrl As New Global.System.Web.UI.WebControls.SessionParameter()
        ctrl.DefaultValue = "-1"
        ctrl.Name = "user_id"
        ctrl.SessionField = "user_id"
        ctrl.Type = Global.System.TypeCode.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control6(ByVal __ctrl As Global.System.Web.UI.WebControls.ParameterCollection)
        Dim compParameter As Global.System.Web.UI.WebControls.SessionParameter = __BuildControl__control7()
        __ctrl.Add(compParameter)
        Dim userParameter As Global.System.Web.UI.WebControls.SessionParameter = __BuildControl__control8()
        __ctrl.Add(userParameter)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource_comps() As Global.System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As New Global.System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource_comps = ctrl
        ctrl.ID = "SqlDataSource_comps"
        ctrl.SelectCommand = "select id,name from companies " & vbCrLf & "where id=@comp_id or 0=@user_id" & vbCrLf & "order by id"
        __BuildControl__control6(ctrl.SelectParameters)
        ctrl.ProviderName = Global.System.Convert.ToString(Global.System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control9(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewSettings)
        __ctrl.ShowHeaderFilterButton = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control10(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewBehaviorSettings)
        __ctrl.AllowFocusedRow = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control11(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewAdaptivitySettings)
        __ctrl.AdaptivityMode = Global.DevExpress.Web.GridViewAdaptivityMode.HideDataCells
        __ctrl.AllowOnlyOneAdaptiveDetailExpanded = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control12(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewDataSecuritySettings)
        __ctrl.AllowInsert = True
        __ctrl.AllowEdit = False
        __ctrl.AllowDelete = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control14(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewCommandButtonSettings)
        __ctrl.Text = Global.System.Convert.ToString(MyBase.GetGlobalResourceObject("Resource", "new_gv"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control15(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewCommandButtonSettings)
        __ctrl.CssClass = "bg-primary mx-2"
        __ctrl.IconCssClass = "fa fa-save px-1"
        __ctrl.RenderMode = Global.DevExpress.Web.GridCommandButtonRenderMode.Button
        __ctrl.Text = Global.System.Convert.ToString(MyBase.GetGlobalResourceObject("Resource", "save_gv"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control16(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewCommandButtonSettings)
        __ctrl.IconCssClass = "fa fa-close"
        __ctrl.RenderMode = Global.DevExpress.Web.GridCommandButtonRenderMode.Button
        __ctrl.Text = Global.System.Convert.ToString(MyBase.GetGlobalResourceObject("Resource", "cancel_gv"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control17(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewCommandButtonSettings)
        __ctrl.Text = Global.System.Convert.ToString(MyBase.GetGlobalResourceObject("Resource", "edit_gv"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control13(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewCommandButtonsSettings)
        __BuildControl__control14(__ctrl.NewButton)
        __BuildControl__control15(__ctrl.UpdateButton)
        __BuildControl__control16(__ctrl.CancelButton)
        __BuildControl__control17(__ctrl.EditButton)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control18(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewCssClasses)
        __ctrl.FocusedRow = "td table-primary"
        __ctrl.PanelHeading = "px-0 py-1"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control19(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
        __ctrl.RowDblClick = "functions(s,e){ alert(e.visibleIndex);s.StartEdit(e.visibleIndex);}"
        __ctrl.ToolbarItemClick = "OnToolbarItemClick"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control20(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewBehaviorSettings)
        __ctrl.AllowFocusedRow = True
        __ctrl.EnableRowHotTrack = True
        __ctrl.ConfirmDelete = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control24() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn()
        ctrl.ShowEditButton = True
        ctrl.ShowNewButtonInHeader = True
        ctrl.VisibleIndex = 0
        ctrl.CssClasses.Cell = "w-auto"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control26(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridColumnEditFormSettings)
        __ctrl.Visible = Global.DevExpress.Utils.DefaultBoolean.False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control25() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        ctrl.FieldName = "id"
        ctrl.ReadOnly = True
        ctrl.Visible = False
        ctrl.VisibleIndex = 1
        __BuildControl__control26(ctrl.SettingsEditForm)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control30(ByVal __ctrl As Global.DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control29(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        __BuildControl__control30(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control28(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapTextBoxProperties)
        __BuildControl__control29(__ctrl.ValidationSettings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control27() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        ctrl.Caption = "إسم المخزن"
        ctrl.FieldName = "name"
        ctrl.VisibleIndex = 2
        __BuildControl__control28(ctrl.PropertiesTextEdit)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control34(ByVal __ctrl As Global.DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control33(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        __BuildControl__control34(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control32(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapComboBoxProperties)
        __ctrl.TextField = "name"
        __ctrl.ValueField = "id"
        __ctrl.DataSourceID = "SqlDataSource_p_br_id"
        __BuildControl__control33(__ctrl.ValidationSettings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control31() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn()
        ctrl.Caption = "الفرع"
        ctrl.FieldName = "p_br_id2"
        ctrl.VisibleIndex = 3
        ctrl.CssClasses.DataCell = "text-center"
        ctrl.CssClasses.HeaderCell = "text-center"
        __BuildControl__control32(ctrl.PropertiesComboBox)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control35() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        ctrl.Caption = "العنوان"
        ctrl.FieldName = "address"
        ctrl.VisibleIndex = 3
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control36() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        ctrl.Caption = "التلفون"
        ctrl.FieldName = "gsm"
        ctrl.VisibleIndex = 4
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control37() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn()
        ctrl.Caption = "مفعل"
        ctrl.FieldName = "is_active"
        ctrl.VisibleIndex = 6
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control23(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
        Dim commandColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn = __BuildControl__control24()
        __ctrl.Add(commandColumn)
        Dim idColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control25()
        __ctrl.Add(idColumn)
        Dim nameColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control27()
        __ctrl.Add(nameColumn)
        Dim branchColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn = __BuildControl__control31()
        __ctrl.Add(branchColumn)
        Dim addressColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control35()
        __ctrl.Add(addressColumn)
        Dim phoneColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control36()
        __ctrl.Add(phoneColumn)
        Dim activeColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn = __BuildControl__control37()
        __ctrl.Add(activeColumn)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control22() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn()
        ctrl.Caption = "المخازن"
        ctrl.Name = "title"
        ctrl.VisibleIndex = 0
        ctrl.CssClasses.HeaderCell = "text-center text-bold"
        __BuildControl__control23(ctrl.Columns)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control21(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
        Dim bandColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn = __BuildControl__control22()
        __ctrl.Add(bandColumn)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control41() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        ctrl.Name = "btn_back"
        ctrl.Text = "رجوع"
        ctrl.Command = Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
        ctrl.IconCssClass = "fa fa-arrow-circle-o-left"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control42() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        ctrl.Command = Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.New
        ctrl.Name = "New"
        ctrl.Text = "إضافة مخزن جديد"
        ctrl.BeginGroup = True
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control43() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        ctrl.Command = Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Edit
        ctrl.Name = "Edit"
        ctrl.Text = "تعديل"
        ctrl.BeginGroup = True
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control47(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapClearButton)
        __ctrl.DisplayMode = Global.DevExpress.Web.ClearButtonDisplayMode.Never
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control48(ByVal __ctrl As Global.DevExpress.Web.ButtonEditClientSideEvents)
        __ctrl.ButtonClick = "function(s,e) { search(e); }"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control50() As Global.DevExpress.Web.Bootstrap.BootstrapEditButton
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapEditButton()
        ctrl.IconCssClass = "fa fa-search text-dark"
        ctrl.ButtonCssClass = "bg-light border-0 p-1"
        ctrl.Visible = False
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control49(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapEditButtonCollection)
        Dim searchButton As Global.DevExpress.Web.Bootstrap.BootstrapEditButton = __BuildControl__control50()
        __ctrl.Add(searchButton)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control46() As Global.DevExpress.Web.Bootstrap.BootstrapButtonEdit
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapButtonEdit()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "tbToolbarSearch"
        ctrl.NullText = "بحث ..."
        __BuildControl__control47(ctrl.ClearButton)
        __BuildControl__control48(DirectCast(ctrl, Global.DevExpress.Web.ASPxButtonEdit).ClientSideEvents)
        __BuildControl__control49(ctrl.Buttons)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control45(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & StrDup(12, vbTab)))
        Dim searchBox As Global.DevExpress.Web.Bootstrap.BootstrapButtonEdit = __BuildControl__control46()
        parser.AddParsedSubObject(searchBox)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(11, vbTab)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control44() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        ctrl.Template = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control45))
        ctrl.BeginGroup = True
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control51() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        ctrl.Command = Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
        ctrl.ToolTip = "PDF"
        ctrl.Name = "ExportToPDF"
        ctrl.Text = ""
        ctrl.IconCssClass = "fa fa-file-pdf-o"
        ctrl.BeginGroup = True
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control52() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        ctrl.Command = Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
        ctrl.ToolTip = "Excel"
        ctrl.Text = ""
        ctrl.IconCssClass = "fa fa-file-excel-o"
        ctrl.BeginGroup = True
        ctrl.CssClass = "mx-1"
        ctrl.Name = "ExportToXLSX"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control40(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItemCollection)
        Dim backItem As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control41()
        __ctrl.Add(backItem)
        Dim newItem As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control42()
        __ctrl.Add(newItem)
        Dim editItem As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control43()
        __ctrl.Add(editItem)
        Dim searchItem As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control44()
        __ctrl.Add(searchItem)
        Dim pdfItem As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control51()
        __ctrl.Add(pdfItem)
        Dim excelItem As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control52()
        __ctrl.Add(excelItem)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control39() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbar
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbar()
        ctrl.Name = "toolbar"
        ctrl.Position = Global.DevExpress.Web.GridToolbarPosition.Top
        ctrl.ShowInsidePanel = True
        __BuildControl__control40(ctrl.Items)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control38(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCollection)
        Dim toolbar As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbar = __BuildControl__control39()
        __ctrl.Add(toolbar)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control53(ByVal __ctrl As Global.DevExpress.Web.ASPxGridViewSearchPanelSettings)
        __ctrl.CustomEditorID = "tbToolbarSearch"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control54(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
        __ctrl.ToolbarItemClick = "OnToolbarItemClick"
        __ctrl.RowDblClick = "function(s, e) {" & vbCrLf & vbCrLf & " //s.StartEditRow(e.visibleIndex);" & vbCrLf & "    }"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control57() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTemplateReplacement
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTemplateReplacement()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ReplacementType = Global.DevExpress.Web.GridViewTemplateReplacementType.EditFormEditors
        ctrl.ID = "ASPxGridViewTemplateReplacement3"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control58() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTemplateReplacement
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTemplateReplacement()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "ASPxGridViewTemplateReplacement1"
        ctrl.ReplacementType = Global.DevExpress.Web.GridViewTemplateReplacementType.EditFormUpdateButton
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control59() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTemplateReplacement
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTemplateReplacement()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "ASPxGridViewTemplateReplacement2"
        ctrl.ReplacementType = Global.DevExpress.Web.GridViewTemplateReplacementType.EditFormCancelButton
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control56(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf &
            StrDup(7, vbTab) & "<table style=""width: 100%"">" & vbCrLf &
            StrDup(8, vbTab) & "<tr>" & vbCrLf &
            StrDup(9, vbTab) & "<td>" & vbCrLf &
            StrDup(10, vbTab)))
        Dim editorsReplacement As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTemplateReplacement = __BuildControl__control57()
        parser.AddParsedSubObject(editorsReplacement)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf &
            StrDup(9, vbTab) & "</td>" & vbCrLf &
            StrDup(8, vbTab) & "</tr>" & vbCrLf &
            StrDup(8, vbTab) & "<tr align=""left"">" & vbCrLf &
            StrDup(9, vbTab) & "<td>" & vbCrLf &
            StrDup(10, vbTab) & "<hr />" & vbCrLf &
            StrDup(10, vbTab) & "<table width=""50%"">" & vbCrLf &
            StrDup(11, vbTab) & "<tr>" & vbCrLf &
            StrDup(12, vbTab) & "<td width=""70%"" align=""left"">" & vbCrLf &
            StrDup(13, vbTab)))
        Dim updateReplacement As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTemplateReplacement = __BuildControl__control58()
        parser.AddParsedSubObject(updateReplacement)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf &
            StrDup(12, vbTab) & "</td>" & vbCrLf &
            StrDup(12, vbTab) & "<td width=""30%"" align=""center"">" & vbCrLf &
            StrDup(13, vbTab)))
        Dim cancelReplacement As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTemplateReplacement = __BuildControl__control59()
        parser.AddParsedSubObject(cancelReplacement)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf &
            StrDup(12, vbTab) & "</td>" & vbCrLf &
            StrDup(11, vbTab) & "</tr>" & vbCrLf &
            StrDup(10, vbTab) & "</table>" & vbCrLf &
            StrDup(9, vbTab) & "</td>" & vbCrLf &
            StrDup(8, vbTab) & "</tr>" & vbCrLf &
            StrDup(7, vbTab) & "</table>" & vbCrLf &
            StrDup(6, vbTab)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control55(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTemplates)
        __ctrl.EditForm = New Global.System.Web.UI.CompiledBindableTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control56), Nothing)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlASPxGridView1() As Global.DevExpress.Web.Bootstrap.BootstrapGridView
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridView()
        ASPxGridView1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxGridView1"
        ctrl.ClientInstanceName = "ASPxGridView1"
        ctrl.AutoGenerateColumns = False
        ctrl.DataSourceID = "SqlDataSource_branch"
        ctrl.KeyFieldName = "id"
        __BuildControl__control9(ctrl.Settings)
        __BuildControl__control10(ctrl.SettingsBehavior)
        __BuildControl__control20(ctrl.SettingsBehavior)
        __BuildControl__control11(ctrl.SettingsAdaptivity)
        __BuildControl__control12(ctrl.SettingsDataSecurity)
        __BuildControl__control13(ctrl.SettingsCommandButton)
        __BuildControl__control18(ctrl.CssClasses)
        __BuildControl__control19(ctrl.ClientSideEvents)
        __BuildControl__control54(ctrl.ClientSideEvents)
        __BuildControl__control21(ctrl.Columns)
        __BuildControl__control38(ctrl.Toolbars)
        __BuildControl__control53(DirectCast(ctrl, Global.DevExpress.Web.ASPxGridView).SettingsSearchPanel)
        __BuildControl__control55(ctrl.Templates)
        RemoveHandler ctrl.ToolbarItemClick, AddressOf Me.Grid_ToolbarItemClick
        AddHandler ctrl.ToolbarItemClick, AddressOf Me.Grid_ToolbarItemClick
        RemoveHandler ctrl.CellEditorInitialize, AddressOf Me.grid_CellEditorInitialize
        AddHandler ctrl.CellEditorInitialize, AddressOf Me.grid_CellEditorInitialize
        RemoveHandler ctrl.InitNewRow, AddressOf Me.ASPxGridView1_InitNewRow
        AddHandler ctrl.InitNewRow, AddressOf Me.ASPxGridView1_InitNewRow
        RemoveHandler ctrl.RowValidating, AddressOf Me.ASPxGridView1_RowValidating
        AddHandler ctrl.RowValidating, AddressOf Me.ASPxGridView1_RowValidating
        RemoveHandler ctrl.CustomColumnDisplayText, AddressOf Me.ASPxGridView1_CustomColumnDisplayText
        AddHandler ctrl.CustomColumnDisplayText, AddressOf Me.ASPxGridView1_CustomColumnDisplayText
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control61() As Global.System.Web.UI.WebControls.ControlParameter
        Dim ctrl As New Global.System.Web.UI.WebControls.ControlParameter()
        ctrl.ControlID = "ASPxComboBox1"
        ctrl.Name = "comp_id"
        ctrl.PropertyName = "Value"
        ctrl.Type = Global.System.TypeCode.Int32
        ctrl.DefaultValue = "-1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control60(ByVal __ctrl As Global.System.Web.UI.WebControls.ParameterCollection)
        Dim compParameter As Global.System.Web.UI.WebControls.ControlParameter = __BuildControl__control61()
        __ctrl.Add(compParameter)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control63() As Global.System.Web.UI.WebControls.Parameter
        Dim ctrl As New Global.System.Web.UI.WebControls.Parameter()
        ctrl.Name = "name"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control64() As Global.System.Web.UI.WebControls.Parameter
        Dim ctrl As New Global.System.Web.UI.WebControls.Parameter()
        ctrl.Name = "address"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control65() As Global.System.Web.UI.WebControls.Parameter
        Dim ctrl As New Global.System.Web.UI.WebControls.Parameter()
        ctrl.Name = "gsm"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control66() As Global.System.Web.UI.WebControls.Parameter
        Dim ctrl As New Global.System.Web.UI.WebControls.Parameter()
        ctrl.Name = "is_active"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control67() As Global.System.Web.UI.WebControls.ControlParameter
        Dim ctrl As New Global.System.Web.UI.WebControls.ControlParameter()
        ctrl.ControlID = "ASPxComboBox1"
        ctrl.Name = "comp_id"
        ctrl.PropertyName = "Value"
        ctrl.Type = Global.System.TypeCode.Int32
        ctrl.DefaultValue = "-1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control68() As Global.System.Web.UI.WebControls.Parameter
        Dim ctrl As New Global.System.Web.UI.WebControls.Parameter()
        ctrl.Name = "p_br_id2"
        ctrl.Type = Global.System.TypeCode.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control62(ByVal __ctrl As Global.System.Web.UI.WebControls.ParameterCollection)
        Dim nameParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control63()
        __ctrl.Add(nameParameter)
        Dim addressParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control64()
        __ctrl.Add(addressParameter)
        Dim phoneParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control65()
        __ctrl.Add(phoneParameter)
        Dim activeParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control66()
        __ctrl.Add(activeParameter)
        Dim compParameter As Global.System.Web.UI.WebControls.ControlParameter = __BuildControl__control67()
        __ctrl.Add(compParameter)
        Dim branchParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control68()
        __ctrl.Add(branchParameter)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control70() As Global.System.Web.UI.WebControls.Parameter
        Dim ctrl As New Global.System.Web.UI.WebControls.Parameter()
        ctrl.Name = "name"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control71() As Global.System.Web.UI.WebControls.Parameter
        Dim ctrl As New Global.System.Web.UI.WebControls.Parameter()
        ctrl.Name = "address"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control72() As Global.System.Web.UI.WebControls.Parameter
        Dim ctrl As New Global.System.Web.UI.WebControls.Parameter()
        ctrl.Name = "gsm"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control73() As Global.System.Web.UI.WebControls.Parameter
        Dim ctrl As New Global.System.Web.UI.WebControls.Parameter()
        ctrl.Name = "is_active"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control74() As Global.System.Web.UI.WebControls.Parameter
        Dim ctrl As New Global.System.Web.UI.WebControls.Parameter()
        ctrl.Name = "id"
        ctrl.Type = Global.System.TypeCode.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control75() As Global.System.Web.UI.WebControls.Parameter
        Dim ctrl As New Global.System.Web.UI.WebControls.Parameter()
        ctrl.Name = "p_br_id2"
        ctrl.Type = Global.System.TypeCode.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control69(ByVal __ctrl As Global.System.Web.UI.WebControls.ParameterCollection)
        Dim nameParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control70()
        __ctrl.Add(nameParameter)
        Dim addressParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control71()
        __ctrl.Add(addressParameter)
        Dim phoneParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control72()
        __ctrl.Add(phoneParameter)
        Dim activeParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control73()
        __ctrl.Add(activeParameter)
        Dim idParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control74()
        __ctrl.Add(idParameter)
        Dim branchParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control75()
        __ctrl.Add(branchParameter)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource_branch() As Global.System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As New Global.System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource_branch = ctrl
        ctrl.ID = "SqlDataSource_branch"
        ctrl.SelectCommand = "select a.*,COALESCE(a.p_br_id,a.id) p_br_id2 from branches a where comp_id=@comp_id  order by id"
        ctrl.InsertCommand = "insert into branches(name,address,gsm,is_active,comp_id,p_br_id) values(@name,@address,@gsm,@is_active,@comp_id,@p_br_id2)"
        ctrl.UpdateCommand = "update branches set name=@name,address=@address,gsm=@gsm,is_active=@is_active,p_br_id=@p_br_id2 where id=@id"
        __BuildControl__control60(ctrl.SelectParameters)
        __BuildControl__control62(ctrl.InsertParameters)
        __BuildControl__control69(ctrl.UpdateParameters)
        ctrl.ProviderName = Global.System.Convert.ToString(Global.System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control77() As Global.System.Web.UI.WebControls.ControlParameter
        Dim ctrl As New Global.System.Web.UI.WebControls.ControlParameter()
        ctrl.ControlID = "ASPxComboBox1"
        ctrl.Name = "comp_id"
        ctrl.PropertyName = "Value"
        ctrl.Type = Global.System.TypeCode.Int32
        ctrl.DefaultValue = "-1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control76(ByVal __ctrl As Global.System.Web.UI.WebControls.ParameterCollection)
        Dim compParameter As Global.System.Web.UI.WebControls.ControlParameter = __BuildControl__control77()
        __ctrl.Add(compParameter)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource_p_br_id() As Global.System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As New Global.System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource_p_br_id = ctrl
        ctrl.ID = "SqlDataSource_p_br_id"
        ctrl.SelectCommand = "select * from branches where comp_id=@comp_id and COALESCE(p_br_id,id)=id  order by id"
        __BuildControl__control76(ctrl.SelectParameters)
        ctrl.ProviderName = Global.System.Convert.ToString(Global.System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control4() As Global.DevExpress.Web.ContentControl
        Dim ctrl As New Global.DevExpress.Web.ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & StrDup(3, vbTab) & vbCrLf & StrDup(4, vbTab)))
        Dim exporterControl As Global.DevExpress.Web.ASPxGridViewExporter = __BuildControlExporter()
        parser.AddParsedSubObject(exporterControl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf &
            StrDup(4, vbTab) & "<div class=""row align-items-start"" dir=""rtl"">" & vbCrLf &
            StrDup(5, vbTab) & "<div class=""col-auto d-flex justify-content-center pt-2"">" & vbCrLf &
            StrDup(6, vbTab)))
        Dim titleLabel As Global.DevExpress.Web.ASPxLabel = __BuildControlcomp_title()
        parser.AddParsedSubObject(titleLabel)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf &
            StrDup(6, vbTab) & "</div>" & vbCrLf &
            StrDup(5, vbTab) & "<div class=""col-4 d-flex justify-content-center"">" & vbCrLf & vbCrLf &
            StrDup(4, vbTab)))
        Dim companyCombo As Global.DevExpress.Web.Bootstrap.BootstrapComboBox = __BuildControlASPxComboBox1()
        parser.AddParsedSubObject(companyCombo)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf &
            StrDup(4, vbTab) & vbCrLf &
            StrDup(5, vbTab) & "</div>" & vbCrLf &
            StrDup(4, vbTab) & "</div>" & vbCrLf &
            StrDup(4, vbTab)))
        Dim companiesSource As Global.System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource_comps()
        parser.AddParsedSubObject(companiesSource)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf &
            StrDup(4, vbTab) & vbCrLf &
            StrDup(4, vbTab) & "<div class=""row"" " & vbCrLf &
            StrDup(5, vbTab) & "id=""container""" & vbCrLf &
            StrDup(5, vbTab) & ">" & vbCrLf & vbCrLf &
            StrDup(5, vbTab) & "<div class=""col w-100 m-0 p-0"" dir=""rtl""  >" & vbCrLf &
            StrDup(4, vbTab)))
        Dim grid As Global.DevExpress.Web.Bootstrap.BootstrapGridView = __BuildControlASPxGridView1()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf &
            StrDup(6, vbTab) & "</div>" & vbCrLf & vbCrLf &
            StrDup(4, vbTab) & "</div>" & vbCrLf &
            StrDup(4, vbTab) & " "))
        Dim branchSource As Global.System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource_branch()
        parser.AddParsedSubObject(branchSource)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & StrDup(4, vbTab)))
        Dim parentBranchSource As Global.System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource_p_br_id()
        parser.AddParsedSubObject(parentBranchSource)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & StrDup(4, vbTab) & vbCrLf & StrDup(3, vbTab)))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control3(ByVal __ctrl As Global.DevExpress.Web.ContentControlCollection)
        Dim content As Global.DevExpress.Web.ContentControl = __BuildControl__control4()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlASPxCallbackPanel1() As Global.DevExpress.Web.Bootstrap.BootstrapCallbackPanel
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapCallbackPanel()
        ASPxCallbackPanel1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxCallbackPanel1"
        ctrl.ClientInstanceName = "ASPxCallbackPanel1"
        __BuildControl__control2(ctrl.ClientSideEvents)
        __BuildControl__control3(ctrl.ContentCollection)
        RemoveHandler ctrl.Callback, AddressOf Me.ASPxCallbackPanel1_Callback
        AddHandler ctrl.Callback, AddressOf Me.ASPxCallbackPanel1_Callback
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_stock_list_ascx)
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(73124, 576, True))
        Dim callbackPanel As Global.DevExpress.Web.Bootstrap.BootstrapCallbackPanel = __BuildControlASPxCallbackPanel1()
        parser.AddParsedSubObject(callbackPanel)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & "</div>" & vbCrLf & vbCrLf & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
