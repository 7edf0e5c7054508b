Imports DortenorWA.userControls
Namespace Global.ASP
    ''' <summary>
    ''' Page handler for the two-step sign-in page. The sendcode panel picks a delivery method, and
    ''' the verifycode panel takes the code and the remember choice.
    ''' </summary>
    Public Class account_twofactorauthenticationsignin_aspx
        Inherits Global.TwoFactorAuthenticationSignIn
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        ''' <summary>
        ''' Shared by all instances. The first constructor builds the dependency list and later ones
        ''' skip it.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Wrapped dependency object reused by FrameworkInitialize on every request, so the three
        ''' paths are wrapped only once.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            ' Set per instance, outside the shared block, so every page object carries its own
            ' path.
            MyBase.AppRelativeVirtualPath = "~/Account/TwoFactorAuthenticationSignIn.aspx"
            If Not __initialized Then
                ' Light.master is the page's master, and Root.master is listed as well. A change
                ' to either invalidates the compiled page.
                Dim dependencies(2) As String
                dependencies(0) = "~/Account/TwoFactorAuthenticationSignIn.aspx"
                dependencies(1) = "~/Light.master"
                dependencies(2) = "~/Root.master"
                ' The flag is raised only after the wrapped value is stored.
                __fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Casts to DefaultProfile. A profile of another type makes reading this property throw
        ''' InvalidCastException.
        ''' </summary>
        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' Typed access to the running application object as global_asax.
        ''' </summary>
        Protected ReadOnly Property ApplicationInstance() As global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, global_asax)
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As DevExpress.Web.EditorCaptionSettings)
            ' Caption above the combo box. The Code box uses the same placement through its own
            ' helper.
            __ctrl.Position = DevExpress.Web.EditorCaptionPosition.Top
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlProviders() As DevExpress.Web.ASPxComboBox
            Dim ctrl As New DevExpress.Web.ASPxComboBox()
            ' Stored in the base field Providers so page code in TwoFactorAuthenticationSignIn can
            ' reach this combo box.
            Providers = ctrl
            ' Skin and stylesheet theme are applied before Caption and ID, so the explicit values
            ' set after them take precedence.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ApplyStyleSheetThemeInternal()
            ' No items are added here, so the list stays empty unless page code fills it before
            ' rendering.
            ctrl.Caption = "Select Two-Factor Authentication Provider"
            ctrl.ID = "Providers"
            __BuildControl__control2(ctrl.CaptionSettings)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSelectProvider() As DevExpress.Web.ASPxButton
            Dim ctrl As New DevExpress.Web.ASPxButton()
            SelectProvider = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "SelectProvider"
            ctrl.Text = "Submit"
            ' ProviderSubmit_Click is defined in TwoFactorAuthenticationSignIn. Removing before
            ' adding leaves one subscription; CodeSubmit below follows the same pattern.
            RemoveHandler ctrl.Click, AddressOf MyBase.ProviderSubmit_Click
            AddHandler ctrl.Click, AddressOf MyBase.ProviderSubmit_Click
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlsendcode() As System.Web.UI.WebControls.PlaceHolder
            Dim ctrl As New System.Web.UI.WebControls.PlaceHolder()
            ' A PlaceHolder renders no tag of its own. Toggling its Visible hides or shows the
            ' heading, combo box and button together.
            sendcode = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "sendcode"
            Dim parser As System.Web.UI.IParserAccessor = ctrl
            ' The heading literal comes first, then the combo box, a break, and the button, in the
            ' order they are added.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <h4>Send verification code</h4>" & vbCrLf & "    "))
            Dim providersCombo As DevExpress.Web.ASPxComboBox = __BuildControlProviders()
            parser.AddParsedSubObject(providersCombo)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("<br />" & vbCrLf & "    "))
            Dim selectButton As DevExpress.Web.ASPxButton = __BuildControlSelectProvider()
            parser.AddParsedSubObject(selectButton)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlHiddenField() As DevExpress.Web.ASPxHiddenField
            Dim ctrl As New DevExpress.Web.ASPxHiddenField()
            ' Stored in the base field HiddenField. No values are set here, so it starts empty and
            ' any entries come from other code.
            HiddenField = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "HiddenField"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As DevExpress.Web.EditorCaptionSettings)
            __ctrl.Position = DevExpress.Web.EditorCaptionPosition.Top
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control5(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
            ' An empty code box reports this message. No length or digit pattern is set, so any
            ' non-empty text passes.
            __ctrl.IsRequired = True
            __ctrl.ErrorText = "Code is required"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As DevExpress.Web.ValidationSettings)
            ' Only a required rule is set, with no ValidationGroup. Neither button sets a group
            ' either, so all of them share the default group.
            __BuildControl__control5(__ctrl.RequiredField)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlCode() As DevExpress.Web.ASPxTextBox
            Dim ctrl As New DevExpress.Web.ASPxTextBox()
            ' Stored in the base field Code so base-class code can read the entered value.
            Code = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "Code"
            ctrl.Caption = "Code"
            __BuildControl__control3(ctrl.CaptionSettings)
            __BuildControl__control4(ctrl.ValidationSettings)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRememberBrowser() As DevExpress.Web.ASPxCheckBox
            Dim ctrl As New DevExpress.Web.ASPxCheckBox()
            ' Stored in the base field RememberBrowser so base-class code can read its checked
            ' state.
            RememberBrowser = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "RememberBrowser"
            ' Only the label is set, so the box starts unchecked and the user must tick it.
            ctrl.Text = "Remember Me"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlCodeSubmit() As DevExpress.Web.ASPxButton
            Dim ctrl As New DevExpress.Web.ASPxButton()
            CodeSubmit = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "CodeSubmit"
            ' Both buttons read Submit, so only the panel each sits in tells them apart to the
            ' user.
            ctrl.Text = "Submit"
            RemoveHandler ctrl.Click, AddressOf MyBase.CodeSubmit_Click
            AddHandler ctrl.Click, AddressOf MyBase.CodeSubmit_Click
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlverifycode() As System.Web.UI.WebControls.PlaceHolder
            Dim ctrl As New System.Web.UI.WebControls.PlaceHolder()
            verifycode = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "verifycode"
            ' The verify step starts hidden while sendcode is shown, so a first request offers
            ' only provider selection. The code box, checkbox and submit button do not render
            ' until page code sets Visible.
            ctrl.Visible = False
            Dim parser As System.Web.UI.IParserAccessor = ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <h4>Enter verification code</h4>" & vbCrLf & "    "))
            Dim hidden As DevExpress.Web.ASPxHiddenField = __BuildControlHiddenField()
            ' The hidden field is the first child of the verify panel, so it renders only when
            ' this panel is visible.
            parser.AddParsedSubObject(hidden)
            Dim codeBox As DevExpress.Web.ASPxTextBox = __BuildControlCode()
            parser.AddParsedSubObject(codeBox)
            ' No break separates the code box from the checkbox. The only break in this panel
            ' comes before the submit button.
            Dim rememberBox As DevExpress.Web.ASPxCheckBox = __BuildControlRememberBrowser()
            parser.AddParsedSubObject(rememberBox)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("<br />" & vbCrLf & "    "))
            Dim submitButton As DevExpress.Web.ASPxButton = __BuildControlCodeSubmit()
            parser.AddParsedSubObject(submitButton)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlClientArea(ByVal __ctrl As System.Web.UI.Control)
            ' Children render in the order added: the header, then the send panel, then the verify
            ' panel.
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "     " & vbCrLf & "<div class=""accountHeader"">" & vbCrLf & "    <h2>Two-Factor Authentication</h2>" & vbCrLf & "</div>" & vbCrLf))
            Dim sendPanel As System.Web.UI.WebControls.PlaceHolder = __BuildControlsendcode()
            parser.AddParsedSubObject(sendPanel)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
            Dim verifyPanel As System.Web.UI.WebControls.PlaceHolder = __BuildControlverifycode()
            parser.AddParsedSubObject(verifyPanel)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As account_twofactorauthenticationsignin_aspx)
            ' Light.master must have a MainContent placeholder for the template registered below.
            __ctrl.MasterPageFile = "~/Light.master"
            ' Culture setup runs before the content template is registered.
            Me.InitializeCulture()
            ' Only the delegate is stored here. __BuildControlClientArea and the panel builders
            ' run when the master instantiates MainContent, which is when the base fields receive
            ' their controls.
            MyBase.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlClientArea)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' Base setup runs first, then the control tree is built, then the shared dependency
            ' object from the constructor is attached, in that order.
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
            MyBase.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation for posted values, including the entered code.
            MyBase.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' A negative value is fine. Only its equality with the value used for served view
            ' state matters, so changing it breaks pending postbacks.
            Return -1927476222
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            ' Hands the request to the base page pipeline. IRequiresSessionState on the class
            ' gives it session state.
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
