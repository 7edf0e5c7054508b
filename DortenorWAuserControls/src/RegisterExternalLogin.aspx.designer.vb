Option Strict On
Option Explicit On


Imports DortenorWA.userControls
Namespace Global.ASP
Public Class account_registerexternallogin_aspx
    Inherits Global.RegisterExternalLogin
    Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

    Private Shared __initialized As Boolean

    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/Account/RegisterExternalLogin.aspx"
        If Not __initialized Then
            Dim dependencies(2) As String
            dependencies(0) = "~/Account/RegisterExternalLogin.aspx"
            dependencies(1) = "~/Light.master"
            dependencies(2) = "~/Root.master"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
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

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As System.Web.UI.WebControls.ValidationSummary
        Dim ctrl As New System.Web.UI.WebControls.ValidationSummary()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ' ShowModelStateErrors left out: Mono's System.Web has no model state; the summary shows the validators' errors.
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As DevExpress.Web.EditorCaptionSettings)
        __ctrl.Position = DevExpress.Web.EditorCaptionPosition.Left
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control5(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
        __ctrl.ErrorText = "Email is required"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As DevExpress.Web.ValidationSettings)
        Me.__BuildControl__control5(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlemail() As DevExpress.Web.ASPxTextBox
        Dim ctrl As New DevExpress.Web.ASPxTextBox()
        Me.email = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "email"
        ctrl.Caption = "Email"
        Me.__BuildControl__control3(ctrl.CaptionSettings)
        Me.__BuildControl__control4(ctrl.ValidationSettings)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLogIn() As DevExpress.Web.ASPxButton
        Dim ctrl As New DevExpress.Web.ASPxButton()
        Me.LogIn = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "LogIn"
        ctrl.Text = "Log in"
        RemoveHandler ctrl.Click, AddressOf MyBase.LogIn_Click
        AddHandler ctrl.Click, AddressOf MyBase.LogIn_Click
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlClientArea(ByVal __ctrl As System.Web.UI.Control)
        Dim summaryControl As System.Web.UI.WebControls.ValidationSummary = Me.__BuildControl__control2()
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(summaryControl)
        Dim emailControl As DevExpress.Web.ASPxTextBox = Me.__BuildControlemail()
        parser.AddParsedSubObject(emailControl)
        Dim logInButton As DevExpress.Web.ASPxButton = Me.__BuildControlLogIn()
        parser.AddParsedSubObject(logInButton)
        __ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__RenderClientArea))
    End Sub

    Private Sub __RenderClientArea(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
        __w.Write(vbCrLf & "     " & vbCrLf & "<div class=""accountHeader"">" & vbCrLf & "    <h2>Associate your ")
        __w.Write(System.Web.HttpUtility.HtmlEncode(Me.ProviderName))
        __w.Write(" account</h2>" & vbCrLf & "</div>" & vbCrLf)
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & "<p>" & vbCrLf & "    You've authenticated with <strong>")
        __w.Write(System.Web.HttpUtility.HtmlEncode(Me.ProviderName))
        __w.Write("</strong>. Please enter an email below for the current site" & vbCrLf & "    and click the Log in button." & vbCrLf & "</p>" & vbCrLf & "    ")
        parameterContainer.Controls(1).RenderControl(__w)
        __w.Write("<br />" & vbCrLf & "    ")
        parameterContainer.Controls(2).RenderControl(__w)
        __w.Write(vbCrLf)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As account_registerexternallogin_aspx)
        __ctrl.MasterPageFile = "~/Light.master"
        Me.InitializeCulture()
        Me.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlClientArea)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -1831258375
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
