Option Strict On
Option Explicit On

Imports DortenorWA.userControls
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Global.ASP
Public Class usercontrols_account_list_ascx
    Inherits Global.userControls_account_list

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    <DebuggerNonUserCode>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/account_list.ascx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            __initialized = True
        End If
    End Sub

    Protected Shadows ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected Shadows ReadOnly Property ApplicationInstance() As global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    <DebuggerNonUserCode>
    Private Function __BuildControlExporter() As ASPxGridViewExporter
        Dim __ctrl As New ASPxGridViewExporter()
        Exporter = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "Exporter"
        __ctrl.GridViewID = "ASPxGridView1"
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control2(ByVal __ctrl As BootstrapGridViewTextSettings)
        __ctrl.CommandClearFilter = "إلغاء الفلتر"
        __ctrl.SearchPanelEditorNullText = "بحث ..."
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control3(ByVal __ctrl As BootstrapGridViewClientSideEvents)
        __ctrl.ToolbarItemClick = "OnToolbarItemClick"
        __ctrl.RowDblClick = "function(s, e) {" & vbCrLf & "ASPxGridView1.PerformCallback(1);" & vbTab & vbCrLf & "}"
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control7() As BootstrapGridViewCommandColumn
        Dim __ctrl As New BootstrapGridViewCommandColumn()
        __ctrl.ShowNewButtonInHeader = True
        __ctrl.VisibleIndex = 0
        __ctrl.Visible = False
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control8() As BootstrapGridViewTextColumn
        Dim __ctrl As New BootstrapGridViewTextColumn()
        __ctrl.Caption = "id_no"
        __ctrl.FieldName = "id_no"
        __ctrl.VisibleIndex = 1
        __ctrl.Visible = False
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control9() As BootstrapGridViewTextColumn
        Dim __ctrl As New BootstrapGridViewTextColumn()
        __ctrl.Caption = "id"
        __ctrl.FieldName = "id"
        __ctrl.VisibleIndex = 1
        __ctrl.Visible = False
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control11(ByVal __ctrl As BootstrapGridColumnEditFormSettings)
        __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control10() As BootstrapGridViewTextColumn
        Dim __ctrl As New BootstrapGridViewTextColumn()
        __ctrl.FieldName = "acc_id"
        __ctrl.ReadOnly = True
        __ctrl.VisibleIndex = 1
        __ctrl.Caption = "id"
        __ctrl.Visible = False
        __BuildControl__control11(__ctrl.SettingsEditForm)
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control15(ByVal __ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control14(ByVal __ctrl As BootstrapEditorValidationSettings)
        __BuildControl__control15(DirectCast(__ctrl, DevExpress.Web.ValidationSettings).RequiredField)
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control13(ByVal __ctrl As BootstrapTextBoxProperties)
        __BuildControl__control14(__ctrl.ValidationSettings)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control12() As BootstrapGridViewTextColumn
        Dim __ctrl As New BootstrapGridViewTextColumn()
        __ctrl.FieldName = "cus_name"
        __ctrl.VisibleIndex = 1
        __ctrl.Caption = "إسم الحساب"
        __BuildControl__control13(__ctrl.PropertiesTextEdit)
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control18() As BootstrapGridViewTextColumn
        Dim __ctrl As New BootstrapGridViewTextColumn()
        __ctrl.Caption = "مدين"
        __ctrl.FieldName = "cr1"
        __ctrl.VisibleIndex = 0
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control19() As BootstrapGridViewTextColumn
        Dim __ctrl As New BootstrapGridViewTextColumn()
        __ctrl.FieldName = "db1"
        __ctrl.VisibleIndex = 1
        __ctrl.Caption = "دائن"
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control17(ByVal __ctrl As BootstrapGridViewColumnCollection)
        Dim __ctrl1 As BootstrapGridViewTextColumn = __BuildControl__control18()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As BootstrapGridViewTextColumn = __BuildControl__control19()
        __ctrl.Add(__ctrl2)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control16() As BootstrapGridViewBandColumn
        Dim __ctrl As New BootstrapGridViewBandColumn()
        __ctrl.Caption = "رصيد سابق"
        __ctrl.VisibleIndex = 5
        __ctrl.CssClasses.HeaderCell = "text-center"
        __BuildControl__control17(__ctrl.Columns)
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control22() As BootstrapGridViewTextColumn
        Dim __ctrl As New BootstrapGridViewTextColumn()
        __ctrl.Caption = "مدين"
        __ctrl.FieldName = "cr_"
        __ctrl.VisibleIndex = 0
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control23() As BootstrapGridViewTextColumn
        Dim __ctrl As New BootstrapGridViewTextColumn()
        __ctrl.FieldName = "db_"
        __ctrl.VisibleIndex = 1
        __ctrl.Caption = "دائن"
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control21(ByVal __ctrl As BootstrapGridViewColumnCollection)
        Dim __ctrl1 As BootstrapGridViewTextColumn = __BuildControl__control22()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As BootstrapGridViewTextColumn = __BuildControl__control23()
        __ctrl.Add(__ctrl2)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control20() As BootstrapGridViewBandColumn
        Dim __ctrl As New BootstrapGridViewBandColumn()
        __ctrl.Caption = "حركة الفترة"
        __ctrl.VisibleIndex = 6
        __ctrl.CssClasses.HeaderCell = "text-center"
        __BuildControl__control21(__ctrl.Columns)
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control24() As BootstrapGridViewTextColumn
        Dim __ctrl As New BootstrapGridViewTextColumn()
        __ctrl.Caption = "الرصيد"
        __ctrl.FieldName = "net_bal"
        __ctrl.VisibleIndex = 7
        __ctrl.CssClasses.HeaderCell = "text-center"
        __ctrl.CssClasses.DataCell = "text-center"
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control25() As BootstrapGridViewTextColumn
        Dim __ctrl As New BootstrapGridViewTextColumn()
        __ctrl.Caption = "التلفون"
        __ctrl.FieldName = "cus_gsm"
        __ctrl.VisibleIndex = 3
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control28(ByVal __ctrl As ComboBoxClientSideEvents)
        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf & "onChangeParentType();" & vbTab & vbCrLf & "}"
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control30(ByVal __ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control29(ByVal __ctrl As BootstrapEditorValidationSettings)
        __BuildControl__control30(DirectCast(__ctrl, DevExpress.Web.ValidationSettings).RequiredField)
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control27(ByVal __ctrl As BootstrapComboBoxProperties)
        __ctrl.DataSourceID = "SqlDataSource_account_parent"
        __ctrl.TextField = "name"
        __ctrl.ValueField = "id"
        __ctrl.ClientInstanceName = "parent_id"
        __BuildControl__control28(DirectCast(__ctrl, ComboBoxProperties).ClientSideEvents)
        __BuildControl__control29(__ctrl.ValidationSettings)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control26() As BootstrapGridViewComboBoxColumn
        Dim __ctrl As New BootstrapGridViewComboBoxColumn()
        __ctrl.Caption = "الحساب الرئيسي"
        __ctrl.FieldName = "p_name"
        __ctrl.VisibleIndex = 2
        __BuildControl__control27(__ctrl.PropertiesComboBox)
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control34() As BootstrapListEditItem
        Dim __ctrl As New BootstrapListEditItem()
        __ctrl.Text = "رئيسي"
        __ctrl.ValueString = "0"
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control35() As BootstrapListEditItem
        Dim __ctrl As New BootstrapListEditItem()
        __ctrl.Text = "فرعي"
        __ctrl.ValueString = "1"
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control33(ByVal __ctrl As BootstrapListEditItemCollection)
        Dim __ctrl1 As BootstrapListEditItem = __BuildControl__control34()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As BootstrapListEditItem = __BuildControl__control35()
        __ctrl.Add(__ctrl2)
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control36(ByVal __ctrl As ComboBoxClientSideEvents)
        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf & "onChangeParentType();" & vbTab & vbCrLf & "}"
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control38(ByVal __ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control37(ByVal __ctrl As BootstrapEditorValidationSettings)
        __BuildControl__control38(DirectCast(__ctrl, DevExpress.Web.ValidationSettings).RequiredField)
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control32(ByVal __ctrl As BootstrapComboBoxProperties)
        __ctrl.ClientInstanceName = "acc_type"
        __BuildControl__control33(__ctrl.Items)
        __BuildControl__control36(DirectCast(__ctrl, ComboBoxProperties).ClientSideEvents)
        __BuildControl__control37(__ctrl.ValidationSettings)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control31() As BootstrapGridViewComboBoxColumn
        Dim __ctrl As New BootstrapGridViewComboBoxColumn()
        __ctrl.Caption = "العملة"
        __ctrl.FieldName = "curr"
        __ctrl.VisibleIndex = 4
        __BuildControl__control32(__ctrl.PropertiesComboBox)
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control42(ByVal __ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control41(ByVal __ctrl As BootstrapEditorValidationSettings)
        __BuildControl__control42(DirectCast(__ctrl, DevExpress.Web.ValidationSettings).RequiredField)
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control40(ByVal __ctrl As BootstrapTextBoxProperties)
        __BuildControl__control41(__ctrl.ValidationSettings)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control39() As BootstrapGridViewTextColumn
        Dim __ctrl As New BootstrapGridViewTextColumn()
        __ctrl.Caption = "رقم الحساب"
        __ctrl.FieldName = "acc_no"
        __ctrl.VisibleIndex = 0
        __ctrl.Name = "acc_no"
        __BuildControl__control40(__ctrl.PropertiesTextEdit)
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control6(ByVal __ctrl As BootstrapGridViewColumnCollection)
        Dim __ctrl1 As BootstrapGridViewCommandColumn = __BuildControl__control7()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As BootstrapGridViewTextColumn = __BuildControl__control8()
        __ctrl.Add(__ctrl2)
        Dim __ctrl3 As BootstrapGridViewTextColumn = __BuildControl__control9()
        __ctrl.Add(__ctrl3)
        Dim __ctrl4 As BootstrapGridViewTextColumn = __BuildControl__control10()
        __ctrl.Add(__ctrl4)
        Dim __ctrl5 As BootstrapGridViewTextColumn = __BuildControl__control12()
        __ctrl.Add(__ctrl5)
        Dim __ctrl6 As BootstrapGridViewBandColumn = __BuildControl__control16()
        __ctrl.Add(__ctrl6)
        Dim __ctrl7 As BootstrapGridViewBandColumn = __BuildControl__control20()
        __ctrl.Add(__ctrl7)
        Dim __ctrl8 As BootstrapGridViewTextColumn = __BuildControl__control24()
        __ctrl.Add(__ctrl8)
        Dim __ctrl9 As BootstrapGridViewTextColumn = __BuildControl__control25()
        __ctrl.Add(__ctrl9)
        Dim __ctrl10 As BootstrapGridViewComboBoxColumn = __BuildControl__control26()
        __ctrl.Add(__ctrl10)
        Dim __ctrl11 As BootstrapGridViewComboBoxColumn = __BuildControl__control31()
        __ctrl.Add(__ctrl11)
        Dim __ctrl12 As BootstrapGridViewTextColumn = __BuildControl__control39()
        __ctrl.Add(__ctrl12)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control5() As BootstrapGridViewBandColumn
        Dim __ctrl As New BootstrapGridViewBandColumn()
        __ctrl.Caption = "تقرير حركة الحسابات"
        __ctrl.Name = "title"
        __ctrl.VisibleIndex = 0
        __ctrl.CssClasses.HeaderCell = "text-center text-bold"
        __BuildControl__control6(__ctrl.Columns)
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control4(ByVal __ctrl As BootstrapGridViewColumnCollection)
        Dim __ctrl1 As BootstrapGridViewBandColumn = __BuildControl__control5()
        __ctrl.Add(__ctrl1)
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control43(ByVal __ctrl As ASPxGridViewDetailSettings)
        __ctrl.AllowOnlyOneMasterRowExpanded = True
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control45() As GridViewFormatConditionIconSet
        Dim __ctrl As New GridViewFormatConditionIconSet()
        __ctrl.FieldName = "net_bal"
        __ctrl.Format = CType(20, GridConditionIconSetFormat)
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control44(ByVal __ctrl As GridViewFormatConditionCollection)
        Dim __ctrl1 As GridViewFormatConditionIconSet = __BuildControl__control45()
        __ctrl.Add(__ctrl1)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control49() As BootstrapGridViewToolbarItem
        Dim __ctrl As New BootstrapGridViewToolbarItem()
        __ctrl.Name = "New"
        __ctrl.Text = "إضافة قيد"
        __ctrl.IconCssClass = "fa fa-plus"
        __ctrl.BeginGroup = True
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control50() As BootstrapGridViewToolbarItem
        Dim __ctrl As New BootstrapGridViewToolbarItem()
        __ctrl.Name = "Edit"
        __ctrl.Text = "كشف حساب"
        __ctrl.BeginGroup = True
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control54(ByVal __ctrl As BootstrapClearButton)
        __ctrl.DisplayMode = ClearButtonDisplayMode.Never
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control55(ByVal __ctrl As ButtonEditClientSideEvents)
        __ctrl.ButtonClick = "function(s,e) { search(e); }"
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control57() As BootstrapEditButton
        Dim __ctrl As New BootstrapEditButton()
        __ctrl.IconCssClass = "fa fa-search text-dark"
        __ctrl.ButtonCssClass = "bg-light border-0 p-1"
        __ctrl.Visible = False
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control56(ByVal __ctrl As BootstrapEditButtonCollection)
        Dim __ctrl1 As BootstrapEditButton = __BuildControl__control57()
        __ctrl.Add(__ctrl1)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control53() As BootstrapButtonEdit
        Dim __ctrl As New BootstrapButtonEdit()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "tbToolbarSearch"
        __ctrl.Width = New Unit(150.0R, UnitType.Pixel)
        __ctrl.NullText = "بحث ..."
        __BuildControl__control54(__ctrl.ClearButton)
        __BuildControl__control55(DirectCast(__ctrl, ASPxButtonEdit).ClientSideEvents)
        __BuildControl__control56(__ctrl.Buttons)
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control52(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 12)))
        Dim __ctrl1 As BootstrapButtonEdit = __BuildControl__control53()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & New String(ControlChars.Tab, 11)))
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control51() As BootstrapGridViewToolbarItem
        Dim __ctrl As New BootstrapGridViewToolbarItem()
        __ctrl.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control52))
        __ctrl.BeginGroup = True
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control58() As BootstrapGridViewToolbarItem
        Dim __ctrl As New BootstrapGridViewToolbarItem()
        __ctrl.Command = BootstrapGridViewToolbarCommand.Custom
        __ctrl.Text = "PDF"
        __ctrl.Name = "ExportToPDF"
        __ctrl.BeginGroup = True
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control59() As BootstrapGridViewToolbarItem
        Dim __ctrl As New BootstrapGridViewToolbarItem()
        __ctrl.Command = BootstrapGridViewToolbarCommand.Custom
        __ctrl.Text = "Excel"
        __ctrl.BeginGroup = True
        __ctrl.Name = "ExportToXLSX"
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control60() As BootstrapGridViewToolbarItem
        Dim __ctrl As New BootstrapGridViewToolbarItem()
        __ctrl.Name = "Import"
        __ctrl.Text = "إستيراد من إكسل"
        __ctrl.BeginGroup = True
        __ctrl.IconCssClass = "fa fa-upload"
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control63() As BootstrapDateEdit
        Dim __ctrl As New BootstrapDateEdit()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "f_date_"
        __ctrl.ClientInstanceName = "f_date_"
        __ctrl.Width = New Unit(150.0R, UnitType.Pixel)
        __ctrl.NullText = "من تاريخ"
        __ctrl.EditFormatString = "yyyy-MM-dd"
        __ctrl.DisplayFormatString = "yyyy-MM-dd"
        __ctrl.HelpTextSettings.Position = CType(3, HelpTextPosition)
        RemoveHandler __ctrl.Init, AddressOf MyBase.f_date__Load
        AddHandler __ctrl.Init, AddressOf MyBase.f_date__Load
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control62(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div dir=""ltr"">" & vbCrLf & vbCrLf & "                           " & vbCrLf & "                            "))
        Dim __ctrl1 As BootstrapDateEdit = __BuildControl__control63()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                        "))
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control61() As BootstrapGridViewToolbarItem
        Dim __ctrl As New BootstrapGridViewToolbarItem()
        __ctrl.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control62))
        __ctrl.Name = "f_date"
        __ctrl.BeginGroup = True
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control66() As BootstrapDateEdit
        Dim __ctrl As New BootstrapDateEdit()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "t_date"
        __ctrl.NullText = "إلى تاريخ"
        __ctrl.Width = New Unit(150.0R, UnitType.Pixel)
        __ctrl.EditFormatString = "yyyy-MM-dd"
        __ctrl.DisplayFormatString = "yyyy-MM-dd"
        __ctrl.HelpTextSettings.Position = CType(3, HelpTextPosition)
        RemoveHandler __ctrl.Init, AddressOf MyBase.t_date_Load
        AddHandler __ctrl.Init, AddressOf MyBase.t_date_Load
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control65(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim __ctrl1 As BootstrapDateEdit = __BuildControl__control66()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                           " & vbCrLf & "                        "))
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control64() As BootstrapGridViewToolbarItem
        Dim __ctrl As New BootstrapGridViewToolbarItem()
        __ctrl.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control65))
        __ctrl.Name = "t_date"
        __ctrl.BeginGroup = True
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control67() As BootstrapGridViewToolbarItem
        Dim __ctrl As New BootstrapGridViewToolbarItem()
        __ctrl.Command = BootstrapGridViewToolbarCommand.Refresh
        __ctrl.BeginGroup = True
        __ctrl.Text = "تحديث"
        __ctrl.DisplayMode = CType(1, GridToolbarItemDisplayMode)
        __ctrl.CssClass = "mx-1"
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control68() As BootstrapGridViewToolbarItem
        Dim __ctrl As New BootstrapGridViewToolbarItem()
        __ctrl.Command = BootstrapGridViewToolbarCommand.Delete
        __ctrl.Name = "Delete"
        __ctrl.Text = "حذف"
        __ctrl.Visible = False
        __ctrl.BeginGroup = True
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control48(ByVal __ctrl As BootstrapGridViewToolbarItemCollection)
        Dim __ctrl1 As BootstrapGridViewToolbarItem = __BuildControl__control49()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As BootstrapGridViewToolbarItem = __BuildControl__control50()
        __ctrl.Add(__ctrl2)
        Dim __ctrl3 As BootstrapGridViewToolbarItem = __BuildControl__control51()
        __ctrl.Add(__ctrl3)
        Dim __ctrl4 As BootstrapGridViewToolbarItem = __BuildControl__control58()
        __ctrl.Add(__ctrl4)
        Dim __ctrl5 As BootstrapGridViewToolbarItem = __BuildControl__control59()
        __ctrl.Add(__ctrl5)
        Dim __ctrl6 As BootstrapGridViewToolbarItem = __BuildControl__control60()
        __ctrl.Add(__ctrl6)
        Dim __ctrl7 As BootstrapGridViewToolbarItem = __BuildControl__control61()
        __ctrl.Add(__ctrl7)
        Dim __ctrl8 As BootstrapGridViewToolbarItem = __BuildControl__control64()
        __ctrl.Add(__ctrl8)
        Dim __ctrl9 As BootstrapGridViewToolbarItem = __BuildControl__control67()
        __ctrl.Add(__ctrl9)
        Dim __ctrl10 As BootstrapGridViewToolbarItem = __BuildControl__control68()
        __ctrl.Add(__ctrl10)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control47() As BootstrapGridViewToolbar
        Dim __ctrl As New BootstrapGridViewToolbar()
        __ctrl.Name = "toolbar"
        __ctrl.Position = GridToolbarPosition.Top
        __ctrl.ShowInsidePanel = True
        __BuildControl__control48(__ctrl.Items)
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control46(ByVal __ctrl As BootstrapGridViewToolbarCollection)
        Dim __ctrl1 As BootstrapGridViewToolbar = __BuildControl__control47()
        __ctrl.Add(__ctrl1)
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control69(ByVal __ctrl As ASPxGridViewSearchPanelSettings)
        __ctrl.CustomEditorID = "tbToolbarSearch"
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control70(ByVal __ctrl As BootstrapGridViewClientSideEvents)
        __ctrl.ToolbarItemClick = "OnToolbarItemClick"
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control73() As BootstrapGridViewTemplateReplacement
        Dim __ctrl As New BootstrapGridViewTemplateReplacement()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ReplacementType = CType(3, GridViewTemplateReplacementType)
        __ctrl.ID = "ASPxGridViewTemplateReplacement3"
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control74() As BootstrapGridViewTemplateReplacement
        Dim __ctrl As New BootstrapGridViewTemplateReplacement()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "ASPxGridViewTemplateReplacement1"
        __ctrl.ReplacementType = CType(2, GridViewTemplateReplacementType)
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control75() As BootstrapGridViewTemplateReplacement
        Dim __ctrl As New BootstrapGridViewTemplateReplacement()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "ASPxGridViewTemplateReplacement2"
        __ctrl.ReplacementType = CType(1, GridViewTemplateReplacementType)
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control72(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <table style=""width: 100%"">" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td>" & vbCrLf & "                            "))
        Dim __ctrl1 As BootstrapGridViewTemplateReplacement = __BuildControl__control73()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(18166, 386, True))
        Dim __ctrl2 As BootstrapGridViewTemplateReplacement = __BuildControl__control74()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td width=""30%"" align=""center"">" & vbCrLf & "                                "))
        Dim __ctrl3 As BootstrapGridViewTemplateReplacement = __BuildControl__control75()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(18552, 284, True))
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control71(ByVal __ctrl As BootstrapGridViewTemplates)
        __ctrl.EditForm = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control72), Nothing)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlASPxGridView1() As BootstrapGridView
        Dim __ctrl As New BootstrapGridView()
        ASPxGridView1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "ASPxGridView1"
        __ctrl.AutoGenerateColumns = False
        __ctrl.ClientInstanceName = "ASPxGridView1"
        __ctrl.KeyFieldName = "id_no;id;name"
        __ctrl.DataSourceID = "SqlDataSource1"
        __BuildControl__control2(__ctrl.SettingsText)
        __BuildControl__control3(__ctrl.ClientSideEvents)
        __BuildControl__control70(__ctrl.ClientSideEvents)
        __BuildControl__control4(__ctrl.Columns)
        __BuildControl__control43(DirectCast(__ctrl, ASPxGridView).SettingsDetail)
        __BuildControl__control44(DirectCast(__ctrl, ASPxGridView).FormatConditions)
        __BuildControl__control46(__ctrl.Toolbars)
        __BuildControl__control69(DirectCast(__ctrl, ASPxGridView).SettingsSearchPanel)
        __BuildControl__control71(__ctrl.Templates)
        RemoveHandler __ctrl.ToolbarItemClick, AddressOf MyBase.ASPxGridView1_ToolbarItemClick
        AddHandler __ctrl.ToolbarItemClick, AddressOf MyBase.ASPxGridView1_ToolbarItemClick
        RemoveHandler __ctrl.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        AddHandler __ctrl.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        RemoveHandler __ctrl.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        AddHandler __ctrl.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        RemoveHandler __ctrl.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
        AddHandler __ctrl.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control77() As SessionParameter
        Dim __ctrl As New SessionParameter()
        __ctrl.Name = "comp_id"
        __ctrl.SessionField = "comp_id"
        __ctrl.DefaultValue = "-1"
        __ctrl.DbType = DbType.Int32
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control78() As Parameter
        Dim __ctrl As New Parameter()
        __ctrl.Name = "f_date"
        __ctrl.DefaultValue = "%"
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control79() As Parameter
        Dim __ctrl As New Parameter()
        __ctrl.Name = "t_date"
        __ctrl.DefaultValue = "%"
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control80() As SessionParameter
        Dim __ctrl As New SessionParameter()
        __ctrl.Name = "comp_id"
        __ctrl.SessionField = "comp_id"
        __ctrl.DefaultValue = "-1"
        __ctrl.DbType = DbType.Int32
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control76(ByVal __ctrl As ParameterCollection)
        Dim __ctrl1 As SessionParameter = __BuildControl__control77()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As Parameter = __BuildControl__control78()
        __ctrl.Add(__ctrl2)
        Dim __ctrl3 As Parameter = __BuildControl__control79()
        __ctrl.Add(__ctrl3)
        Dim __ctrl4 As SessionParameter = __BuildControl__control80()
        __ctrl.Add(__ctrl4)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource1() As SqlDataSource
        Dim __ctrl As New SqlDataSource()
        SqlDataSource1 = __ctrl
        __ctrl.ID = "SqlDataSource1"
        __ctrl.SelectCommand = "select a.*,COALESCE(round(a.balance+a.cr1-a.db1,3),0) as net_bal,b.acc_no" & vbCrLf &
            "                ,b.name cus_name,b.gsm cus_gsm,(select f.name from account_tree f where f.id=b.acc_p_id) p_name" & vbCrLf &
            "                ,round(a.cr,3) as cr_,round(a.db,3) as db_" & vbCrLf &
            "                from get_total_accounts_report2(@comp_id,@f_date,@t_date) a right join customers b " & vbCrLf &
            "                on ( a.id_no=b.id_no )" & vbCrLf &
            "                where b.comp_id=@comp_id "
        __BuildControl__control76(__ctrl.SelectParameters)
        __ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource_account_parent() As SqlDataSource
        Dim __ctrl As New SqlDataSource()
        SqlDataSource_account_parent = __ctrl
        __ctrl.ID = "SqlDataSource_account_parent"
        __ctrl.SelectCommand = "select id,name from account_tree order by id::text"
        __ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control82() As SessionParameter
        Dim __ctrl As New SessionParameter()
        __ctrl.DefaultValue = "0"
        __ctrl.Name = "comp_id"
        __ctrl.SessionField = "comp_id"
        __ctrl.DbType = DbType.Int32
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control83() As SessionParameter
        Dim __ctrl As New SessionParameter()
        __ctrl.DefaultValue = "-1"
        __ctrl.Name = "user_id"
        __ctrl.SessionField = "user_id"
        __ctrl.DbType = DbType.Int32
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control81(ByVal __ctrl As ParameterCollection)
        Dim __ctrl1 As SessionParameter = __BuildControl__control82()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As SessionParameter = __BuildControl__control83()
        __ctrl.Add(__ctrl2)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource_comps() As SqlDataSource
        Dim __ctrl As New SqlDataSource()
        SqlDataSource_comps = __ctrl
        __ctrl.ID = "SqlDataSource_comps"
        __ctrl.SelectCommand = "select id,name from companies " & vbCrLf & "where id=@comp_id or 0=@user_id" & vbCrLf & "order by id"
        __BuildControl__control81(__ctrl.SelectParameters)
        __ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_account_list_ascx)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(18836, 2579, True))
        Dim __ctrl1 As ASPxGridViewExporter = __BuildControlExporter()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "            "))
        Dim __ctrl2 As BootstrapGridView = __BuildControlASPxGridView1()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   " & vbCrLf & "            "))
        Dim __ctrl3 As SqlDataSource = __BuildControlSqlDataSource1()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim __ctrl4 As SqlDataSource = __BuildControlSqlDataSource_account_parent()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "        "))
        Dim __ctrl5 As SqlDataSource = __BuildControlSqlDataSource_comps()
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "</div>" & vbCrLf & "                    </div>" & vbCrLf & "    </div>"))
    End Sub

    <DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub

End Class
End Namespace
