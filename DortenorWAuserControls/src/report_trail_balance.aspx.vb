' Builds the page served at ~/pages/report_trail_balance.aspx over pages_report_trail_balance. The
' first instance wraps three dependency files into a shared field, and later instances reuse it.
' FrameworkInitialize builds the tree, with Root3.master as master page and a MainContent
' template, then attaches the dependencies and enables request validation. The template contains a
' single usercontrols_trail_balance_ascx instance, stored in the base field uc_test.
Imports DortenorWA.userControls
Namespace Global.ASP
Public Class pages_report_trail_balance_aspx
    Inherits Global.pages_report_trail_balance
    Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

    ''' <summary>
    ''' Shared once-only flag; the wrapped list in __fileDependencies is built by the first
    ''' constructor and reused afterwards.
    ''' </summary>
    Private Shared __initialized As Boolean
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode>
    Public Sub New()
        MyBase.New()
        MyBase.AppRelativeVirtualPath = "~/pages/report_trail_balance.aspx"
        If Not __initialized Then
            ' An upper bound of 2 declares three slots, indexes 0 to 2.
            Dim dependencies(2) As String
            dependencies(0) = "~/pages/report_trail_balance.aspx"
            dependencies(1) = "~/Root3.master"
            dependencies(2) = "~/userControls/trail_balance.ascx"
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
    Private Function __BuildControluc_test() As usercontrols_trail_balance_ascx
        Dim ctrl As usercontrols_trail_balance_ascx = New usercontrols_trail_balance_ascx()
        ' The field is set before initialization so the base class can reach the control through
        ' uc_test.
        uc_test = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "uc_test"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        ' The literal, the control and the trailing line break render in the order they are added.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
        Dim ucTest As usercontrols_trail_balance_ascx = __BuildControluc_test()
        parser.AddParsedSubObject(ucTest)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlTree(ByVal __ctrl As pages_report_trail_balance_aspx)
        __ctrl.Title = ""
        __ctrl.MasterPageFile = "~/Root3.master"
        Me.InitializeCulture()
        ' MainContent must match a ContentPlaceHolder ID in Root3.master, or this template is
        ' never instantiated.
        MyBase.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlContent1)))
        Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
        MyBase.AddWrappedFileDependencies(__fileDependencies)
        ' Request input is validated from here on, when first read, raising
        ' HttpRequestValidationException on markup-like values.
        MyBase.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Public Overrides Function GetTypeHashCode() As Integer
        ' Constant the page framework reads as this page type's hash code.
        Return 805855707
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
