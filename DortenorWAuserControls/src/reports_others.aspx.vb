' Builds the page served at ~/pages/reports_others.aspx over pages_reports_others. The first
' constructor in the application domain wraps three dependency files into a shared field.
' FrameworkInitialize builds the tree, with Root3.master as master page, MyDefault as theme and a
' MainContent template, then attaches the dependencies and enables request validation. The
' template writes a stylesheet link and a usercontrols_reports_others_ascx instance stored in the
' base field uc_test.
Imports DortenorWA.userControls
Namespace Global.ASP
Public Class pages_reports_others_aspx
    Inherits Global.pages_reports_others
    Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

    ''' <summary>
    ''' Shared between all instances; it prevents the dependency list from being wrapped more than
    ''' once.
    ''' </summary>
    Private Shared __initialized As Boolean
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode>
    Public Sub New()
        MyBase.New()
        MyBase.AppRelativeVirtualPath = "~/pages/reports_others.aspx"
        If Not __initialized Then
            ' An upper bound of 2 declares three entries: the page, the master and the user
            ' control.
            Dim dependencies(2) As String
            dependencies(0) = "~/pages/reports_others.aspx"
            dependencies(1) = "~/Root3.master"
            dependencies(2) = "~/userControls/reports_others.ascx"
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
    Private Function __BuildControluc_test() As usercontrols_reports_others_ascx
        Dim ctrl As usercontrols_reports_others_ascx = New usercontrols_reports_others_ascx()
        ' The field is assigned before InitializeAsUserControl so base-class code can use the
        ' control as uc_test.
        uc_test = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "uc_test"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        ' The stylesheet link precedes the control inside MainContent, so it appears before the
        ' control's markup.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & " <link href=""DX.ashx?cssfile=~/App_Themes/MyStyle/style_gv.css"" type=""text/css"" rel=""stylesheet"" />   " & vbCrLf & "   "))
        Dim ucTest As usercontrols_reports_others_ascx = __BuildControluc_test()
        parser.AddParsedSubObject(ucTest)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlTree(ByVal __ctrl As pages_reports_others_aspx)
        __ctrl.Title = ""
        __ctrl.MasterPageFile = "~/Root3.master"
        ' Theme is set here, before PreInit ends, which is the latest point the framework accepts
        ' it; MyDefault's skins then apply to the page's controls.
        __ctrl.Theme = "MyDefault"
        Me.InitializeCulture()
        MyBase.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlContent1)))
        Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
        MyBase.AddWrappedFileDependencies(__fileDependencies)
        ' Enables lazy validation of request input; markup-like values raise
        ' HttpRequestValidationException when read.
        MyBase.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Public Overrides Function GetTypeHashCode() As Integer
        ' Fixed hash code returned to the page framework for this page type.
        Return -1370379263
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
