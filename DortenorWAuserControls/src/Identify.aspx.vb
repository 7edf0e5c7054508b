' Serves a page whose entire output is the name of the Windows account the request runs under. The
' first constructed instance loads the string resource and file dependency list into shared
' fields, and a shared flag skips that work afterward. FrameworkInitialize then attaches both to
' each instance, installs the render delegate and turns on input validation.
Imports DortenorWA.userControls
Namespace Global.ASP
Public Class identify_aspx
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/Identify.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(0) As String
            dependencies(0) = "~/Identify.aspx"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Returning False stops handlers such as Page_Load from being bound by name, so this page
    ''' relies only on its render delegate.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControlTree(ctrl As identify_aspx)
        Me.InitializeCulture()
        ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__Render__control1))
    End Sub

    Private Sub __Render__control1(writer As System.Web.UI.HtmlTextWriter, parameterContainer As System.Web.UI.Control)
        ' GetCurrent reads the executing thread's token, so it reports the impersonated user when
        ' impersonation is on and the process account otherwise. It writes to Response directly
        ' and ignores the supplied writer.
        Response.Write(System.Security.Principal.WindowsIdentity.GetCurrent().Name)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Validation is lazy: Form, QueryString and Cookies are checked only when they are first
        ' read.
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 5381
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Public Overrides Sub ProcessRequest(context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
