' Builds and renders the account manage page. It sets the master page and fills its "MainContent"
' placeholder with a template holding two hyperlinks to the change-password page, both hidden at
' first, then writes the surrounding markup around them. The constructor computes the file
' dependencies once and keeps them in shared fields. FrameworkInitialize then builds the control
' tree, registers those dependencies and enables request input validation. The render method
' depends on the order the links are added: the change link comes first, the create link second.
Imports DortenorWA.userControls
Namespace Global.ASP
    Public Class account_manage_aspx
        Inherits Global.Manage
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        ''' <summary>
        ''' Shared by all instances, so only a constructor that finds it False builds the dependency
        ''' list.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/Account/Manage.aspx"
            If Not __initialized Then
                Dim dependencies(1) As String
                dependencies(0) = "~/Account/Manage.aspx"
                dependencies(1) = "~/Root3.master"
                ' The wrapped result is stored once and reused by every later instance in
                ' FrameworkInitialize.
                __fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                ' CType throws InvalidCastException if the context profile is some other type.
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance() As global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, global_asax)
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlChangePassword() As DevExpress.Web.ASPxHyperLink
            Dim ctrl As New DevExpress.Web.ASPxHyperLink()
            ' Assigning the inherited ChangePassword member lets Manage code reach this link, for
            ' example to change its Visible setting.
            Me.ChangePassword = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.NavigateUrl = "/Account/ChangePassword.aspx"
            ctrl.Visible = False
            ctrl.ID = "ChangePassword"
            ' The text comes from the global "Resource" key "change", converted with the current
            ' culture, so it follows the request's language.
            ctrl.Text = System.Convert.ToString(MyBase.GetGlobalResourceObject("Resource", "change"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlCreatePassword() As DevExpress.Web.ASPxHyperLink
            Dim ctrl As New DevExpress.Web.ASPxHyperLink()
            CreatePassword = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.NavigateUrl = "/Account/ChangePassword.aspx"
            ' Unlike the change link, this text is a fixed literal and is not localized.
            ctrl.Text = "[Create]"
            ctrl.Visible = False
            ctrl.ID = "CreatePassword"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlClientArea(ByVal __ctrl As System.Web.UI.Control)
            Dim changeLink As DevExpress.Web.ASPxHyperLink = __BuildControlChangePassword()
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            ' Adding the change link first makes it Controls(0), which __RenderClientArea relies
            ' on.
            parser.AddParsedSubObject(changeLink)
            Dim createLink As DevExpress.Web.ASPxHyperLink = __BuildControlCreatePassword()
            parser.AddParsedSubObject(createLink)
            ' Replaces normal child rendering, so both links appear only where __RenderClientArea
            ' calls RenderControl.
            __ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf __RenderClientArea))
        End Sub

        Private Sub __RenderClientArea(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
            __w.Write(vbCrLf & "    <div align=""center"">" & vbCrLf & vbCrLf & "<p>")
            ' Encoding keeps the success message from being read as markup.
            __w.Write(System.Web.HttpUtility.HtmlEncode(MyBase.SuccessMessage))
            __w.Write("</p>" & vbCrLf & "<div class=""accountHeader"">" & vbCrLf & "    <h2>")
            __w.Write(Resources.Resource.change_pw)
            __w.Write("</h2>" & vbCrLf & "</div>" & vbCrLf & "<ul>" & vbCrLf & "    <li>" & vbCrLf & "        ")
            __w.Write(Resources.Resource.password)
            __w.Write(":" & vbCrLf & " " & vbCrLf & "        ")
            ' Index 0 is the change link and index 1 the create link, following the order in
            ' __BuildControlClientArea.
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "        ")
            parameterContainer.Controls(1).RenderControl(__w)
            __w.Write(vbCrLf & " " & vbCrLf & "    </li>" & vbCrLf & "   " & vbCrLf & "     " & vbCrLf & "     " & vbCrLf & "    " & vbCrLf & "</ul>" & vbCrLf & vbCrLf & "    </div>" & vbCrLf & "     " & vbCrLf)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As account_manage_aspx)
            __ctrl.MasterPageFile = "~/Root3.master"
            ' Culture is set before the template is registered, so resource lookups made later
            ' during the build use it.
            Me.InitializeCulture()
            ' The template is only registered here; its controls are built when the master page
            ' instantiates the MainContent placeholder.
            MyBase.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlClientArea)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
            MyBase.AddWrappedFileDependencies(__fileDependencies)
            ' Marks the request collections so their values are checked for dangerous input when
            ' they are read.
            MyBase.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 565106465
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            ' Adds nothing of its own and passes the request to the base page pipeline.
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
