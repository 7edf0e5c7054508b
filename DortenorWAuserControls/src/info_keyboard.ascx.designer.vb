' Generated-style class of ~/userControls/info_keyboard.ascx (neither it nor its markup is in the first
' commit): the keyboard-shortcuts pop-up in its plainest form, a header and a close button, as in
' info_keyboard2.ascx.
Namespace Global.ASP
Public Class usercontrols_info_keyboard_ascx
    Inherits Global.userControls_info_keyboard

    <DebuggerNonUserCode>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/info_keyboard.ascx"
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlHeader(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("<h4 class=""text-primary""><span class=""fa fa-info-circle""></span>إختصارات لوحة المفاتيح</h4>"))
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlFooter(ByVal __ctrl As System.Web.UI.Control)
        Dim button As New DevExpress.Web.Bootstrap.BootstrapButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me.Page)
        button.ApplyStyleSheetThemeInternal()
        button.Text = "إغلاق"
        button.AutoPostBack = False
        button.UseSubmitBehavior = False
        button.ClientSideEvents.Click = "function(s, e) { infoPopup.Hide(); }"
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(button)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlinfoPopup() As DevExpress.Web.Bootstrap.BootstrapPopupControl
        Dim popup As New DevExpress.Web.Bootstrap.BootstrapPopupControl()
        popup.ApplyStyleSheetSkin(Me.Page)
        popup.ApplyStyleSheetThemeInternal()
        popup.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlHeader))
        popup.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlFooter))
        popup.ShowFooter = True
        popup.ClientInstanceName = "infoPopup"
        popup.PopupElementCssSelector = "#info-popup-control"
        popup.CloseAction = DevExpress.Web.CloseAction.OuterMouseClick
        popup.Width = New System.Web.UI.WebControls.Unit(300.0R, System.Web.UI.WebControls.UnitType.Pixel)
        popup.PopupHorizontalAlign = DevExpress.Web.PopupHorizontalAlign.Center
        popup.PopupVerticalAlign = DevExpress.Web.PopupVerticalAlign.Middle
        Return popup
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_info_keyboard_ascx)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(__BuildControlinfoPopup())
    End Sub

    <DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
