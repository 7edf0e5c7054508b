Option Strict On
Option Explicit On

Imports DortenorWA.userControls
Namespace Global.ASP
Public Class bootstrapthemeswitcher_ascx
    Inherits Global.BootstrapThemeSwitcher

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Public Sub New()
        MyBase.New()
        MyBase.AppRelativeVirtualPath = "~/BootstrapThemeSwitcher.ascx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            __initialized = True
        End If
    End Sub

    Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control2(ctrl As Global.DevExpress.Web.ButtonClientSideEvents)
        ctrl.Click = "showThemeSelector"
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlBootstrapButton1() As Global.DevExpress.Web.Bootstrap.BootstrapButton
        Dim button As Global.DevExpress.Web.Bootstrap.BootstrapButton = New Global.DevExpress.Web.Bootstrap.BootstrapButton()
        Me.BootstrapButton1 = button
        button.ApplyStyleSheetSkin(Me.Page)
        button.ApplyStyleSheetThemeInternal()
        button.ID = "BootstrapButton1"
        button.UseSubmitBehavior = False
        button.CssClasses.Control = "p-1 m-0 my-0 my-sm-0"
        button.AutoPostBack = False
        button.CssClasses.Icon = "fa fa-cog"
        button.Text = "الثيمات"
        Me.__BuildControl__control2(button.ClientSideEvents)
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlHiddenLink() As Global.DevExpress.Web.ASPxHiddenField
        Dim hiddenField As Global.DevExpress.Web.ASPxHiddenField = New Global.DevExpress.Web.ASPxHiddenField()
        Me.HiddenLink = hiddenField
        hiddenField.ApplyStyleSheetSkin(Me.Page)
        hiddenField.ApplyStyleSheetThemeInternal()
        hiddenField.ID = "HiddenLink"
        hiddenField.ClientInstanceName = "HiddenLink"
        Return hiddenField
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control3(ctrl As Global.DevExpress.Web.MenuClientSideEvents)
        ctrl.ItemClick = "onThemeItemClick"
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlthemesMenu() As Global.DevExpress.Web.Bootstrap.BootstrapMenu
        Dim menu As Global.DevExpress.Web.Bootstrap.BootstrapMenu = New Global.DevExpress.Web.Bootstrap.BootstrapMenu()
        Me.themesMenu = menu
        menu.ApplyStyleSheetSkin(Me.Page)
        menu.ApplyStyleSheetThemeInternal()
        menu.ID = "themesMenu"
        menu.AllowSelectItem = False
        menu.SettingsBootstrap.NavbarMode = True
        Me.__BuildControl__control3(menu.ClientSideEvents)
        Return menu
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControlTree(ctrl As bootstrapthemeswitcher_ascx)
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(4041, 1095, True))
        Dim buttonControl As Global.DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControlBootstrapButton1()
        parser.AddParsedSubObject(buttonControl)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf))
        Dim hiddenFieldControl As Global.DevExpress.Web.ASPxHiddenField = Me.__BuildControlHiddenLink()
        parser.AddParsedSubObject(hiddenFieldControl)
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(5136, 587, True))
        Dim menuControl As Global.DevExpress.Web.Bootstrap.BootstrapMenu = Me.__BuildControlthemesMenu()
        parser.AddParsedSubObject(menuControl)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "            </div>" & vbCrLf & "        </nav>" & vbCrLf & "</section>" & vbCrLf & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
