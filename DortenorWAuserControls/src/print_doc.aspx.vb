' Serves ~/pages/print_doc.aspx by extending pages_print_doc. The constructor records the virtual
' path and, only while the shared flag is unset, wraps three source files into a dependency set.
' FrameworkInitialize builds the tree: it sets Root3.master and registers a MainContent template
' that creates the doc_print report control and stores it in uc_test. It then adds the
' dependencies and enables request validation.
Imports DortenorWA.userControls
Namespace Global.ASP
    Public Class pages_print_doc_aspx
        Inherits Global.pages_print_doc
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        ''' <summary>
        ''' Static, so it holds for the whole application domain, not per request.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/pages/print_doc.aspx"
            If Not __initialized Then
                ' Three files, indices 0 to 2, including this page and its master page.
                Dim dependencies(2) As String
                dependencies(0) = "~/pages/print_doc.aspx"
                dependencies(1) = "~/Root3.master"
                dependencies(2) = "~/userControls/reports/doc_print.ascx"
                ' The wrapped set is kept as Object because it is only passed back to
                ' AddWrappedFileDependencies.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance() As global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, global_asax)
            End Get
        End Property

        ''' <summary>
        ''' Sets ID to uc_test, so the control's client and naming IDs derive from that name inside
        ''' the MainContent container.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluc_test() As usercontrols_reports_doc_print_ascx
            Dim ctrl As usercontrols_reports_doc_print_ascx = New usercontrols_reports_doc_print_ascx()
            Me.uc_test = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "uc_test"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            ' The leading and trailing literals reproduce whitespace only; the user control is the
            ' sole functional child.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim ucTest As usercontrols_reports_doc_print_ascx = Me.__BuildControluc_test()
            parser.AddParsedSubObject(ucTest)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As pages_print_doc_aspx)
            __ctrl.Title = ""
            __ctrl.MasterPageFile = "~/Root3.master"
            ' Called before the template is registered, so any culture set by a base-class
            ' override is in place before the content is built.
            Me.InitializeCulture()
            ' MainContent must match a ContentPlaceHolder ID in Root3.master, or applying the
            ' master fails.
            Me.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
            ' Registers the source files as response file dependencies, so cached output of this
            ' page is dropped when one of them changes.
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 594678687
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
