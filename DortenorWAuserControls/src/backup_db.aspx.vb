' Builds the page served at ~/pages/backup_db.aspx over its base class pages_backup_db. The
' constructor stores the path and, once per application domain, wraps six dependency files into a
' shared field. FrameworkInitialize builds the control tree, with Root3.master as master page and
' a template for MainContent, then attaches those dependencies and enables request validation. The
' template holds a single usercontrols_backup_db_ascx instance, which is kept in the base field
' uc_test.
Imports DortenorWA.userControls
Namespace Global.ASP
Public Class pages_backup_db_aspx
    Inherits Global.pages_backup_db
    Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

    ''' <summary>
    ''' Guards the one-time wrapping of the dependency list; both fields are Shared, so every
    ''' instance after the first reuses the result.
    ''' </summary>
    Private Shared __initialized As Boolean
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode>
    Public Sub New()
        MyBase.New()
        MyBase.AppRelativeVirtualPath = "~/pages/backup_db.aspx"
        If Not __initialized Then
            ' An upper bound of 5 declares six entries, indexes 0 to 5.
            Dim dependencies(5) As String
            dependencies(0) = "~/pages/backup_db.aspx"
            dependencies(1) = "~/Root3.master"
            dependencies(2) = "~/userControls/backup_db.ascx"
            dependencies(3) = "~/userControls/footer_bill.ascx"
            dependencies(4) = "~/userControls/header_bill_global.ascx"
            dependencies(5) = "~/userControls/info_keyboard.ascx"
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
            ' CType throws InvalidCastException if the running application object is not a
            ' global_asax.
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControluc_test() As usercontrols_backup_db_ascx
        Dim ctrl As usercontrols_backup_db_ascx = New usercontrols_backup_db_ascx()
        ' The field is set first so the base class can use the control through uc_test.
        uc_test = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "uc_test"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
        Dim ucTest As usercontrols_backup_db_ascx = __BuildControluc_test()
        parser.AddParsedSubObject(ucTest)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlTree(ByVal __ctrl As pages_backup_db_aspx)
        __ctrl.Title = ""
        __ctrl.MasterPageFile = "~/Root3.master"
        Me.InitializeCulture()
        ' The template is registered under MainContent and runs only when Root3.master
        ' instantiates the placeholder with that ID.
        MyBase.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlContent1)))
        Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
        MyBase.AddWrappedFileDependencies(__fileDependencies)
        ' From here on, reads of the request's input collections are validated and raise
        ' HttpRequestValidationException on markup-like values.
        MyBase.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 761004202
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
