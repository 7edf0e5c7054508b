' Serves ~/pages/add_inv_check.aspx by extending pages_add_inv_check with its markup-defined
' layout. The constructor sets the page's virtual path. On the first instance only, it also turns
' the list of source files into a dependency set kept in shared fields. FrameworkInitialize then
' picks Root3.master and the MyDefault theme, registers a deferred template for the MainContent
' region, attaches the shared dependencies and switches on request validation. The template,
' instantiated into the master page's MainContent placeholder, adds a stylesheet link, a
' script-bundle placeholder and the editor control kept in uc_test.
Imports DortenorWA.userControls
Namespace Global.ASP
    Public Class pages_add_inv_check_aspx
        Inherits Global.pages_add_inv_check
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        ''' <summary>
        ''' Shared by every instance of this page type; once True, later constructors skip
        ''' rebuilding the dependency set.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Built once in the constructor and handed back to the base class in every
        ''' FrameworkInitialize call.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/pages/add_inv_check.aspx"
            If Not __initialized Then
                ' A bound of 8 gives nine slots, indices 0 to 8, so adding a file means raising
                ' the bound as well as adding an assignment.
                Dim dependencies(8) As String
                dependencies(0) = "~/userControls/add_account.ascx"
                dependencies(1) = "~/userControls/add_cash_account.ascx"
                dependencies(2) = "~/userControls/inv_check_edit.ascx"
                dependencies(3) = "~/userControls/footer_bill.ascx"
                dependencies(4) = "~/Root3.master"
                dependencies(5) = "~/userControls/add_item.ascx"
                dependencies(6) = "~/userControls/header_bill_inv_check.ascx"
                dependencies(7) = "~/userControls/info_keyboard.ascx"
                dependencies(8) = "~/pages/add_inv_check.aspx"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                ' CType throws InvalidCastException if the context's profile is not a
                ' DefaultProfile.
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance() As global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, global_asax)
            End Get
        End Property

        ''' <summary>
        ''' Returns an empty placeholder whose output comes from __Render__control2, so the bundle
        ''' markup is produced at render time rather than when the tree is built.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As System.Web.UI.WebControls.PlaceHolder
            Dim holder As System.Web.UI.WebControls.PlaceHolder = New System.Web.UI.WebControls.PlaceHolder()
            holder.TemplateControl = Me
            holder.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__Render__control2))
            Return holder
        End Function

        Private Sub __Render__control2(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
            Dim writer As System.Web.UI.HtmlTextWriter = __w
            Dim bundlePaths(0) As String
            bundlePaths(0) = "~/bundles/js_add_bill"
            ' HtmlEncode given an IHtmlString returns its markup unchanged, so the script tags
            ' from Scripts.Render reach the page unescaped.
            writer.Write(System.Web.HttpUtility.HtmlEncode(CObj(System.Web.Optimization.Scripts.Render(bundlePaths))))
        End Sub

        ''' <summary>
        ''' Stores the control in uc_test before it joins the tree, so base-class code can reach it
        ''' through that field.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluc_test() As usercontrols_inv_check_edit_ascx
            Dim ctrl As usercontrols_inv_check_edit_ascx = New usercontrols_inv_check_edit_ascx()
            Me.uc_test = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "uc_test"
            Return ctrl
        End Function

        ''' <summary>
        ''' The order of the AddParsedSubObject calls is the render order: stylesheet link, script
        ''' bundles, then the editor control.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & " <link href=""DX.ashx?cssfile=~/App_Themes/MyStyle/style_gv.css"" type=""text/css"" rel=""stylesheet"" />" & vbCrLf & "     "))
            Dim scriptHolder As System.Web.UI.WebControls.PlaceHolder = Me.__BuildControl__control2()
            parser.AddParsedSubObject(scriptHolder)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim ucTest As usercontrols_inv_check_edit_ascx = Me.__BuildControluc_test()
            parser.AddParsedSubObject(ucTest)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As pages_add_inv_check_aspx)
            __ctrl.Title = ""
            ' The framework rejects changes to MasterPageFile and Theme after PreInit, so both are
            ' set while the tree is being built.
            __ctrl.MasterPageFile = "~/Root3.master"
            __ctrl.Theme = "MyDefault"
            Me.InitializeCulture()
            ' MainContent must match a ContentPlaceHolder ID in Root3.master, or the page fails
            ' when the master is applied.
            Me.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' Base initialization runs first, then the tree is built, the dependencies are
            ' attached and validation is enabled, in that order.
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' From here on, reading Form, QueryString or Cookies throws
            ' HttpRequestValidationException when a value looks like markup or script.
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1640324964
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
