Option Strict On
Option Explicit On


Imports DortenorWA.userControls
Namespace Global.ASP
Public Class account_forgotpassword_aspx
    Inherits Global.ForgotPassword
    Implements Global.System.Web.SessionState.IRequiresSessionState, Global.System.Web.IHttpHandler

    Private Shared __initialized As Boolean

    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/Account/ForgotPassword.aspx"
        If Not account_forgotpassword_aspx.__initialized Then
            Dim dependencies(2) As String
            dependencies(0) = "~/Account/ForgotPassword.aspx"
            dependencies(1) = "~/Light.master"
            dependencies(2) = "~/Root.master"
            account_forgotpassword_aspx.__fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
            account_forgotpassword_aspx.__initialized = True
        End If
    End Sub

    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControlFailureText() As Global.System.Web.UI.WebControls.Literal
        Dim failureLiteral As Global.System.Web.UI.WebControls.Literal = New Global.System.Web.UI.WebControls.Literal()
        Me.FailureText = failureLiteral
        failureLiteral.ID = "FailureText"
        Return failureLiteral
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As Global.DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
        __ctrl.ErrorText = "Email is required"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As Global.DevExpress.Web.ValidationSettings)
        Me.__BuildControl__control3(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlEmail() As Global.DevExpress.Web.ASPxTextBox
        Dim emailBox As Global.DevExpress.Web.ASPxTextBox = New Global.DevExpress.Web.ASPxTextBox()
        Me.Email = emailBox
        emailBox.ApplyStyleSheetSkin(Me)
        emailBox.ApplyStyleSheetThemeInternal()
        emailBox.ID = "Email"
        emailBox.Caption = "Email"
        Me.__BuildControl__control2(emailBox.ValidationSettings)
        Return emailBox
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnSubmit() As Global.DevExpress.Web.ASPxButton
        Dim submitButton As Global.DevExpress.Web.ASPxButton = New Global.DevExpress.Web.ASPxButton()
        Me.btnSubmit = submitButton
        submitButton.ApplyStyleSheetSkin(Me)
        submitButton.ApplyStyleSheetThemeInternal()
        submitButton.ID = "btnSubmit"
        submitButton.Text = "Email Link"
        RemoveHandler submitButton.Click, AddressOf MyBase.Forgot
        AddHandler submitButton.Click, AddressOf MyBase.Forgot
        Return submitButton
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlloginForm() As Global.System.Web.UI.WebControls.PlaceHolder
        Dim holder As Global.System.Web.UI.WebControls.PlaceHolder = New Global.System.Web.UI.WebControls.PlaceHolder()
        Me.loginForm = holder
        holder.TemplateControl = Me
        holder.ID = "loginForm"
        Dim parser As Global.System.Web.UI.IParserAccessor = holder
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    <h4>Enter your email</h4>" & vbCrLf & "    <p>"))
        Dim failureLiteral As Global.System.Web.UI.WebControls.Literal = Me.__BuildControlFailureText()
        parser.AddParsedSubObject(failureLiteral)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</p>" & vbCrLf & "    "))
        Dim emailBox As Global.DevExpress.Web.ASPxTextBox = Me.__BuildControlEmail()
        parser.AddParsedSubObject(emailBox)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("<br />" & vbCrLf & "    "))
        Dim submitButton As Global.DevExpress.Web.ASPxButton = Me.__BuildControlbtnSubmit()
        parser.AddParsedSubObject(submitButton)
        Return holder
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlDisplayEmail() As Global.System.Web.UI.WebControls.PlaceHolder
        Dim holder As Global.System.Web.UI.WebControls.PlaceHolder = New Global.System.Web.UI.WebControls.PlaceHolder()
        Me.DisplayEmail = holder
        holder.TemplateControl = Me
        holder.ID = "DisplayEmail"
        holder.Visible = False
        Dim parser As Global.System.Web.UI.IParserAccessor = holder
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    <p>Please check your email to reset your password.</p>" & vbCrLf))
        Return holder
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlClientArea(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "     " & vbCrLf & "<div class=""accountHeader"">" & vbCrLf & "    <h2>Forgot password</h2>" & vbCrLf & "</div>" & vbCrLf))
        Dim formHolder As Global.System.Web.UI.WebControls.PlaceHolder = Me.__BuildControlloginForm()
        parser.AddParsedSubObject(formHolder)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf))
        Dim emailHolder As Global.System.Web.UI.WebControls.PlaceHolder = Me.__BuildControlDisplayEmail()
        parser.AddParsedSubObject(emailHolder)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As account_forgotpassword_aspx)
        __ctrl.MasterPageFile = "~/Light.master"
        Me.InitializeCulture()
        MyBase.AddContentTemplate("MainContent", New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlClientArea)))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
        MyBase.AddWrappedFileDependencies(account_forgotpassword_aspx.__fileDependencies)
        MyBase.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 1467198460
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal requestContext As Global.System.Web.HttpContext)
        MyBase.ProcessRequest(requestContext)
    End Sub
End Class
End Namespace
