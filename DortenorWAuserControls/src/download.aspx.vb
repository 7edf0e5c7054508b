' Sets up the page at ~/pages/download_.aspx, which has no master page and no markup content.
' FrameworkInitialize only clears the title, runs culture setup, registers the page file as its
' single dependency and enables request validation; what the page outputs comes from its base
' class pages_download_.
Imports DortenorWA.userControls
Namespace Global.ASP
Public Class pages_download__aspx
    Inherits Global.pages_download_
    Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

    Private Shared __initialized As Boolean
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode>
    Public Sub New()
        MyBase.New()
        MyBase.AppRelativeVirtualPath = "~/pages/download_.aspx"
        If Not __initialized Then
            ' An upper bound of 0 declares one slot, holding the page file itself.
            Dim dependencies(0) As String
            dependencies(0) = "~/pages/download_.aspx"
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
    Private Sub __BuildControlTree(ByVal __ctrl As pages_download__aspx)
        __ctrl.Title = ""
        Me.InitializeCulture()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
        MyBase.AddWrappedFileDependencies(__fileDependencies)
        ' Input collections such as Form, QueryString and Cookies are validated when first read
        ' after this call.
        MyBase.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 5381
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
