Option Strict On
Option Explicit On


Imports DortenorWA.userControls
Namespace Global.ASP
Public Class account_changepasswordsuccess_aspx
    Inherits Global.ChangePasswordSuccess
    Implements Global.System.Web.SessionState.IRequiresSessionState, Global.System.Web.IHttpHandler

    Private Shared __initialized As Boolean

    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/Account/ChangePasswordSuccess.aspx"
        If Not account_changepasswordsuccess_aspx.__initialized Then
            Dim dependencies(1) As String
            dependencies(0) = "~/Account/ChangePasswordSuccess.aspx"
            dependencies(1) = "~/Root3.master"
            account_changepasswordsuccess_aspx.__fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
            account_changepasswordsuccess_aspx.__initialized = True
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
    Private Sub __BuildControlMainContent(ByVal __ctrl As Global.System.Web.UI.Control)
        __ctrl.SetRenderMethodDelegate(New Global.System.Web.UI.RenderMethod(AddressOf Me.__RenderMainContent))
    End Sub

    Private Sub __RenderMainContent(ByVal __w As Global.System.Web.UI.HtmlTextWriter, ByVal parameterContainer As Global.System.Web.UI.Control)
        __w.Write(vbCrLf & "    <div class=""accountHeader"">" & vbCrLf & "    <h2>Change Password</h2>" & vbCrLf & "    <p>")
        __w.Write(Resources.Resource.success_pw)
        __w.Write("</p>" & vbCrLf & "</div>" & vbCrLf)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As account_changepasswordsuccess_aspx)
        __ctrl.MasterPageFile = "~/Root3.master"
        Me.InitializeCulture()
        MyBase.AddContentTemplate("MainContent", New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlMainContent)))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
        MyBase.AddWrappedFileDependencies(account_changepasswordsuccess_aspx.__fileDependencies)
        MyBase.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -1005266328
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal requestContext As Global.System.Web.HttpContext)
        MyBase.ProcessRequest(requestContext)
    End Sub
End Class
End Namespace
