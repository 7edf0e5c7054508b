Imports DortenorWA.userControls
Imports System.Web
Imports System.Web.Profile
Imports System.Web.SessionState
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Global.ASP
Public Class pages_add_inv_aspx
    Inherits Global.pages_add_inv
    Implements IRequiresSessionState, IHttpHandler

    Private Shared __initialized As Boolean
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/pages/add_inv.aspx"
        If Not __initialized Then
            Dim dependencies(8) As String
            dependencies(0) = "~/userControls/add_account.ascx"
            dependencies(1) = "~/userControls/header_bill.ascx"
            dependencies(2) = "~/userControls/inv_edit.ascx"
            dependencies(3) = "~/pages/add_inv.aspx"
            dependencies(4) = "~/userControls/footer_bill.ascx"
            dependencies(5) = "~/Root3.master"
            dependencies(6) = "~/userControls/add_item.ascx"
            dependencies(7) = "~/userControls/info_keyboard.ascx"
            dependencies(8) = "~/userControls/add_cash_account.ascx"
            __fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    '''<summary>
    '''Profile property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property Profile() As DefaultProfile
        Get
            Return CType(Me.Context.Profile, DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''Application property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property ApplicationInstance() As global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As PlaceHolder
        Dim holder As New PlaceHolder()
        holder.TemplateControl = Me
        holder.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control2))
        Return holder
    End Function

    Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        __w.Write(HttpUtility.HtmlEncode(System.Web.Optimization.Scripts.Render("~/bundles/js_add_bill")))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControluc_test() As usercontrols_inv_edit_ascx
        Dim userControl As New usercontrols_inv_edit_ascx()
        uc_test = userControl
        userControl.InitializeAsUserControl(Me.Page)
        userControl.ID = "uc_test"
        Return userControl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   " & vbCrLf & "     "))
        Dim holder As PlaceHolder = Me.__BuildControl__control2()
        parser.AddParsedSubObject(holder)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    "))
        Dim userControl As usercontrols_inv_edit_ascx = Me.__BuildControluc_test()
        parser.AddParsedSubObject(userControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As pages_add_inv_aspx)
        __ctrl.Title = ""
        __ctrl.MasterPageFile = "~/Root3.master"
        Me.InitializeCulture()
        MyBase.AddContentTemplate("MainContent", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        Me.StyleSheetTheme = "MyStyle"
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
        MyBase.AddWrappedFileDependencies(__fileDependencies)
        MyBase.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -973701948
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
