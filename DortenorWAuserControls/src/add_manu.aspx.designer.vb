Option Strict On
Option Explicit On

Imports DortenorWA.userControls
Namespace Global.ASP
Public Class pages_add_manu_aspx
    Inherits Global.pages_add_manu
    Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

    Private Shared __initialized As Boolean
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/pages/add_manu.aspx"
        If Not __initialized Then
            Dim dependencies(10) As String
            dependencies(0) = "~/userControls/add_account.ascx"
            dependencies(1) = "~/userControls/add_cash_account.ascx"
            dependencies(2) = "~/userControls/header_bill_m.ascx"
            dependencies(3) = "~/userControls/footer_bill.ascx"
            dependencies(4) = "~/Root3.master"
            dependencies(5) = "~/userControls/manu_edit.ascx"
            dependencies(6) = "~/userControls/info_keyboard.ascx"
            dependencies(7) = "~/userControls/add_curr_price.ascx"
            dependencies(8) = "~/userControls/customer_details_list.ascx"
            dependencies(9) = "~/pages/add_manu.aspx"
            dependencies(10) = "~/userControls/add_item.ascx"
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

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As System.Web.UI.WebControls.PlaceHolder
        Dim holder As New System.Web.UI.WebControls.PlaceHolder()
        holder.TemplateControl = Me
        holder.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf __Render__control2))
        Return holder
    End Function

    Private Sub __Render__control2(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
        Dim writer As System.Web.UI.HtmlTextWriter = __w
        Dim bundles(0) As String
        bundles(0) = "~/bundles/js_add_bill"
        writer.Write(System.Web.HttpUtility.HtmlEncode(System.Web.Optimization.Scripts.Render(bundles)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControluc_test() As usercontrols_manu_edit_ascx
        Dim ctrl As New usercontrols_manu_edit_ascx()
        uc_test = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "uc_test"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "  " & vbCrLf & "     "))
        Dim holder As System.Web.UI.WebControls.PlaceHolder = __BuildControl__control2()
        parser.AddParsedSubObject(holder)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "  " & vbCrLf & "    "))
        Dim userControl As usercontrols_manu_edit_ascx = __BuildControluc_test()
        parser.AddParsedSubObject(userControl)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "       " & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As pages_add_manu_aspx)
        __ctrl.Title = ""
        __ctrl.MasterPageFile = "~/Root3.master"
        Me.InitializeCulture()
        MyBase.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlContent1)))
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
        MyBase.AddWrappedFileDependencies(__fileDependencies)
        MyBase.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 92807310
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
