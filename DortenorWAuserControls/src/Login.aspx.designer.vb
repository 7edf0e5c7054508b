Imports DortenorWA.userControls
Imports System.Web.UI
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
Public Class account_login_aspx
    Inherits Global.Login
    Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/Account/Login.aspx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            Dim dependencies As String() = New String(2) {}
            dependencies(0) = "~/Account/Login.aspx"
            dependencies(1) = "~/Root3.master"
            dependencies(2) = "~/Account/OpenAuthProviders.ascx"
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
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile,Global.System.Web.Profile.DefaultProfile)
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
            Return CType(Me.Context.ApplicationInstance,Global.ASP.global_asax)
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Sub __BuildControlUserNameRequiredField(__ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlUserNameValidation(__ctrl As BootstrapEditorValidationSettings)
        __ctrl.ErrorDisplayMode = ErrorDisplayMode.ImageWithText
        __BuildControlUserNameRequiredField(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControltbUserName() As BootstrapTextBox
        Dim textBox As BootstrapTextBox = New BootstrapTextBox()
        tbUserName = textBox
        textBox.TemplateControl = Me
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ApplyStyleSheetThemeInternal()
        textBox.ID = "tbUserName"
        CType(textBox, IAttributeAccessor).SetAttribute("cssclass-control", "form-control")
        CType(textBox, IAttributeAccessor).SetAttribute("xmlns:dx", "devexpress.web")
        __BuildControlUserNameValidation(textBox.ValidationSettings)
        textBox.Caption = Convert.ToString(MyBase.GetGlobalResourceObject("Resource", "user_name"), System.Globalization.CultureInfo.CurrentCulture)
        Return textBox
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlPasswordRequiredField(__ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlPasswordValidation(__ctrl As BootstrapEditorValidationSettings)
        __ctrl.ErrorDisplayMode = ErrorDisplayMode.ImageWithText
        __BuildControlPasswordRequiredField(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControltbPassword() As BootstrapTextBox
        Dim textBox As BootstrapTextBox = New BootstrapTextBox()
        tbPassword = textBox
        textBox.TemplateControl = Me
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ApplyStyleSheetThemeInternal()
        textBox.ID = "tbPassword"
        CType(textBox, IAttributeAccessor).SetAttribute("cssclass-control", "form-control")
        textBox.Password = True
        CType(textBox, IAttributeAccessor).SetAttribute("xmlns:dx", "devexpress.web")
        __BuildControlPasswordValidation(textBox.ValidationSettings)
        textBox.Caption = Convert.ToString(MyBase.GetGlobalResourceObject("Resource", "password"), System.Globalization.CultureInfo.CurrentCulture)
        Return textBox
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnLogin() As BootstrapButton
        Dim button As BootstrapButton = New BootstrapButton()
        btnLogin = button
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ApplyStyleSheetThemeInternal()
        button.ID = "btnLogin"
        button.CssClasses.Control = "btn btn-primary btn-lg mb-3"
        button.SettingsBootstrap.RenderOption = BootstrapRenderOption.Primary
        button.UseSubmitBehavior = True
        button.ValidationGroup = "LoginUserValidationGroup"
        button.Text = Convert.ToString(MyBase.GetGlobalResourceObject("Resource", "login"), System.Globalization.CultureInfo.CurrentCulture)
        RemoveHandler button.Click, AddressOf btnLogin_Click
        AddHandler button.Click, AddressOf btnLogin_Click
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlMainContent(__ctrl As Control)
        Dim userNameBox As BootstrapTextBox = __BuildControltbUserName()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(userNameBox)
        Dim passwordBox As BootstrapTextBox = __BuildControltbPassword()
        parser.AddParsedSubObject(passwordBox)
        Dim loginButton As BootstrapButton = __BuildControlbtnLogin()
        parser.AddParsedSubObject(loginButton)
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderMainContent))
    End Sub

    Private Sub __RenderMainContent(__w As HtmlTextWriter, parameterContainer As Control)
        __w.Write(vbCrLf & "    ")
        MyBase.WriteUTF8ResourceString(__w, 17839, 327, True)
        __w.Write(Resources.Resource.login)
        __w.Write("</h2>" & vbCrLf & "   </div> " & vbCrLf & "</div>" & vbCrLf & vbCrLf & "!-->" & vbCrLf & "<div class=""align-items-center card"">" & vbCrLf & "    " & vbCrLf & "    <div class=""card-header"">" & vbCrLf & "       " & vbCrLf & "    " & vbCrLf)
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & vbCrLf & "    " & vbCrLf)
        parameterContainer.Controls(1).RenderControl(__w)
        __w.Write(vbCrLf & "<br />" & vbCrLf & "        " & vbCrLf)
        parameterContainer.Controls(2).RenderControl(__w)
        __w.Write(vbCrLf & "    " & vbCrLf & "        </div>" & vbCrLf & vbCrLf & "     " & vbCrLf & " </div>" & vbCrLf & vbCrLf & "<br />" & vbCrLf & "     </div>" & vbCrLf & "                    </div>" & vbCrLf & "                    </div>" & vbCrLf)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(__ctrl As account_login_aspx)
        __ctrl.MasterPageFile = "~/Root3.master"
        Me.InitializeCulture()
        MyBase.AddContentTemplate("MainContent", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlMainContent)))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        MyBase.AddWrappedFileDependencies(__fileDependencies)
        MyBase.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -277376598
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
