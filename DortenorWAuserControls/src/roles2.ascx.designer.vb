Option Strict On
Option Explicit On

Imports DortenorWA.userControls
Namespace Global.ASP
Public Class usercontrols_roles2_ascx
    Inherits Global.userControls_roles2

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/roles2.ascx"
        If Not usercontrols_roles2_ascx.__initialized Then
            usercontrols_roles2_ascx.__stringResource = Me.ReadStringResource()
            usercontrols_roles2_ascx.__initialized = True
        End If
    End Sub

    '''<summary>
    '''Profile property.
    '''</summary>
    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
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

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapCallbackPanelClientSideEvents)
        __ctrl.EndCallback = "function(s, e) {" & vbCrLf & "if(s.cpRefresh)" & vbCrLf & "{" & vbCrLf & "//alert(s.cpRefresh+':'+rbl.GetValue());" & vbCrLf & "//ASPxGridView1.Refresh();" & vbCrLf & "location.reload();" & vbCrLf & "//location.reload();" & vbCrLf & "grid.Refresh();" & vbCrLf & "delete s.cpRefresh;" & vbCrLf & "//CallbackPanel.PerformCallback('refresh');" & vbCrLf & vbCrLf & "}" & vbTab & vbCrLf & "}"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control5(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
        __ctrl.FocusedRowChanged = "function(s, e) {" & vbCrLf & vbTab & vbTab & vbTab & vbCrLf & " CallbackPanel.PerformCallback(0);" & vbCrLf & "//ASPxGridView1.Refresh();" & vbTab & vbTab & vbTab & vbCrLf & "}"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As DevExpress.Web.ASPxGridViewDetailSettings)
        __ctrl.ShowDetailRow = False
        __ctrl.AllowOnlyOneMasterRowExpanded = False
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewBehaviorSettings)
        __ctrl.AllowFocusedRow = True
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn
        Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn()
        __ctrl.Name = "new"
        __ctrl.ShowEditButton = True
        __ctrl.ShowNewButtonInHeader = True
        __ctrl.VisibleIndex = 0
        __ctrl.CssClasses.Cell = "col-auto"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn
        Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn()
        __ctrl.Name = "delete"
        __ctrl.ShowDeleteButton = True
        __ctrl.VisibleIndex = 3
        __ctrl.CssClasses.Cell = "col-auto"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridColumnEditFormSettings)
        __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        __ctrl.FieldName = "id"
        __ctrl.ReadOnly = True
        __ctrl.Visible = False
        __ctrl.VisibleIndex = 1
        Me.__BuildControl__control14(__ctrl.SettingsEditForm)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control17(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        Me.__BuildControl__control18(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control16(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapTextBoxProperties)
        Me.__BuildControl__control17(__ctrl.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control19(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridColumnEditFormSettings)
        __ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        __ctrl.Caption = "إسم المجموعة"
        __ctrl.FieldName = "name"
        __ctrl.CssClasses.DataCell = "w-100"
        __ctrl.CssClasses.EditCell = "w-100"
        __ctrl.VisibleIndex = 2
        Me.__BuildControl__control16(__ctrl.PropertiesTextEdit)
        Me.__BuildControl__control19(__ctrl.SettingsEditForm)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
        Dim __ctrl1 As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn = Me.__BuildControl__control11()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn = Me.__BuildControl__control12()
        __ctrl.Add(__ctrl2)
        Dim __ctrl3 As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control13()
        __ctrl.Add(__ctrl3)
        Dim __ctrl4 As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control15()
        __ctrl.Add(__ctrl4)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn
        Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn()
        __ctrl.Caption = "مجموعات الصلاحية"
        __ctrl.Name = "title"
        __ctrl.VisibleIndex = 0
        Me.__BuildControl__control10(__ctrl.Columns)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control8(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
        Dim __ctrl1 As DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn = Me.__BuildControl__control9()
        __ctrl.Add(__ctrl1)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlBootstrapGridView1() As DevExpress.Web.Bootstrap.BootstrapGridView
        Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridView()
        Me.BootstrapGridView1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "BootstrapGridView1"
        __ctrl.AutoGenerateColumns = False
        __ctrl.DataSourceID = "SqlDataSource_roles2"
        __ctrl.KeyFieldName = "id"
        __ctrl.CssClasses.Control = "w-100"
        __ctrl.Width = New System.Web.UI.WebControls.Unit(100.0R, System.Web.UI.WebControls.UnitType.Percentage)
        __ctrl.CssClasses.HeaderRow = "text-center"
        __ctrl.ClientInstanceName = "BootstrapGridView1"
        Me.__BuildControl__control5(__ctrl.ClientSideEvents)
        Me.__BuildControl__control6(__ctrl.SettingsDetail)
        Me.__BuildControl__control7(__ctrl.SettingsBehavior)
        Me.__BuildControl__control8(__ctrl.Columns)
        RemoveHandler __ctrl.CellEditorInitialize, AddressOf MyBase.BootstrapGridView1_CellEditorInitialize
        AddHandler __ctrl.CellEditorInitialize, AddressOf MyBase.BootstrapGridView1_CellEditorInitialize
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As System.Web.UI.WebControls.Parameter
        Dim __ctrl As New System.Web.UI.WebControls.Parameter()
        __ctrl.Name = "name"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control20(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim __ctrl1 As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control21()
        __ctrl.Add(__ctrl1)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As System.Web.UI.WebControls.Parameter
        Dim __ctrl As New System.Web.UI.WebControls.Parameter()
        __ctrl.Name = "name"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As System.Web.UI.WebControls.Parameter
        Dim __ctrl As New System.Web.UI.WebControls.Parameter()
        __ctrl.Name = "id"
        __ctrl.Type = System.TypeCode.Int32
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control22(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim __ctrl1 As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control23()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control24()
        __ctrl.Add(__ctrl2)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As System.Web.UI.WebControls.Parameter
        Dim __ctrl As New System.Web.UI.WebControls.Parameter()
        __ctrl.Name = "id"
        __ctrl.Type = System.TypeCode.Int32
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control25(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim __ctrl1 As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control26()
        __ctrl.Add(__ctrl1)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_roles2() As System.Web.UI.WebControls.SqlDataSource
        Dim __ctrl As New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource_roles2 = __ctrl
        __ctrl.ID = "SqlDataSource_roles2"
        __ctrl.SelectCommand = "select id,name from roles"
        __ctrl.InsertCommand = "insert into roles(name) values(@name)"
        __ctrl.UpdateCommand = "update roles set name=@name where id=@id and id!=0"
        __ctrl.DeleteCommand = "delete from roles where id=@id and id!=0"
        Me.__BuildControl__control20(__ctrl.InsertParameters)
        Me.__BuildControl__control22(__ctrl.UpdateParameters)
        Me.__BuildControl__control25(__ctrl.DeleteParameters)
        __ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control27(ByVal __ctrl As DevExpress.Web.ASPxGridViewDetailSettings)
        __ctrl.ExportMode = DevExpress.Web.GridViewDetailExportMode.Expanded
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control28(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewDataSecuritySettings)
        __ctrl.AllowEdit = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control29(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewPagerSettings)
        __ctrl.NumericButtonCount = 10
        __ctrl.PageSize = 10
        __ctrl.Visible = True
        __ctrl.Mode = DevExpress.Web.GridViewPagerMode.ShowAllRecords
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control30(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewEditingSettings)
        __ctrl.Mode = DevExpress.Web.GridViewEditingMode.Batch
        __ctrl.BatchEditSettings.AlwaysShowCheckboxesInCheckColumns = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control31(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewTextSettings)
        __ctrl.CommandBatchEditCancel = System.Convert.ToString(MyBase.GetGlobalResourceObject("Resource", "cancel_gv"), System.Globalization.CultureInfo.CurrentCulture)
        __ctrl.CommandBatchEditUpdate = System.Convert.ToString(MyBase.GetGlobalResourceObject("Resource", "save_gv"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control32(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
        __ctrl.RowDblClick = "function(s, e) {" & vbCrLf & "        s.StartEditRow(e.visibleIndex);" & vbCrLf & "    }"
        __ctrl.RowCollapsing = "function(s,e){" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & "e.cancel=true;" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & "}"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn
        Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn()
        __ctrl.VisibleIndex = 0
        __ctrl.Visible = False
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control36(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridColumnEditFormSettings)
        __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        __ctrl.FieldName = "id"
        __ctrl.ReadOnly = True
        __ctrl.VisibleIndex = 1
        __ctrl.Visible = False
        Me.__BuildControl__control36(__ctrl.SettingsEditForm)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control38(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridColumnEditFormSettings)
        __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        __ctrl.FieldName = "p_g_id"
        __ctrl.VisibleIndex = 2
        __ctrl.ReadOnly = True
        __ctrl.Visible = False
        Me.__BuildControl__control38(__ctrl.SettingsEditForm)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control40(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridColumnEditFormSettings)
        __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        __ctrl.FieldName = "page_id"
        __ctrl.VisibleIndex = 3
        __ctrl.Visible = False
        __ctrl.ReadOnly = True
        Me.__BuildControl__control40(__ctrl.SettingsEditForm)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        __ctrl.Caption = " "
        __ctrl.FieldName = "page_group"
        __ctrl.VisibleIndex = 4
        __ctrl.ReadOnly = True
        __ctrl.Visible = False
        __ctrl.GroupIndex = -1
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control43(ByVal __ctrl As System.Web.UI.Control)
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control42() As DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn
        Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn()
        __ctrl.DataItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control43))
        __ctrl.Caption = "الصلاحيات"
        __ctrl.VisibleIndex = 6
        __ctrl.Name = "priv_det"
        __ctrl.Visible = False
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control46() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        __ctrl.Caption = "إسم الشاشة"
        __ctrl.FieldName = "page_name"
        __ctrl.VisibleIndex = 0
        __ctrl.ReadOnly = True
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control47() As DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn
        Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn()
        __ctrl.Caption = "قراءة"
        __ctrl.FieldName = "p1"
        __ctrl.VisibleIndex = 1
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control48() As DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn
        Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn()
        __ctrl.Caption = "إضافة"
        __ctrl.FieldName = "p2"
        __ctrl.VisibleIndex = 2
        __ctrl.CssClasses.DataCell = "text-center"
        __ctrl.CssClasses.HeaderCell = "text-center"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn
        Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn()
        __ctrl.Caption = "تعديل"
        __ctrl.FieldName = "p3"
        __ctrl.VisibleIndex = 3
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control50() As DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn
        Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn()
        __ctrl.Caption = "حذف"
        __ctrl.FieldName = "p4"
        __ctrl.VisibleIndex = 4
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control45(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
        Dim __ctrl1 As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control46()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn = Me.__BuildControl__control47()
        __ctrl.Add(__ctrl2)
        Dim __ctrl3 As DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn = Me.__BuildControl__control48()
        __ctrl.Add(__ctrl3)
        Dim __ctrl4 As DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn = Me.__BuildControl__control49()
        __ctrl.Add(__ctrl4)
        Dim __ctrl5 As DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn = Me.__BuildControl__control50()
        __ctrl.Add(__ctrl5)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn
        Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn()
        __ctrl.Caption = "الصلاحية"
        __ctrl.VisibleIndex = 7
        __ctrl.Name = "priv_col"
        __ctrl.CssClasses.HeaderCell = "text-center"
        Me.__BuildControl__control45(__ctrl.Columns)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control33(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
        Dim __ctrl1 As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn = Me.__BuildControl__control34()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control35()
        __ctrl.Add(__ctrl2)
        Dim __ctrl3 As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control37()
        __ctrl.Add(__ctrl3)
        Dim __ctrl4 As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control39()
        __ctrl.Add(__ctrl4)
        Dim __ctrl5 As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control41()
        __ctrl.Add(__ctrl5)
        Dim __ctrl6 As DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn = Me.__BuildControl__control42()
        __ctrl.Add(__ctrl6)
        Dim __ctrl7 As DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn = Me.__BuildControl__control44()
        __ctrl.Add(__ctrl7)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control52() As DevExpress.Web.GridViewFormatConditionHighlight
        Dim __ctrl As New DevExpress.Web.GridViewFormatConditionHighlight()
        __ctrl.Expression = "[acc_type] = 1"
        __ctrl.FieldName = "acc_type"
        __ctrl.Format = DevExpress.Web.GridConditionHighlightFormat.GreenFillWithDarkGreenText
        __ctrl.ApplyToRow = True
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control51(ByVal __ctrl As DevExpress.Web.GridViewFormatConditionCollection)
        Dim __ctrl1 As DevExpress.Web.GridViewFormatConditionHighlight = Me.__BuildControl__control52()
        __ctrl.Add(__ctrl1)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control56(ByVal __ctrl As DevExpress.Web.ButtonClientSideEvents)
        __ctrl.Click = "function(s, e){  ASPxGridView1.UpdateEdit(); }"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control55() As DevExpress.Web.Bootstrap.BootstrapButton
        Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapButton()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "btnSave"
        __ctrl.ClientInstanceName = "btnSave"
        __ctrl.SettingsBootstrap.RenderOption = DevExpress.Web.Bootstrap.BootstrapRenderOption.Primary
        __ctrl.CssClasses.Icon = "fa fa-save px-1"
        __ctrl.Text = "حفظ "
        __ctrl.AutoPostBack = False
        Me.__BuildControl__control56(__ctrl.ClientSideEvents)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control58(ByVal __ctrl As DevExpress.Web.ButtonClientSideEvents)
        __ctrl.Click = "function(s, e){  ASPxGridView1.CancelEdit(); SetButtonsVisibility(ASPxGridView1); }"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control57() As DevExpress.Web.Bootstrap.BootstrapButton
        Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapButton()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "btnCancel"
        __ctrl.ClientInstanceName = "btnCancel"
        __ctrl.CssClasses.Icon = "fa fa-close"
        __ctrl.Text = "الغاء "
        __ctrl.AutoPostBack = False
        Me.__BuildControl__control58(__ctrl.ClientSideEvents)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control54(ByVal __ctrl As System.Web.UI.Control)
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""row d-flex align-content-center"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-3"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-3"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim __ctrl1 As DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControl__control55()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-3"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim __ctrl2 As DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControl__control57()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control53(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewTemplates)
        __ctrl.StatusBar = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control54))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxGridView1() As DevExpress.Web.Bootstrap.BootstrapGridView
        Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridView()
        Me.ASPxGridView1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "ASPxGridView1"
        __ctrl.AutoGenerateColumns = False
        __ctrl.ClientInstanceName = "ASPxGridView1"
        __ctrl.KeyFieldName = "id"
        __ctrl.DataSourceID = "SqlDataSource1"
        __ctrl.EnableCallBacks = True
        Me.__BuildControl__control27(__ctrl.SettingsDetail)
        Me.__BuildControl__control28(__ctrl.SettingsDataSecurity)
        Me.__BuildControl__control29(__ctrl.SettingsPager)
        Me.__BuildControl__control30(__ctrl.SettingsEditing)
        Me.__BuildControl__control31(__ctrl.SettingsText)
        Me.__BuildControl__control32(__ctrl.ClientSideEvents)
        Me.__BuildControl__control33(__ctrl.Columns)
        Me.__BuildControl__control51(__ctrl.FormatConditions)
        Me.__BuildControl__control53(__ctrl.Templates)
        RemoveHandler __ctrl.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        AddHandler __ctrl.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        RemoveHandler __ctrl.HtmlRowPrepared, AddressOf MyBase.ASPxGridView1_HtmlRowPrepared
        AddHandler __ctrl.HtmlRowPrepared, AddressOf MyBase.ASPxGridView1_HtmlRowPrepared
        RemoveHandler __ctrl.DataBinding, AddressOf MyBase.ASPxGridView1_DataBinding
        AddHandler __ctrl.DataBinding, AddressOf MyBase.ASPxGridView1_DataBinding
        RemoveHandler __ctrl.HtmlDataCellPrepared, AddressOf MyBase.ASPxGridView1_HtmlDataCellPrepared
        AddHandler __ctrl.HtmlDataCellPrepared, AddressOf MyBase.ASPxGridView1_HtmlDataCellPrepared
        RemoveHandler __ctrl.HtmlRowCreated, AddressOf MyBase.ASPxGridView1_HtmlRowCreated
        AddHandler __ctrl.HtmlRowCreated, AddressOf MyBase.ASPxGridView1_HtmlRowCreated
        RemoveHandler __ctrl.DetailRowExpandedChanged, AddressOf MyBase.ASPxGridView1_DetailRowExpandedChanged
        AddHandler __ctrl.DetailRowExpandedChanged, AddressOf MyBase.ASPxGridView1_DetailRowExpandedChanged
        RemoveHandler __ctrl.BatchUpdate, AddressOf MyBase.ASPxGridView1_BatchUpdate
        AddHandler __ctrl.BatchUpdate, AddressOf MyBase.ASPxGridView1_BatchUpdate
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As DevExpress.Web.ContentControl
        Dim __ctrl As New DevExpress.Web.ContentControl()
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""row m-0 p-0 w-100"" dir=""rtl"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-4"" dir=""rtl"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "  "))
        Dim __ctrl1 As DevExpress.Web.Bootstrap.BootstrapGridView = Me.__BuildControlBootstrapGridView1()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "   "))
        Dim __ctrl2 As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_roles2()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "   " & vbCrLf & "  " & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-auto"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim __ctrl3 As DevExpress.Web.Bootstrap.BootstrapGridView = Me.__BuildControlASPxGridView1()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
        Dim __ctrl1 As DevExpress.Web.ContentControl = Me.__BuildControl__control4()
        __ctrl.Add(__ctrl1)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxCallbackPanel1() As DevExpress.Web.Bootstrap.BootstrapCallbackPanel
        Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapCallbackPanel()
        Me.ASPxCallbackPanel1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "ASPxCallbackPanel1"
        __ctrl.ClientInstanceName = "CallbackPanel"
        Me.__BuildControl__control2(__ctrl.ClientSideEvents)
        Me.__BuildControl__control3(__ctrl.ContentCollection)
        RemoveHandler __ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
        AddHandler __ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_roles() As System.Web.UI.WebControls.SqlDataSource
        Dim __ctrl As New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource_roles = __ctrl
        __ctrl.ID = "SqlDataSource_roles"
        __ctrl.SelectCommand = "select id,name from roles order by id"
        __ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control60() As System.Web.UI.WebControls.SessionParameter
        Dim __ctrl As New System.Web.UI.WebControls.SessionParameter()
        __ctrl.DefaultValue = "-1"
        __ctrl.Name = "role_id2"
        __ctrl.SessionField = "role_id2"
        __ctrl.Type = System.TypeCode.Int32
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control59(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim __ctrl1 As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control60()
        __ctrl.Add(__ctrl1)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
        Dim __ctrl As New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource1 = __ctrl
        __ctrl.ID = "SqlDataSource1"
        __ctrl.SelectCommand = vbCrLf & "                select b.id as id, a.id p_g_id,b.id page_id,a.id||'-'||a.name page_group ,b.name page_name," & vbCrLf & "                get_page_priv(b.id,1, @role_id2) p1,get_page_priv(b.id,2, @role_id2) p2," & vbCrLf & "                get_page_priv(b.id,3, @role_id2) p3,get_page_priv(b.id,4, @role_id2) p4" & vbCrLf & "from page_group a,pages b" & vbCrLf & vbCrLf & "where a.id=b.p_g_id " & vbCrLf & "order by a.id,b.id;"
        Me.__BuildControl__control59(__ctrl.SelectParameters)
        __ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control62() As System.Web.UI.WebControls.SessionParameter
        Dim __ctrl As New System.Web.UI.WebControls.SessionParameter()
        __ctrl.DefaultValue = "-1"
        __ctrl.Name = "role_id2"
        __ctrl.SessionField = "role_id2"
        __ctrl.Type = System.TypeCode.Int32
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control63() As System.Web.UI.WebControls.SessionParameter
        Dim __ctrl As New System.Web.UI.WebControls.SessionParameter()
        __ctrl.DefaultValue = "0"
        __ctrl.Name = "page_id"
        __ctrl.SessionField = "page_id"
        __ctrl.Type = System.TypeCode.Int32
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control61(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim __ctrl1 As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control62()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control63()
        __ctrl.Add(__ctrl2)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_priv() As System.Web.UI.WebControls.SqlDataSource
        Dim __ctrl As New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource_priv = __ctrl
        __ctrl.ID = "SqlDataSource_priv"
        __ctrl.SelectCommand = "select d.id id,b.id page_id," & vbCrLf & "b.name page_name,c.name priv_name," & vbCrLf & "(case when d.id=(select f.page_priv_id from role_privilege f " & vbCrLf & vbTab & vbTab & vbTab & vbTab & " where f.page_priv_id=d.id and  f.role_id=@role_id2) then 1" & vbCrLf & "else 0 end) enable_" & vbCrLf & "from page_group a,pages b,privileges c,page_privilege d" & vbCrLf & "where a.id=b.p_g_id and d.priv_id=c.id and d.page_id=b.id" & vbCrLf & "and b.id=@page_id" & vbCrLf & "order by a.id,b.id" & vbCrLf
        Me.__BuildControl__control61(__ctrl.SelectParameters)
        __ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_roles2_ascx)
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(29155, 1185, True))
        Dim __ctrl1 As DevExpress.Web.Bootstrap.BootstrapCallbackPanel = Me.__BuildControlASPxCallbackPanel1()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
        Dim __ctrl2 As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_roles()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbCrLf & vbTab & vbTab & vbTab))
        Dim __ctrl3 As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource1()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
        Dim __ctrl4 As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_priv()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & "</div>" & vbCrLf & vbTab & "</div>" & vbCrLf & "</div>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(usercontrols_roles2_ascx.__stringResource, 0)
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
