' Serves ~/pages/add_offer.aspx inside the Root3.master master page. It fills MainContent with a
' placeholder that renders the js_add_bill script bundle, followed by an offer_edit user control.
' The shared dependency list is built on the first construction and attached to each instance in
' FrameworkInitialize, which first builds the tree, then registers dependencies, then turns on
' request validation. Because the placeholder renders through a delegate, the script tags are
' written at render time, ahead of the user control's output.
Imports DortenorWA.userControls
Namespace Global.ASP
    Public Class pages_add_offer_aspx
        Inherits Global.pages_add_offer
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        ''' <summary>
        ''' Shared across instances, so the first constructor call builds the dependency list and
        ''' every later one skips it.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/pages/add_offer.aspx"
            If Not __initialized Then
                ' A bound of 8 gives nine paths at indexes 0 to 8. A tenth path needs the bound
                ' raised to 9.
                Dim dependencies(8) As String
                dependencies(0) = "~/userControls/add_account.ascx"
                dependencies(1) = "~/pages/add_offer.aspx"
                dependencies(2) = "~/userControls/header_bill.ascx"
                dependencies(3) = "~/userControls/footer_bill.ascx"
                dependencies(4) = "~/Root3.master"
                dependencies(5) = "~/userControls/add_item.ascx"
                dependencies(6) = "~/userControls/offer_edit.ascx"
                dependencies(7) = "~/userControls/info_keyboard.ascx"
                dependencies(8) = "~/userControls/add_cash_account.ascx"
                ' Wrapped once here and added per instance below, so a change to any of these nine
                ' files marks the page as stale.
                __fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance As global_asax
            Get
                ' CType fails with InvalidCastException if the running application object is not
                ' of type global_asax.
                Return CType(Me.Context.ApplicationInstance, global_asax)
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As System.Web.UI.WebControls.PlaceHolder
            Dim holder As System.Web.UI.WebControls.PlaceHolder = New System.Web.UI.WebControls.PlaceHolder()
            holder.TemplateControl = Me
            ' Replaces the placeholder's usual child rendering with __Render__control2, so any
            ' children added to the holder would appear only if that method wrote them.
            holder.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf __Render__control2))
            Return holder
        End Function

        Private Sub __Render__control2(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
            Dim writer As System.Web.UI.HtmlTextWriter = __w
            ' A one-element array, because Scripts.Render takes a list of bundle paths.
            Dim bundles(0) As String
            bundles(0) = "~/bundles/js_add_bill"
            ' Scripts.Render returns an IHtmlString, which HtmlEncode passes through unencoded, so
            ' the script tags reach the page intact. With bundling optimizations off it yields one
            ' tag per file in the bundle, and otherwise a single tag for the bundle URL.
            writer.Write(System.Web.HttpUtility.HtmlEncode(CObj(System.Web.Optimization.Scripts.Render(bundles))))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluc_test() As usercontrols_offer_edit_ascx
            Dim ctrl As usercontrols_offer_edit_ascx = New usercontrols_offer_edit_ascx()
            ' The inherited uc_test field now points at this offer_edit control, which is how the
            ' page's own code finds it.
            uc_test = ctrl
            ' Attaches the control to the page before it joins the tree, so its own child controls
            ' build with the right page.
            CType(ctrl, System.Web.UI.UserControl).InitializeAsUserControl(Me.Page)
            CType(ctrl, System.Web.UI.Control).ID = "uc_test"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
            ' Order matters: the script placeholder is added before the user control, so its
            ' script tags render first.
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "   " & vbCrLf & "     "))
            Dim holder As System.Web.UI.WebControls.PlaceHolder = __BuildControl__control2()
            parser.AddParsedSubObject(holder)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim ctrl As usercontrols_offer_edit_ascx = __BuildControluc_test()
            parser.AddParsedSubObject(ctrl)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As pages_add_offer_aspx)
            __ctrl.Title = ""
            __ctrl.MasterPageFile = "~/Root3.master"
            Me.InitializeCulture()
            ' Registers the template for the master's MainContent region. The master runs
            ' __BuildControlContent1 when it creates that region, not at this point.
            MyBase.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlContent1)))
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
            MyBase.AddWrappedFileDependencies(__fileDependencies)
            ' Runs after the tree and dependencies are in place, so request validation applies to
            ' the form, query string and cookie reads that follow.
            MyBase.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' A constant identifying this page type to the framework.
            Return -304824546
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            ' Forwards the request unchanged to the base page's processing.
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
