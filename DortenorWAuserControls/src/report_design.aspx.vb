' Serves ~/pages/report_design.aspx as a subclass of pages_report_design. The constructor sets the
' virtual path and, on first use, wraps three source files into a shared dependency set.
' FrameworkInitialize gives the page Root3.master, registers a MainContent template and attaches
' the dependencies. The template later creates the design_list control and stores it in uc_test.
' Request validation is switched on last.
Imports DortenorWA.userControls
Namespace Global.ASP
    Public Class pages_report_design_aspx
        Inherits Global.pages_report_design
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        ''' <summary>
        ''' Class-wide flag; after the first construction, every later instance reuses
        ''' __fileDependencies.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/pages/report_design.aspx"
            If Not __initialized Then
                ' Three slots for this page, its master page and the design_list control.
                Dim dependencies(2) As String
                dependencies(0) = "~/pages/report_design.aspx"
                dependencies(1) = "~/Root3.master"
                dependencies(2) = "~/userControls/design_list.ascx"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' Casts the current application object to global_asax; any other type throws
        ''' InvalidCastException.
        ''' </summary>
        Protected ReadOnly Property ApplicationInstance() As global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, global_asax)
            End Get
        End Property

        ''' <summary>
        ''' Creates the design_list control, records it in uc_test and names it uc_test for ID
        ''' lookups.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluc_test() As usercontrols_design_list_ascx
            Dim ctrl As usercontrols_design_list_ascx = New usercontrols_design_list_ascx()
            Me.uc_test = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "uc_test"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim ucTest As usercontrols_design_list_ascx = Me.__BuildControluc_test()
            parser.AddParsedSubObject(ucTest)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As pages_report_design_aspx)
            __ctrl.Title = ""
            __ctrl.MasterPageFile = "~/Root3.master"
            Me.InitializeCulture()
            ' Registration only; the controls are built when Root3.master fills its MainContent
            ' placeholder, which must exist under that ID.
            Me.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
            ' Makes cached output of this page depend on the three listed files.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Validation runs from now on whenever Form, QueryString or Cookies are read.
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -2097628335
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
