Option Strict On
Option Explicit On

Imports DortenorWA.userControls
Namespace Global.ASP
Public Class account_changepassword_aspx
    Inherits Global.ChangePassword
    Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

    Private Shared __initialized As Boolean

    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/Account/ChangePassword.aspx"
        If Not __initialized Then
            Dim dependencies(1) As String
            dependencies(0) = "~/Account/ChangePassword.aspx"
            dependencies(1) = "~/Root3.master"
            __fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    '''<summary>
    '''Profile property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected Shadows ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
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
    Protected Shadows ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPageHeader() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlGenericControl("h2")
        PageHeader = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "PageHeader"
        ctrl.SetRenderMethodDelegate(New Global.System.Web.UI.RenderMethod(AddressOf Me.__RenderPageHeader))
        Return ctrl
    End Function

    Private Sub __RenderPageHeader(ByVal __w As Global.System.Web.UI.HtmlTextWriter, ByVal parameterContainer As Global.System.Web.UI.Control)
        __w.Write(Global.Resources.Resource.change_pw)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPageDescription() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlGenericControl("p")
        PageDescription = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "PageDescription"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlErrorMessage() As Global.System.Web.UI.WebControls.Literal
        Dim ctrl As New Global.System.Web.UI.WebControls.Literal()
        ErrorMessage = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "ErrorMessage"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As Global.DevExpress.Web.EditorCaptionSettings)
        __ctrl.Position = Global.DevExpress.Web.EditorCaptionPosition.Top
        __ctrl.HorizontalAlign = Global.DevExpress.Web.EditorCaptionHorizontalAlign.Left
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As Global.DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.ErrorText = "Old Password is required."
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As Global.DevExpress.Web.ValidationSettings)
        __ctrl.ValidationGroup = "ChangeUserPasswordValidationGroup"
        __ctrl.Display = Global.DevExpress.Web.Display.Dynamic
        __ctrl.ErrorTextPosition = Global.DevExpress.Web.ErrorTextPosition.Top
        __ctrl.ErrorDisplayMode = Global.DevExpress.Web.ErrorDisplayMode.ImageWithText
        __BuildControl__control4(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltbCurrentPassword() As Global.DevExpress.Web.ASPxTextBox
        Dim ctrl As New Global.DevExpress.Web.ASPxTextBox()
        tbCurrentPassword = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "tbCurrentPassword"
        ctrl.Password = True
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(200.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __BuildControl__control2(ctrl.CaptionSettings)
        __BuildControl__control3(ctrl.ValidationSettings)
        ctrl.Caption = Global.System.Convert.ToString(MyBase.GetGlobalResourceObject("Resource", "old_pw"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control5(ByVal __ctrl As Global.DevExpress.Web.EditorCaptionSettings)
        __ctrl.Position = Global.DevExpress.Web.EditorCaptionPosition.Top
        __ctrl.HorizontalAlign = Global.DevExpress.Web.EditorCaptionHorizontalAlign.Left
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As Global.DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.ErrorText = "Password is required."
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As Global.DevExpress.Web.ValidationSettings)
        __ctrl.ValidationGroup = "ChangeUserPasswordValidationGroup"
        __ctrl.Display = Global.DevExpress.Web.Display.Dynamic
        __ctrl.ErrorTextPosition = Global.DevExpress.Web.ErrorTextPosition.Top
        __ctrl.ErrorDisplayMode = Global.DevExpress.Web.ErrorDisplayMode.ImageWithText
        __BuildControl__control7(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltbPassword() As Global.DevExpress.Web.ASPxTextBox
        Dim ctrl As New Global.DevExpress.Web.ASPxTextBox()
        tbPassword = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "tbPassword"
        ctrl.ClientInstanceName = "Password"
        ctrl.Password = True
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(200.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __BuildControl__control5(ctrl.CaptionSettings)
        __BuildControl__control6(ctrl.ValidationSettings)
        ctrl.Caption = Global.System.Convert.ToString(MyBase.GetGlobalResourceObject("Resource", "new_pw"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control8(ByVal __ctrl As Global.DevExpress.Web.EditorCaptionSettings)
        __ctrl.Position = Global.DevExpress.Web.EditorCaptionPosition.Top
        __ctrl.HorizontalAlign = Global.DevExpress.Web.EditorCaptionHorizontalAlign.Left
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As Global.DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.ErrorText = "Confirm Password is required."
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As Global.DevExpress.Web.ValidationSettings)
        __ctrl.ValidationGroup = "ChangeUserPasswordValidationGroup"
        __ctrl.Display = Global.DevExpress.Web.Display.Dynamic
        __ctrl.ErrorTextPosition = Global.DevExpress.Web.ErrorTextPosition.Top
        __ctrl.ErrorDisplayMode = Global.DevExpress.Web.ErrorDisplayMode.ImageWithText
        __BuildControl__control10(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As Global.DevExpress.Web.TextBoxClientSideEvents)
        __ctrl.Validation = "function(s, e) {" & vbCrLf &
            "        var originalPasswd = Password.GetText();" & vbCrLf &
            "        var currentPasswd = s.GetText();" & vbCrLf &
            "        e.isValid = (originalPasswd  == currentPasswd );" & vbCrLf &
            "        e.errorText = 'The Password and Confirmation Password must match.';" & vbCrLf &
            "    }"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltbConfirmPassword() As Global.DevExpress.Web.ASPxTextBox
        Dim ctrl As New Global.DevExpress.Web.ASPxTextBox()
        tbConfirmPassword = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "tbConfirmPassword"
        ctrl.Password = True
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(200.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __BuildControl__control8(ctrl.CaptionSettings)
        __BuildControl__control9(ctrl.ValidationSettings)
        __BuildControl__control11(ctrl.ClientSideEvents)
        ctrl.Caption = Global.System.Convert.ToString(MyBase.GetGlobalResourceObject("Resource", "confirm_pw"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnChangePassword() As Global.DevExpress.Web.ASPxButton
        Dim ctrl As New Global.DevExpress.Web.ASPxButton()
        btnChangePassword = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "btnChangePassword"
        ctrl.ValidationGroup = "ChangeUserPasswordValidationGroup"
        ctrl.Text = Global.System.Convert.ToString(MyBase.GetGlobalResourceObject("Resource", "change_pw"), Global.System.Globalization.CultureInfo.CurrentCulture)
        RemoveHandler ctrl.Click, AddressOf Me.btnChangePassword_Click
        AddHandler ctrl.Click, AddressOf Me.btnChangePassword_Click
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnSetPassword() As Global.DevExpress.Web.ASPxButton
        Dim ctrl As New Global.DevExpress.Web.ASPxButton()
        btnSetPassword = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "btnSetPassword"
        ctrl.Text = "Set Password"
        ctrl.Visible = False
        ctrl.ValidationGroup = "ChangeUserPasswordValidationGroup"
        RemoveHandler ctrl.Click, AddressOf Me.btnSetPassword_Click
        AddHandler ctrl.Click, AddressOf Me.btnSetPassword_Click
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlContent(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    <div align=""center"">" & vbCrLf & vbCrLf & "   " & vbCrLf & "    <div class=""accountHeader"">" & vbCrLf & "    "))
        Dim pageHeaderControl As Global.System.Web.UI.HtmlControls.HtmlGenericControl = __BuildControlPageHeader()
        parser.AddParsedSubObject(pageHeaderControl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    "))
        Dim pageDescriptionControl As Global.System.Web.UI.HtmlControls.HtmlGenericControl = __BuildControlPageDescription()
        parser.AddParsedSubObject(pageDescriptionControl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    <p style=""color:red"">" & vbCrLf & "      "))
        Dim errorMessageControl As Global.System.Web.UI.WebControls.Literal = __BuildControlErrorMessage()
        parser.AddParsedSubObject(errorMessageControl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    </p>" & vbCrLf & "</div>" & vbCrLf & vbCrLf))
        Dim currentPasswordBox As Global.DevExpress.Web.ASPxTextBox = __BuildControltbCurrentPassword()
        parser.AddParsedSubObject(currentPasswordBox)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf))
        Dim passwordBox As Global.DevExpress.Web.ASPxTextBox = __BuildControltbPassword()
        parser.AddParsedSubObject(passwordBox)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf))
        Dim confirmPasswordBox As Global.DevExpress.Web.ASPxTextBox = __BuildControltbConfirmPassword()
        parser.AddParsedSubObject(confirmPasswordBox)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "<br />" & vbCrLf))
        Dim changePasswordButton As Global.DevExpress.Web.ASPxButton = __BuildControlbtnChangePassword()
        parser.AddParsedSubObject(changePasswordButton)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf))
        Dim setPasswordButton As Global.DevExpress.Web.ASPxButton = __BuildControlbtnSetPassword()
        parser.AddParsedSubObject(setPasswordButton)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "         </div>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As account_changepassword_aspx)
        __ctrl.MasterPageFile = "~/Root3.master"
        Me.InitializeCulture()
        MyBase.AddContentTemplate("MainContent", New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
        MyBase.AddWrappedFileDependencies(__fileDependencies)
        MyBase.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -310695631
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As Global.System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
