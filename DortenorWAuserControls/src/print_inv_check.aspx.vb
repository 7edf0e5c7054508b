' Builds the page served at ~/pages/print_inv_check.aspx over pages_print_inv_check. The first
' constructor in the application domain wraps three dependency files into a shared field.
' FrameworkInitialize then builds the tree, with Root3.master as master page and a MainContent
' template, attaches the dependencies and enables request validation. The template places a single
' usercontrols_reports_inv_check_print_ascx instance, stored in the base field uc_test.
Imports DortenorWA.userControls
Namespace Global.ASP
Public Class pages_print_inv_check_aspx
    Inherits Global.pages_print_inv_check
    Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

    ''' <summary>
    ''' Shared between instances; it becomes True after the first wrap, so the dependency array is
    ''' built only once.
    ''' </summary>
    Private Shared __initialized As Boolean
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode>
    Public Sub New()
        MyBase.New()
        MyBase.AppRelativeVirtualPath = "~/pages/print_inv_check.aspx"
        If Not __initialized Then
            ' An upper bound of 2 gives three slots, indexes 0 to 2.
            Dim dependencies(2) As String
            dependencies(0) = "~/pages/print_inv_check.aspx"
            dependencies(1) = "~/Root3.master"
            dependencies(2) = "~/userControls/reports/inv_check_print.ascx"
            __fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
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

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControluc_test() As usercontrols_reports_inv_check_print_ascx
        Dim ctrl As usercontrols_reports_inv_check_print_ascx = New usercontrols_reports_inv_check_print_ascx()
        ' The field is assigned before initialization so base-class code can reach the report
        ' control as uc_test.
        uc_test = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "uc_test"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        ' The whitespace literals around the control are kept so the rendered markup matches the
        ' page's layout.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
        Dim ucTest As usercontrols_reports_inv_check_print_ascx = __BuildControluc_test()
        parser.AddParsedSubObject(ucTest)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlTree(ByVal __ctrl As pages_print_inv_check_aspx)
        __ctrl.Title = ""
        __ctrl.MasterPageFile = "~/Root3.master"
        Me.InitializeCulture()
        ' MainContent has to match a ContentPlaceHolder ID in Root3.master for this template to be
        ' used.
        MyBase.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlContent1)))
        Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
        MyBase.AddWrappedFileDependencies(__fileDependencies)
        ' Turns on lazy validation of request input, which throws HttpRequestValidationException
        ' when markup-like values are read.
        MyBase.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Public Overrides Function GetTypeHashCode() As Integer
        ' Fixed value the page framework reads as this page type's hash code.
        Return -1351381110
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
