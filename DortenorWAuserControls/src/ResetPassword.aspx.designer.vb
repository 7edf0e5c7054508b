Option Strict On
Option Explicit On

Imports DortenorWA.userControls
Namespace Global.ASP
Public Class account_resetpassword_aspx
    Inherits Global.ResetPassword
    Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

    Private Shared __initialized As Boolean

    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/Account/ResetPassword.aspx"
        If Not __initialized Then
            Dim dependencies(2) As String
            dependencies(0) = "~/Account/ResetPassword.aspx"
            dependencies(1) = "~/Light.master"
            dependencies(2) = "~/Root.master"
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
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As Global.DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
        __ctrl.ErrorText = "Email is required"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As Global.DevExpress.Web.ValidationSettings)
        __BuildControl__control4(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlEmail() As Global.DevExpress.Web.ASPxTextBox
        Dim ctrl As New Global.DevExpress.Web.ASPxTextBox()
        Email = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "Email"
        ctrl.Caption = "Email"
        __BuildControl__control2(ctrl.CaptionSettings)
        __BuildControl__control3(ctrl.ValidationSettings)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control5(ByVal __ctrl As Global.DevExpress.Web.EditorCaptionSettings)
        __ctrl.Position = Global.DevExpress.Web.EditorCaptionPosition.Top
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As Global.DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
        __ctrl.ErrorText = "Password is required"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As Global.DevExpress.Web.ValidationSettings)
        __BuildControl__control7(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPassword() As Global.DevExpress.Web.ASPxTextBox
        Dim ctrl As New Global.DevExpress.Web.ASPxTextBox()
        Password = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "Password"
        ctrl.Caption = "Password"
        ctrl.Password = True
        ctrl.ClientInstanceName = "Password"
        __BuildControl__control5(ctrl.CaptionSettings)
        __BuildControl__control6(ctrl.ValidationSettings)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control8(ByVal __ctrl As Global.DevExpress.Web.EditorCaptionSettings)
        __ctrl.Position = Global.DevExpress.Web.EditorCaptionPosition.Top
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As Global.DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.ErrorText = "Confirm Password is required."
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As Global.DevExpress.Web.ValidationSettings)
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
    Private Function __BuildControlConfirmPassword() As Global.DevExpress.Web.ASPxTextBox
        Dim ctrl As New Global.DevExpress.Web.ASPxTextBox()
        ConfirmPassword = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ConfirmPassword"
        ctrl.Caption = "Confirm Password"
        ctrl.Password = True
        __BuildControl__control8(ctrl.CaptionSettings)
        __BuildControl__control9(ctrl.ValidationSettings)
        __BuildControl__control11(ctrl.ClientSideEvents)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlReset() As Global.DevExpress.Web.ASPxButton
        Dim ctrl As New Global.DevExpress.Web.ASPxButton()
        Reset = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "Reset"
        ctrl.Text = "Reset"
        RemoveHandler ctrl.Click, AddressOf Me.Reset_Click
        AddHandler ctrl.Click, AddressOf Me.Reset_Click
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlClientArea(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "     " & vbCrLf & "<div class=""accountHeader"">" & vbCrLf & "    <h2>Reset password</h2>" & vbCrLf & "</div>" & vbCrLf & "<p>"))
        Dim errorMessageControl As Global.System.Web.UI.WebControls.Literal = __BuildControlErrorMessage()
        parser.AddParsedSubObject(errorMessageControl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</p>" & vbCrLf & "<h4>Enter your new password</h4>" & vbCrLf))
        Dim emailBox As Global.DevExpress.Web.ASPxTextBox = __BuildControlEmail()
        parser.AddParsedSubObject(emailBox)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf))
        Dim passwordBox As Global.DevExpress.Web.ASPxTextBox = __BuildControlPassword()
        parser.AddParsedSubObject(passwordBox)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf))
        Dim confirmPasswordBox As Global.DevExpress.Web.ASPxTextBox = __BuildControlConfirmPassword()
        parser.AddParsedSubObject(confirmPasswordBox)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("<br />" & vbCrLf))
        Dim resetButton As Global.DevExpress.Web.ASPxButton = __BuildControlReset()
        parser.AddParsedSubObject(resetButton)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As account_resetpassword_aspx)
        __ctrl.MasterPageFile = "~/Light.master"
        Me.InitializeCulture()
        MyBase.AddContentTemplate("MainContent", New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlClientArea)))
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
        Return 1845192659
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As Global.System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
