' Serves ~/pages/print_adj.aspx inside Root3.master, with MainContent holding only the reports
' adj_print user control between whitespace literals. The constructor builds a three-file
' dependency list once for the type. FrameworkInitialize builds the tree, attaches those
' dependencies and enables request validation, in that order.
Imports DortenorWA.userControls
Namespace Global.ASP
    Public Class pages_print_adj_aspx
        Inherits Global.pages_print_adj
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        ''' <summary>
        ''' Shared across requests, so the dependency array is built only by the first page
        ''' instance.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/pages/print_adj.aspx"
            If Not __initialized Then
                ' A bound of 2 yields three slots, for this page, the master page and the report
                ' control.
                Dim dependencies(2) As String
                dependencies(0) = "~/pages/print_adj.aspx"
                dependencies(1) = "~/Root3.master"
                dependencies(2) = "~/userControls/reports/adj_print.ascx"
                ' Once wrapped, the list is attached to every instance, so an edit to the report
                ' control also marks this page as stale.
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
                Return CType(Me.Context.ApplicationInstance, global_asax)
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluc_test() As usercontrols_reports_adj_print_ascx
            Dim ctrl As usercontrols_reports_adj_print_ascx = New usercontrols_reports_adj_print_ascx()
            ' Assigning the inherited uc_test field gives the page's own code its reference to the
            ' report control.
            uc_test = ctrl
            ' Ties the control to this page before it is added, so its markup builds against the
            ' same page.
            CType(ctrl, System.Web.UI.UserControl).InitializeAsUserControl(Me.Page)
            CType(ctrl, System.Web.UI.Control).ID = "uc_test"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            ' The literals keep the whitespace around the control, and the control sits between
            ' them in the order added.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim ctrl As usercontrols_reports_adj_print_ascx = __BuildControluc_test()
            parser.AddParsedSubObject(ctrl)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As pages_print_adj_aspx)
            __ctrl.Title = ""
            __ctrl.MasterPageFile = "~/Root3.master"
            Me.InitializeCulture()
            ' The master page runs this template when it creates its MainContent region, passing
            ' that region as the container.
            MyBase.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlContent1)))
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
            MyBase.AddWrappedFileDependencies(__fileDependencies)
            ' Placed last, so reads of form, query string and cookie data later in the request are
            ' validated.
            MyBase.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' Fixed identifier the framework uses to tell this page type from others.
            Return -637163554
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            ' Hands the request straight to the base page.
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
