' Builds the page at ~/Default.aspx on the Main.master layout. The constructor fills the shared
' string resource and file dependency list once per type. FrameworkInitialize then points the page
' at that resource, builds the control tree, registers the dependencies and turns on request
' validation. The MainContent placeholder is filled with one literal read from the string
' resource. Profile and ApplicationInstance give typed access to the current context's profile and
' application object.
Imports DortenorWA.userControls
Imports System.Web
Imports System.Web.Profile
Imports System.Web.SessionState
Imports System.Web.UI

Namespace Global.ASP
Public Class default_aspx
    Inherits Global._Default
    Implements IRequiresSessionState, IHttpHandler

    ''' <summary>
    ''' Shared flag, so the resource read and dependency setup below run only for the first
    ''' instance; later instances reuse the shared fields.
    ''' </summary>
    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/Default.aspx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            ' VB array bounds are inclusive, so (2) gives three slots, indices 0 to 2.
            Dim dependencies(2) As String
            dependencies(0) = "~/Default.aspx"
            dependencies(1) = "~/Main.master"
            dependencies(2) = "~/Root.master"
            __fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    Protected ReadOnly Property Profile() As DefaultProfile
        Get
            Return CType(Me.Context.Profile, DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Sub __BuildControlContent(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' The content is one literal of 1664 characters, taken from offset 6273 of the shared
        ' string resource set in FrameworkInitialize.
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(6273, 1664, True))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As default_aspx)
        __ctrl.MasterPageFile = "~/Main.master"
        Me.InitializeCulture()
        ' Only a template is registered here; __BuildControlContent runs later, when the master
        ' page instantiates the MainContent placeholder.
        MyBase.AddContentTemplate("MainContent", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent)))
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' This must come before the control tree is built, because resource-based literals read
        ' their text through this pointer.
        MyBase.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        MyBase.AddWrappedFileDependencies(__fileDependencies)
        ' Turns on request validation, so form, query string and cookie values are checked when
        ' they are first read.
        MyBase.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -1005266328
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
