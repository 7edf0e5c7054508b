Option Strict On
Option Explicit On


Imports DortenorWA.userControls
Namespace Global.ASP
Public Class usercontrols_info_keyboard2_ascx
    Inherits Global.userControls_info_keyboard2

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    <DebuggerNonUserCode>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/info_keyboard2.ascx"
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
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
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
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control3(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbTab & vbTab & "<h4 class=""text-primary"">" & vbCrLf & vbTab & vbTab & vbTab & "<span class=""fa fa-info-circle""></span>إختصارات لوحة المفاتيح" & vbCrLf & vbTab & vbTab & "</h4>" & vbCrLf & vbTab))
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control6(ByVal __ctrl As DevExpress.Web.ButtonClientSideEvents)
        __ctrl.Click = "function(s, e) { infoPopup.Hide(); }"
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control7(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapButtonBootstrapSpecificSettings)
        __ctrl.RenderOption = DevExpress.Web.Bootstrap.BootstrapRenderOption.Primary
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control5() As DevExpress.Web.Bootstrap.BootstrapButton
        Dim button As New DevExpress.Web.Bootstrap.BootstrapButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me.Page)
        button.ApplyStyleSheetThemeInternal()
        button.Text = "إغلاق"
        button.AutoPostBack = False
        button.UseSubmitBehavior = False
        __BuildControl__control6(button.ClientSideEvents)
        __BuildControl__control7(button.SettingsBootstrap)
        Return button
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control4(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab))
        Dim closeButton As DevExpress.Web.Bootstrap.BootstrapButton = __BuildControl__control5()
        parser.AddParsedSubObject(closeButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbTab))
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control9() As DevExpress.Web.ContentControl
        Dim content As New DevExpress.Web.ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = content
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(27966, 857, False))
        Return content
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control8(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = __BuildControl__control9()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control2() As DevExpress.Web.Bootstrap.BootstrapPopupControl
        Dim popup As New DevExpress.Web.Bootstrap.BootstrapPopupControl()
        popup.ApplyStyleSheetSkin(Me.Page)
        popup.ApplyStyleSheetThemeInternal()
        popup.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control3))
        popup.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control4))
        popup.ShowFooter = True
        popup.ClientInstanceName = "infoPopup"
        popup.PopupElementCssSelector = "#info-popup-control"
        popup.CloseAction = DevExpress.Web.CloseAction.OuterMouseClick
        popup.Width = New System.Web.UI.WebControls.Unit(300.0R, System.Web.UI.WebControls.UnitType.Pixel)
        popup.CssClasses.Content = "p-0 m-0"
        popup.PopupHorizontalAlign = DevExpress.Web.PopupHorizontalAlign.Center
        popup.PopupVerticalAlign = DevExpress.Web.PopupVerticalAlign.Middle
        __BuildControl__control8(popup.ContentCollection)
        Return popup
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control11(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbTab & vbTab & "<div class=""col d-flex justify-content-end"">" & vbCrLf & vbTab & vbTab & "<h4 class=""text-primary text-right"">" & vbCrLf & vbTab & vbTab & vbTab & "للتواصل والدعم" & vbCrLf & vbTab & vbTab & "</h4>" & vbCrLf & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbTab))
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control14(ByVal __ctrl As DevExpress.Web.ButtonClientSideEvents)
        __ctrl.Click = "function(s, e) { infoPopup2.Hide(); }"
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control15(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapButtonBootstrapSpecificSettings)
        __ctrl.RenderOption = DevExpress.Web.Bootstrap.BootstrapRenderOption.Primary
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control13() As DevExpress.Web.Bootstrap.BootstrapButton
        Dim button As New DevExpress.Web.Bootstrap.BootstrapButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me.Page)
        button.ApplyStyleSheetThemeInternal()
        button.Text = "إغلاق"
        button.AutoPostBack = False
        button.UseSubmitBehavior = False
        __BuildControl__control14(button.ClientSideEvents)
        __BuildControl__control15(button.SettingsBootstrap)
        Return button
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control12(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab))
        Dim closeButton As DevExpress.Web.Bootstrap.BootstrapButton = __BuildControl__control13()
        parser.AddParsedSubObject(closeButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbTab))
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control17() As DevExpress.Web.ContentControl
        Dim content As New DevExpress.Web.ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = content
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(28823, 332, False))
        Return content
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control16(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = __BuildControl__control17()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control10() As DevExpress.Web.Bootstrap.BootstrapPopupControl
        Dim popup As New DevExpress.Web.Bootstrap.BootstrapPopupControl()
        popup.ApplyStyleSheetSkin(Me.Page)
        popup.ApplyStyleSheetThemeInternal()
        popup.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control11))
        popup.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control12))
        popup.ShowFooter = True
        popup.ClientInstanceName = "infoPopup2"
        popup.PopupElementCssSelector = "#info-popup-control2"
        popup.CloseAction = DevExpress.Web.CloseAction.OuterMouseClick
        popup.Width = New System.Web.UI.WebControls.Unit(300.0R, System.Web.UI.WebControls.UnitType.Pixel)
        popup.PopupHorizontalAlign = DevExpress.Web.PopupHorizontalAlign.Center
        popup.PopupVerticalAlign = DevExpress.Web.PopupVerticalAlign.Middle
        __BuildControl__control16(popup.ContentCollection)
        Return popup
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control19(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbTab & vbTab & "<h4 class=""text-primary"">" & vbCrLf & vbTab & vbTab & vbTab & "<span class=""fa fa-arrow-circle-o-up""></span>تحديث البرنامج" & vbCrLf & vbTab & vbTab & "</h4>" & vbCrLf & vbTab))
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control22(ByVal __ctrl As DevExpress.Web.ButtonClientSideEvents)
        __ctrl.Click = "function(s, e) { infoPopup3.Hide(); }"
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control23(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapButtonBootstrapSpecificSettings)
        __ctrl.RenderOption = DevExpress.Web.Bootstrap.BootstrapRenderOption.Primary
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control21() As DevExpress.Web.Bootstrap.BootstrapButton
        Dim button As New DevExpress.Web.Bootstrap.BootstrapButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me.Page)
        button.ApplyStyleSheetThemeInternal()
        button.ID = "item_info_close"
        button.ClientInstanceName = "item_info_close"
        button.Text = "إغلاق"
        button.AutoPostBack = False
        button.UseSubmitBehavior = False
        __BuildControl__control22(button.ClientSideEvents)
        __BuildControl__control23(button.SettingsBootstrap)
        Return button
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control20(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab))
        Dim closeButton As DevExpress.Web.Bootstrap.BootstrapButton = __BuildControl__control21()
        parser.AddParsedSubObject(closeButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbTab))
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control25() As DevExpress.Web.ContentControl
        Dim content As New DevExpress.Web.ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        content.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf __Render__control25))
        Return content
    End Function

    Private Sub __Render__control25(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
        __w.Write(vbCrLf & vbCrLf & vbTab & vbTab & vbTab & "<div class=""container"" dir=""rtl"">" & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & "<span>إنقر على برنامج" & vbCrLf & "              <span class=""fw-bold"">تحديث " & vbCrLf & "              ")
        __w.Write(System.Configuration.ConfigurationManager.AppSettings("app_name"))
        __w.Write(vbCrLf & vbTab & vbTab & vbTab & "  </span>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & "الموجود في سطح المكتب</span>" & vbCrLf & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbCrLf & vbTab & vbTab)
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control24(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = __BuildControl__control25()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control18() As DevExpress.Web.Bootstrap.BootstrapPopupControl
        Dim popup As New DevExpress.Web.Bootstrap.BootstrapPopupControl()
        popup.ApplyStyleSheetSkin(Me.Page)
        popup.ApplyStyleSheetThemeInternal()
        popup.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control19))
        popup.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control20))
        popup.ShowFooter = True
        popup.ClientInstanceName = "infoPopup3"
        popup.PopupElementCssSelector = "#info-popup-control3"
        popup.CloseAction = DevExpress.Web.CloseAction.OuterMouseClick
        popup.Width = New System.Web.UI.WebControls.Unit(300.0R, System.Web.UI.WebControls.UnitType.Pixel)
        popup.PopupHorizontalAlign = DevExpress.Web.PopupHorizontalAlign.Center
        popup.PopupVerticalAlign = DevExpress.Web.PopupVerticalAlign.Middle
        __BuildControl__control24(popup.ContentCollection)
        Return popup
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control26(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbTab & vbTab & "<h4 class=""text-primary"">" & vbCrLf & vbTab & vbTab & vbTab & "<span id=""item_info_title""></span>" & vbCrLf & vbCrLf & vbTab & vbTab & "</h4>" & vbCrLf & vbTab))
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control29(ByVal __ctrl As DevExpress.Web.ButtonClientSideEvents)
        __ctrl.Click = "function(s, e) { " & vbCrLf & vbTab & vbTab & vbTab & vbTab & "item_info_popup.Hide(); " & vbCrLf & vbTab & vbTab & vbTab & vbTab & "infoPopup.Hide(); //as it shown //not solved" & vbCrLf & vbTab & vbTab & vbTab & vbTab & "}"
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control30(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapButtonBootstrapSpecificSettings)
        __ctrl.RenderOption = DevExpress.Web.Bootstrap.BootstrapRenderOption.Primary
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control28() As DevExpress.Web.Bootstrap.BootstrapButton
        Dim button As New DevExpress.Web.Bootstrap.BootstrapButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me.Page)
        button.ApplyStyleSheetThemeInternal()
        button.Text = "إغلاق"
        button.AutoPostBack = False
        button.GroupName = "group_1"
        button.UseSubmitBehavior = False
        __BuildControl__control29(button.ClientSideEvents)
        __BuildControl__control30(button.SettingsBootstrap)
        Return button
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control27(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab))
        Dim closeButton As DevExpress.Web.Bootstrap.BootstrapButton = __BuildControl__control28()
        parser.AddParsedSubObject(closeButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbTab))
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control32() As DevExpress.Web.ContentControl
        Dim content As New DevExpress.Web.ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = content
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab & "<div class=""container"" dir=""rtl"">" & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & "<span id=""item_info_body""></span>" & vbCrLf & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbCrLf & vbTab & vbTab))
        Return content
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control31(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = __BuildControl__control32()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlitem_info_popup() As DevExpress.Web.Bootstrap.BootstrapPopupControl
        Dim popup As New DevExpress.Web.Bootstrap.BootstrapPopupControl()
        item_info_popup = popup
        popup.ApplyStyleSheetSkin(Me.Page)
        popup.ApplyStyleSheetThemeInternal()
        popup.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control26))
        popup.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control27))
        popup.ShowFooter = True
        popup.ID = "item_info_popup"
        popup.ClientInstanceName = "item_info_popup"
        popup.CloseAction = DevExpress.Web.CloseAction.OuterMouseClick
        popup.PopupElementCssSelector = "#item-popup-control"
        popup.PopupHorizontalAlign = DevExpress.Web.PopupHorizontalAlign.Center
        popup.PopupVerticalAlign = DevExpress.Web.PopupVerticalAlign.Middle
        __BuildControl__control31(popup.ContentCollection)
        Return popup
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control35(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbTab & vbTab & vbCrLf & vbTab & vbTab & vbTab & "<span id=""bill_info_title"" class=""text-primary"">القيود</span>" & vbCrLf & vbCrLf & vbTab & vbTab & vbCrLf & vbTab))
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control38(ByVal __ctrl As DevExpress.Web.ButtonClientSideEvents)
        __ctrl.Click = "function(s, e) { " & vbCrLf & vbTab & vbTab & vbTab & vbTab & "bill_info_popup.Hide(); " & vbCrLf & vbTab & vbTab & vbTab & vbTab & "infoPopup.Hide(); //as it shown //not solved" & vbCrLf & vbTab & vbTab & vbTab & vbTab & "}"
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control39(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapButtonBootstrapSpecificSettings)
        __ctrl.RenderOption = DevExpress.Web.Bootstrap.BootstrapRenderOption.Primary
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control37() As DevExpress.Web.Bootstrap.BootstrapButton
        Dim button As New DevExpress.Web.Bootstrap.BootstrapButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me.Page)
        button.ApplyStyleSheetThemeInternal()
        button.Text = "إغلاق"
        button.AutoPostBack = False
        button.GroupName = "group_2"
        button.UseSubmitBehavior = False
        __BuildControl__control38(button.ClientSideEvents)
        __BuildControl__control39(button.SettingsBootstrap)
        Return button
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control36(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab))
        Dim closeButton As DevExpress.Web.Bootstrap.BootstrapButton = __BuildControl__control37()
        parser.AddParsedSubObject(closeButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbTab))
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control42(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewBootstrapSpecificSettings)
        __ctrl.Striped = True
        __ctrl.Sizing = DevExpress.Web.Bootstrap.BootstrapSizing.Small
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control43(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
        __ctrl.ColumnSorting = "function(s,e){" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "bill_info_popup.Hide(); " & vbCrLf & vbTab & vbTab & vbTab & vbTab & "infoPopup.Hide(); //as it shown //not solved" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "}"
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlASPxGridView_bill_info() As DevExpress.Web.Bootstrap.BootstrapGridView
        Dim grid As New DevExpress.Web.Bootstrap.BootstrapGridView()
        ASPxGridView_bill_info = grid
        grid.ApplyStyleSheetSkin(Me.Page)
        grid.ApplyStyleSheetThemeInternal()
        grid.ID = "ASPxGridView_bill_info"
        grid.ClientInstanceName = "ASPxGridView_bill_info"
        grid.AutoGenerateColumns = True
        grid.SettingsBehavior.AllowSort = False
        __BuildControl__control42(grid.SettingsBootstrap)
        __BuildControl__control43(grid.ClientSideEvents)
        Return grid
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control41() As DevExpress.Web.ContentControl
        Dim content As New DevExpress.Web.ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = content
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab & "<div class=""container p-0"" dir=""rtl"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab))
        Dim grid As DevExpress.Web.Bootstrap.BootstrapGridView = __BuildControlASPxGridView_bill_info()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbCrLf & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbCrLf & vbTab & vbTab))
        Return content
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control40(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = __BuildControl__control41()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlbill_info_popup() As DevExpress.Web.Bootstrap.BootstrapPopupControl
        Dim popup As New DevExpress.Web.Bootstrap.BootstrapPopupControl()
        bill_info_popup = popup
        popup.ApplyStyleSheetSkin(Me.Page)
        popup.ApplyStyleSheetThemeInternal()
        popup.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control35))
        popup.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control36))
        popup.ShowFooter = True
        popup.ID = "bill_info_popup"
        popup.ClientInstanceName = "bill_info_popup"
        popup.CloseAction = DevExpress.Web.CloseAction.OuterMouseClick
        popup.PopupElementCssSelector = "#bill-popup-control"
        popup.PopupHorizontalAlign = DevExpress.Web.PopupHorizontalAlign.WindowCenter
        popup.PopupVerticalAlign = DevExpress.Web.PopupVerticalAlign.Middle
        __BuildControl__control40(popup.ContentCollection)
        Return popup
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control34() As DevExpress.Web.ContentControl
        Dim content As New DevExpress.Web.ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = content
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        Dim popup As DevExpress.Web.Bootstrap.BootstrapPopupControl = __BuildControlbill_info_popup()
        parser.AddParsedSubObject(popup)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab))
        Return content
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control33(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = __BuildControl__control34()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlASPxCallbackPanel_bill_info() As DevExpress.Web.Bootstrap.BootstrapCallbackPanel
        Dim panel As New DevExpress.Web.Bootstrap.BootstrapCallbackPanel()
        ASPxCallbackPanel_bill_info = panel
        panel.ApplyStyleSheetSkin(Me.Page)
        panel.ApplyStyleSheetThemeInternal()
        panel.ID = "ASPxCallbackPanel_bill_info"
        panel.ClientInstanceName = "ASPxCallbackPanel_bill_info"
        __BuildControl__control33(panel.ContentCollection)
        RemoveHandler panel.Callback, AddressOf MyBase.ASPxCallbackPanel_bill_info_Callback
        AddHandler panel.Callback, AddressOf MyBase.ASPxCallbackPanel_bill_info_Callback
        Return panel
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_info_keyboard2_ascx)
        Dim shortcutsPopup As DevExpress.Web.Bootstrap.BootstrapPopupControl = __BuildControl__control2()
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(shortcutsPopup)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
        Dim supportPopup As DevExpress.Web.Bootstrap.BootstrapPopupControl = __BuildControl__control10()
        parser.AddParsedSubObject(supportPopup)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf))
        Dim updatePopup As DevExpress.Web.Bootstrap.BootstrapPopupControl = __BuildControl__control18()
        parser.AddParsedSubObject(updatePopup)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<div>" & vbCrLf & vbCrLf & vbCrLf))
        Dim itemPopup As DevExpress.Web.Bootstrap.BootstrapPopupControl = __BuildControlitem_info_popup()
        parser.AddParsedSubObject(itemPopup)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbTab & "</div>" & vbCrLf & "<div>" & vbCrLf))
        Dim billPanel As DevExpress.Web.Bootstrap.BootstrapCallbackPanel = __BuildControlASPxCallbackPanel_bill_info()
        parser.AddParsedSubObject(billPanel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbTab & "</div>" & vbCrLf & vbCrLf))
    End Sub

    <DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
