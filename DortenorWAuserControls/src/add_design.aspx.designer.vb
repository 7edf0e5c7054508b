Imports DortenorWA.userControls
Imports System.Web
Imports System.Web.Profile
Imports System.Web.SessionState
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Global.ASP
Public Class pages_add_design_aspx
    Inherits Global.pages_add_design
    Implements IRequiresSessionState, IHttpHandler

    Private Shared __initialized As Boolean
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/pages/add_design.aspx"
        If Not __initialized Then
            Dim dependencies(10) As String
            dependencies(0) = "~/pages/add_design.aspx"
            dependencies(1) = "~/userControls/add_account.ascx"
            dependencies(2) = "~/userControls/add_cash_account.ascx"
            dependencies(3) = "~/userControls/add_curr_price.ascx"
            dependencies(4) = "~/userControls/design_edit.ascx"
            dependencies(5) = "~/userControls/footer_bill.ascx"
            dependencies(6) = "~/Root3.master"
            dependencies(7) = "~/userControls/info_keyboard.ascx"
            dependencies(8) = "~/userControls/header_bill_d.ascx"
            dependencies(9) = "~/userControls/customer_details_list.ascx"
            dependencies(10) = "~/userControls/add_item.ascx"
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
    Private Function __BuildControluc_test() As usercontrols_design_edit_ascx
        Dim userControl As New usercontrols_design_edit_ascx()
        uc_test = userControl
        userControl.InitializeAsUserControl(Me.Page)
        userControl.ID = "uc_test"
        Return userControl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  " & vbCrLf & "     "))
        Dim holder As PlaceHolder = Me.__BuildControl__control2()
        parser.AddParsedSubObject(holder)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  " & vbCrLf & "    "))
        Dim userControl As usercontrols_design_edit_ascx = Me.__BuildControluc_test()
        parser.AddParsedSubObject(userControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "       " & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As pages_add_design_aspx)
        __ctrl.Title = ""
        __ctrl.MasterPageFile = "~/Root3.master"
        Me.InitializeCulture()
        MyBase.AddContentTemplate("MainContent", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
        MyBase.AddWrappedFileDependencies(__fileDependencies)
        MyBase.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 1057606334
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
