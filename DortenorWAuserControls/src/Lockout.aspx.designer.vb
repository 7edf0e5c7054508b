Option Strict On
Option Explicit On


Imports DortenorWA.userControls
Namespace Global.ASP
Public Class account_lockout_aspx
    Inherits Global.Lockout
    Implements Global.System.Web.SessionState.IRequiresSessionState, Global.System.Web.IHttpHandler

    Private Shared __initialized As Boolean

    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/Account/Lockout.aspx"
        If Not account_lockout_aspx.__initialized Then
            Dim dependencies(2) As String
            dependencies(0) = "~/Account/Lockout.aspx"
            dependencies(1) = "~/Light.master"
            dependencies(2) = "~/Root.master"
            account_lockout_aspx.__fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
            account_lockout_aspx.__initialized = True
        End If
    End Sub

    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Sub __BuildControlClientArea(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "    " & vbCrLf & "<div class=""accountHeader"">" & vbCrLf & "  <h2>Locked out</h2>" & vbCrLf & "  <p>This account has been locked out, please try again later.</p>" & vbCrLf & "</div>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As account_lockout_aspx)
        __ctrl.MasterPageFile = "~/Light.master"
        Me.InitializeCulture()
        MyBase.AddContentTemplate("MainContent", New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlClientArea)))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
        MyBase.AddWrappedFileDependencies(account_lockout_aspx.__fileDependencies)
        MyBase.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -708851166
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal requestContext As Global.System.Web.HttpContext)
        MyBase.ProcessRequest(requestContext)
    End Sub
End Class
End Namespace
