' Serves ~/pages/print_inv.aspx by extending pages_print_inv. The first instance wraps the page,
' Root3.master and the inv_print report control into a dependency set shared by later instances.
' When the runtime initializes each instance, FrameworkInitialize sets the master page and queues
' a MainContent template that creates the report control and stores it in uc_test. It then
' attaches the dependencies and enables request validation.
Imports DortenorWA.userControls
Namespace Global.ASP
    Public Class pages_print_inv_aspx
        Inherits Global.pages_print_inv
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Filled by the first constructor and read by every FrameworkInitialize, so the
        ''' constructor must run first, as the runtime ensures.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/pages/print_inv.aspx"
            If Not __initialized Then
                ' A bound of 2 gives three entries; any new source file needs a larger bound.
                Dim dependencies(2) As String
                dependencies(0) = "~/pages/print_inv.aspx"
                dependencies(1) = "~/Root3.master"
                dependencies(2) = "~/userControls/reports/inv_print.ascx"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                ' Fails with InvalidCastException if the profile in the context is not a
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
        ''' The field uc_test is set before the control is added to the tree, so it is non-null once
        ''' the template has run.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluc_test() As usercontrols_reports_inv_print_ascx
            Dim ctrl As usercontrols_reports_inv_print_ascx = New usercontrols_reports_inv_print_ascx()
            Me.uc_test = ctrl
            ' Ties the control to this page so that it goes through the same lifecycle stages.
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "uc_test"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim ucTest As usercontrols_reports_inv_print_ascx = Me.__BuildControluc_test()
            parser.AddParsedSubObject(ucTest)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As pages_print_inv_aspx)
            __ctrl.Title = ""
            ' Must be set before PreInit ends; the framework throws if the master page is changed
            ' later.
            __ctrl.MasterPageFile = "~/Root3.master"
            Me.InitializeCulture()
            Me.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The order matters: the base initializes first, and the tree and master page must
            ' exist before the later steps.
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Enables request validation for Form, QueryString and Cookies; suspicious values
            ' throw when read.
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 861342619
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
