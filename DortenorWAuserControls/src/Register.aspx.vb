Imports DortenorWA.userControls
Namespace Global.ASP
    ''' <summary>
    ''' Page handler for ~/Account/Register.aspx, built over Register. The fields and button are
    ''' assigned to base members so its click handler can read them.
    ''' </summary>
    Public Class account_register_aspx
        Inherits Global.Register
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        ''' <summary>
        ''' Shared across every instance of this page class, so the dependency list below is built
        ''' by the first constructor call only and reused by later ones.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the wrapped form of the three paths from the constructor. FrameworkInitialize
        ''' hands this same object to AddWrappedFileDependencies on each request, so the paths are
        ''' wrapped only once.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            ' Set on every instance, outside the shared block, so each page object carries its own
            ' virtual path even when the dependency list already exists.
            MyBase.AppRelativeVirtualPath = "~/Account/Register.aspx"
            If Not __initialized Then
                ' Light.master is the page's master, and Root.master is listed too. A change to
                ' either invalidates the compiled page.
                Dim dependencies(2) As String
                dependencies(0) = "~/Account/Register.aspx"
                dependencies(1) = "~/Light.master"
                dependencies(2) = "~/Root.master"
                ' The string array is only a local and its wrapped result is what is kept.
                ' __initialized is set after this assignment, so the flag is raised only once the
                ' value is stored.
                __fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Casts the request's profile to DefaultProfile. If the configured profile object is of
        ''' another type, the CType throws InvalidCastException when this property is read.
        ''' </summary>
        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' Same cast pattern for the running application object, typed as global_asax so page code
        ''' can reach its members without a cast of its own.
        ''' </summary>
        Protected ReadOnly Property ApplicationInstance() As global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, global_asax)
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlErrorMessage() As System.Web.UI.WebControls.Literal
            ' Builds an empty literal and stores it in the base field ErrorMessage so code in
            ' Register can set its Text. With no text it renders nothing and the red paragraph
            ' stays empty.
            Dim ctrl As New System.Web.UI.WebControls.Literal()
            ErrorMessage = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "ErrorMessage"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As DevExpress.Web.EditorCaptionSettings)
            ' Places the caption above the editor instead of beside it. The other three fields use
            ' the same setting through their own helpers.
            __ctrl.Position = DevExpress.Web.EditorCaptionPosition.Top
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
            ' Shown when the user-name box is empty at validation time. IsRequired is what turns
            ' the rule on; the text alone does nothing.
            __ctrl.ErrorText = "User Name is required."
            __ctrl.IsRequired = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As DevExpress.Web.ValidationSettings)
            ' All four fields and btnCreateUser share RegisterUserValidationGroup. A field given
            ' another group is not checked when the button is clicked.
            __ctrl.ValidationGroup = "RegisterUserValidationGroup"
            ' Dynamic display takes no space until an error is shown, and Bottom with Text mode
            ' puts the plain message under the box. The other three fields repeat these settings.
            __ctrl.Display = DevExpress.Web.Display.Dynamic
            __ctrl.ErrorTextPosition = DevExpress.Web.ErrorTextPosition.Bottom
            __ctrl.ErrorDisplayMode = DevExpress.Web.ErrorDisplayMode.Text
            ' Passes the settings' existing RequiredField object to the helper, so the user-name
            ' rule is configured in place rather than replaced.
            __BuildControl__control4(__ctrl.RequiredField)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltbUserName() As DevExpress.Web.ASPxTextBox
            Dim ctrl As New DevExpress.Web.ASPxTextBox()
            tbUserName = ctrl
            ctrl.TemplateControl = Me
            ' The skin and stylesheet theme are applied before ID, Width and Caption are set, so
            ' those explicit values take precedence over theme values.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "tbUserName"
            ' Fixed 200 pixel width, repeated for all four text boxes. Change them together to
            ' keep the form even.
            ctrl.Width = New System.Web.UI.WebControls.Unit(200.0R, System.Web.UI.WebControls.UnitType.Pixel)
            ctrl.Caption = "User Name"
            __BuildControl__control2(ctrl.CaptionSettings)
            __BuildControl__control3(ctrl.ValidationSettings)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control5(ByVal __ctrl As DevExpress.Web.EditorCaptionSettings)
            __ctrl.Position = DevExpress.Web.EditorCaptionPosition.Top
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
            __ctrl.ErrorText = "E-mail is required."
            __ctrl.IsRequired = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As DevExpress.Web.RegularExpressionValidationPattern)
            __ctrl.ErrorText = "Email validation failed"
            __ctrl.ValidationExpression = "\w+([-+.']\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As DevExpress.Web.ValidationSettings)
            __ctrl.ValidationGroup = "RegisterUserValidationGroup"
            __ctrl.Display = DevExpress.Web.Display.Dynamic
            __ctrl.ErrorTextPosition = DevExpress.Web.ErrorTextPosition.Bottom
            __ctrl.ErrorDisplayMode = DevExpress.Web.ErrorDisplayMode.Text
            ' The e-mail box is the only field with two rules: this required message and the
            ' pattern check set up below.
            __BuildControl__control7(__ctrl.RequiredField)
            __BuildControl__control8(__ctrl.RegularExpression)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltbEmail() As DevExpress.Web.ASPxTextBox
            Dim ctrl As New DevExpress.Web.ASPxTextBox()
            tbEmail = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "tbEmail"
            ctrl.Width = New System.Web.UI.WebControls.Unit(200.0R, System.Web.UI.WebControls.UnitType.Pixel)
            ctrl.Caption = "E-mail"
            __BuildControl__control5(ctrl.CaptionSettings)
            __BuildControl__control6(ctrl.ValidationSettings)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As DevExpress.Web.EditorCaptionSettings)
            __ctrl.Position = DevExpress.Web.EditorCaptionPosition.Top
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
            __ctrl.ErrorText = "Password is required."
            __ctrl.IsRequired = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As DevExpress.Web.ValidationSettings)
            __ctrl.ValidationGroup = "RegisterUserValidationGroup"
            __ctrl.Display = DevExpress.Web.Display.Dynamic
            __ctrl.ErrorTextPosition = DevExpress.Web.ErrorTextPosition.Bottom
            __ctrl.ErrorDisplayMode = DevExpress.Web.ErrorDisplayMode.Text
            ' Only presence is checked for the password. No length or character rule is set here,
            ' so any non-empty text passes this step.
            __BuildControl__control11(__ctrl.RequiredField)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltbPassword() As DevExpress.Web.ASPxTextBox
            Dim ctrl As New DevExpress.Web.ASPxTextBox()
            tbPassword = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "tbPassword"
            ' ClientInstanceName "Password" exposes this box as a global script object. The
            ' confirm box's validation script calls Password.GetText(), so renaming either side
            ' breaks the match check.
            ctrl.ClientInstanceName = "Password"
            ' Password = True masks the typed characters. The confirm box below does the same.
            ctrl.Password = True
            ctrl.Width = New System.Web.UI.WebControls.Unit(200.0R, System.Web.UI.WebControls.UnitType.Pixel)
            ctrl.Caption = "Password"
            __BuildControl__control9(ctrl.CaptionSettings)
            __BuildControl__control10(ctrl.ValidationSettings)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As DevExpress.Web.EditorCaptionSettings)
            __ctrl.Position = DevExpress.Web.EditorCaptionPosition.Top
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
            __ctrl.ErrorText = "Confirm Password is required."
            __ctrl.IsRequired = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As DevExpress.Web.ValidationSettings)
            __ctrl.ValidationGroup = "RegisterUserValidationGroup"
            __ctrl.Display = DevExpress.Web.Display.Dynamic
            __ctrl.ErrorTextPosition = DevExpress.Web.ErrorTextPosition.Bottom
            __ctrl.ErrorDisplayMode = DevExpress.Web.ErrorDisplayMode.Text
            ' Unlike the e-mail box, no pattern is attached here. Matching the password is left to
            ' the client script set later in __BuildControltbConfirmPassword.
            __BuildControl__control14(__ctrl.RequiredField)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control15(ByVal __ctrl As DevExpress.Web.TextBoxClientSideEvents)
            ' Runs in the browser and needs the two texts to be equal character for character.
            ' "abc" against "abc " fails. Two empty boxes pass here and are left to the
            ' required-field rule.
            __ctrl.Validation = "function(s, e) {" & vbCrLf &
                "            var originalPasswd = Password.GetText();" & vbCrLf &
                "            var currentPasswd = s.GetText();" & vbCrLf &
                "            e.isValid = (originalPasswd  == currentPasswd );" & vbCrLf &
                "            e.errorText = 'The Password and Confirmation Password must match.';" & vbCrLf &
                "        }"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltbConfirmPassword() As DevExpress.Web.ASPxTextBox
            Dim ctrl As New DevExpress.Web.ASPxTextBox()
            tbConfirmPassword = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "tbConfirmPassword"
            ctrl.Password = True
            ctrl.Width = New System.Web.UI.WebControls.Unit(200.0R, System.Web.UI.WebControls.UnitType.Pixel)
            ctrl.Caption = "Confirm password"
            __BuildControl__control12(ctrl.CaptionSettings)
            __BuildControl__control13(ctrl.ValidationSettings)
            ' The script in these events reads the other box through its client name, so both
            ' boxes must render on the same page for the check to work.
            __BuildControl__control15(ctrl.ClientSideEvents)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnCreateUser() As DevExpress.Web.ASPxButton
            Dim ctrl As New DevExpress.Web.ASPxButton()
            btnCreateUser = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "btnCreateUser"
            ctrl.Text = "Create User"
            ' Clicking runs the browser-side check for this group only. Any failing field in it
            ' blocks the postback, so btnCreateUser_Click is not reached from that click.
            ctrl.ValidationGroup = "RegisterUserValidationGroup"
            ' The handler lives in the base class Register. Removing before adding leaves exactly
            ' one subscription on this button.
            RemoveHandler ctrl.Click, AddressOf MyBase.btnCreateUser_Click
            AddHandler ctrl.Click, AddressOf MyBase.btnCreateUser_Click
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlClientArea(ByVal __ctrl As System.Web.UI.Control)
            ' Children are added in call order and render in that order, so the sequence below is
            ' the form's top-to-bottom layout.
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            ' The ErrorMessage literal is placed inside the red paragraph, so any text assigned to
            ' it shows in red under the heading.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <div class=""accountHeader"">" & vbCrLf & "    <h2>Create a New Account</h2>" & vbCrLf & "    <p>Use the form below to create a new account.</p>" & vbCrLf & "    <p style=""color:red"">" & vbCrLf & "      "))
            Dim errorLiteral As System.Web.UI.WebControls.Literal = __BuildControlErrorMessage()
            parser.AddParsedSubObject(errorLiteral)
            ' Closes the paragraph and header div opened two calls earlier. The two literals must
            ' stay balanced around the ErrorMessage control.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    </p>" & vbCrLf & "</div>" & vbCrLf))
            Dim userNameBox As DevExpress.Web.ASPxTextBox = __BuildControltbUserName()
            parser.AddParsedSubObject(userNameBox)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
            Dim emailBox As DevExpress.Web.ASPxTextBox = __BuildControltbEmail()
            parser.AddParsedSubObject(emailBox)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
            Dim passwordBox As DevExpress.Web.ASPxTextBox = __BuildControltbPassword()
            parser.AddParsedSubObject(passwordBox)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
            Dim confirmBox As DevExpress.Web.ASPxTextBox = __BuildControltbConfirmPassword()
            parser.AddParsedSubObject(confirmBox)
            ' Only the button gets an HTML break before it. The fields are separated by bare
            ' newlines.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<br />" & vbCrLf))
            Dim createButton As DevExpress.Web.ASPxButton = __BuildControlbtnCreateUser()
            parser.AddParsedSubObject(createButton)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As account_register_aspx)
            ' Light.master must define a ContentPlaceHolder with ID MainContent, because the
            ' template added below is bound to that name.
            __ctrl.MasterPageFile = "~/Light.master"
            ' Culture is initialised here, before the content template is registered.
            Me.InitializeCulture()
            ' The delegate is stored, not run. __BuildControlClientArea executes only when the
            ' master page instantiates the MainContent template, and that is when the fields and
            ' button get assigned to their base members.
            MyBase.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlClientArea)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' Base setup runs first, then the control tree is built, then the shared dependency
            ' object from the constructor is attached to this request.
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
            MyBase.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, so posted values with markup-like content are rejected
            ' when read.
            MyBase.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' This value feeds view-state validation. Changing it breaks postbacks from pages
            ' already served.
            Return 912455876
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            ' Delegates straight to the base page pipeline. IRequiresSessionState on the class is
            ' what gives this handler session state.
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
