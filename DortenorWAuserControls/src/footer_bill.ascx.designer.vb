Option Strict On
Option Explicit On


Imports DortenorWA.userControls
Namespace Global.ASP
Public Class usercontrols_footer_bill_ascx
    Inherits Global.userControls_footer_bill

    Private Shared initialized As Boolean
    Private Shared stringResource As Object

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/footer_bill.ascx"
        If Not initialized Then
            stringResource = MyBase.ReadStringResource()
            initialized = True
        End If
    End Sub

    '''<summary>
    '''Profile property.
    '''</summary>
    Protected ReadOnly Property Profile As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    Protected ReadOnly Property ApplicationInstance As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlInfoKeyboard() As Global.ASP.usercontrols_info_keyboard_ascx
        Dim c As New Global.ASP.usercontrols_info_keyboard_ascx()
        info_keyboard = c
        c.InitializeAsUserControl(Me.Page)
        c.ID = "info_keyboard"
        Return c
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlInfoButton() As Global.DevExpress.Web.Bootstrap.BootstrapButton
        Dim c As New Global.DevExpress.Web.Bootstrap.BootstrapButton()
        btn_info_click = c
        c.ApplyStyleSheetSkin(Me.Page)
        c.ApplyStyleSheetThemeInternal()
        c.ID = "btn_info_click"
        c.ClientInstanceName = "btn_info_click"
        c.AutoPostBack = False
        c.Text = "تعليمات"
        c.CssClasses.Icon = "fa fa-info-circle fa-1x text-info ps-1"
        c.SettingsBootstrap.RenderOption = Global.DevExpress.Web.Bootstrap.BootstrapRenderOption.Light
        c.CssClasses.Control = "popup-target info-popup-target px-1 mx-1"
        Return c
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildBackButtonClientSideEvents(ByVal events As Global.DevExpress.Web.ButtonClientSideEvents)
        Const lineBreak As String = vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab
        events.Click = "function(s,e){" &
            lineBreak & "//history.back();" &
            lineBreak & "//alert(document.referrer+':'+document.URL);" &
            lineBreak & "if (document.referrer.includes('Default.aspx')) {" &
            lineBreak & "history.back();" &
            lineBreak & "}" &
            lineBreak & "else if(document.referrer.includes('add_design.aspx')" &
            lineBreak & "&&document.URL.includes('add_manu.aspx'))" &
            lineBreak & "{" &
            lineBreak & "//alert('Y1');" &
            lineBreak & "window.location='report_design.aspx?t=41';" &
            lineBreak & "}" &
            lineBreak & "else{ //refresh" &
            lineBreak & "window.location = document.referrer;" &
            lineBreak & "}" &
            lineBreak & "}"
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlBackButton() As Global.DevExpress.Web.Bootstrap.BootstrapButton
        Dim c As New Global.DevExpress.Web.Bootstrap.BootstrapButton()
        bill_btn_back = c
        c.ApplyStyleSheetSkin(Me.Page)
        c.ApplyStyleSheetThemeInternal()
        c.ID = "bill_btn_back"
        c.ClientInstanceName = "bill_btn_back"
        c.AutoPostBack = False
        c.Text = "رجوع"
        c.CssClasses.Icon = "fa fa-arrow-circle-o-left fa-1x text-dark ps-1"
        c.CssClasses.Control = "px-1 mx-1"
        c.SettingsBootstrap.RenderOption = Global.DevExpress.Web.Bootstrap.BootstrapRenderOption.Light
        BuildBackButtonClientSideEvents(c.ClientSideEvents)
        Return c
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildControlTree(ByVal ctrl As usercontrols_footer_bill_ascx)
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "<div class=""col d-flex justify-content-end w-100 p-0 m-0"" dir=""rtl"">" & vbCrLf & vbTab & vbTab))
        Dim keyboardInfo As Global.ASP.usercontrols_info_keyboard_ascx = BuildControlInfoKeyboard()
        parser.AddParsedSubObject(keyboardInfo)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbTab & vbCrLf & vbTab & vbCrLf & vbTab & "<div id=""info-popup-control"" >" & vbCrLf & vbCrLf & vbTab & vbTab & " "))
        Dim infoButton As Global.DevExpress.Web.Bootstrap.BootstrapButton = BuildControlInfoButton()
        parser.AddParsedSubObject(infoButton)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & vbTab & vbTab & vbTab & "</div>" & vbTab & vbCrLf & vbCrLf & vbTab & " "))
        Dim backButton As Global.DevExpress.Web.Bootstrap.BootstrapButton = BuildControlBackButton()
        parser.AddParsedSubObject(backButton)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbCrLf & vbTab & vbTab & vbTab & vbCrLf & vbTab & vbCrLf & vbTab & vbCrLf & "   " & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbTab & "</div>" & vbCrLf & vbCrLf))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(stringResource, 0)
        BuildControlTree(Me)
    End Sub
End Class
End Namespace
