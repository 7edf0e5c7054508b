' Builds the asynchronous page served at ~/pages/add_bill.aspx on top of pages_add_bill. The
' constructor records the path, wraps a shared list of twelve dependency files once per
' application domain, and sets AsyncMode on every instance. FrameworkInitialize builds the control
' tree, with Root3.master as master page and a template for MainContent, then attaches the
' dependencies and enables request validation. The template writes a stylesheet link, the
' js_add_bill script bundle through a placeholder, and a usercontrols_bill_edit_ascx stored in the
' base field uc_bill_edit. Because the class implements IHttpAsyncHandler, requests normally enter
' through BeginProcessRequest and EndProcessRequest, which hand off to the base async page
' pipeline.
Imports DortenorWA.userControls
Namespace Global.ASP
Public Class pages_add_bill_aspx
    Inherits Global.pages_add_bill
    Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpAsyncHandler, System.Web.IHttpHandler

    ''' <summary>
    ''' Shared flag set after the first constructor has wrapped the dependency list; later instances
    ''' skip that block and reuse __fileDependencies.
    ''' </summary>
    Private Shared __initialized As Boolean
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode>
    Public Sub New()
        MyBase.New()
        MyBase.AppRelativeVirtualPath = "~/pages/add_bill.aspx"
        If Not __initialized Then
            ' An upper bound of 11 declares twelve slots, indexes 0 to 11, matching the twelve
            ' assignments below.
            Dim dependencies(11) As String
            dependencies(0) = "~/userControls/bill_edit.ascx"
            dependencies(1) = "~/userControls/add_account.ascx"
            dependencies(2) = "~/pages/add_bill.aspx"
            dependencies(3) = "~/userControls/header_bill.ascx"
            dependencies(4) = "~/userControls/footer_bill.ascx"
            dependencies(5) = "~/Root3.master"
            dependencies(6) = "~/userControls/add_item.ascx"
            dependencies(7) = "~/userControls/add_curr_price_bill.ascx"
            dependencies(8) = "~/userControls/info_keyboard.ascx"
            dependencies(9) = "~/userControls/add_curr_price.ascx"
            dependencies(10) = "~/userControls/customer_details_list.ascx"
            dependencies(11) = "~/userControls/add_cash_account.ascx"
            __fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' Set outside the one-time block because it is per-instance state; it marks the page as
        ' asynchronous for the base class's async request processing.
        MyBase.AsyncMode = True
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
    Private Function __BuildControl__control2() As System.Web.UI.WebControls.PlaceHolder
        Dim holder As System.Web.UI.WebControls.PlaceHolder = New System.Web.UI.WebControls.PlaceHolder()
        holder.TemplateControl = Me
        ' Rendering is delegated to __Render__control2 rather than to child controls.
        holder.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf __Render__control2))
        Return holder
    End Function

    Private Sub __Render__control2(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
        Dim bundles(0) As String
        bundles(0) = "~/bundles/js_add_bill"
        ' HtmlEncode(Object) returns an IHtmlString's ToHtmlString text unchanged, so the bundle's
        ' script tags are written as live markup, not escaped text.
        __w.Write(System.Web.HttpUtility.HtmlEncode(CObj(System.Web.Optimization.Scripts.Render(bundles))))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControluc_bill_edit() As usercontrols_bill_edit_ascx
        Dim ctrl As usercontrols_bill_edit_ascx = New usercontrols_bill_edit_ascx()
        ' The base-class field is filled before InitializeAsUserControl, so the editor is
        ' reachable as uc_bill_edit throughout the page lifecycle.
        uc_bill_edit = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "uc_bill_edit"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        ' Children are added in render order: the stylesheet link, then the script placeholder,
        ' then the bill editor, with whitespace literals between them.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "  <link href=""DX.ashx?cssfile=~/App_Themes/MyStyle/style_gv.css"" type=""text/css"" rel=""stylesheet"" />" & vbCrLf & vbTab & vbCrLf & "    " & vbCrLf & "     "))
        Dim scriptHolder As System.Web.UI.WebControls.PlaceHolder = __BuildControl__control2()
        parser.AddParsedSubObject(scriptHolder)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "  " & vbCrLf & "    "))
        Dim billEdit As usercontrols_bill_edit_ascx = __BuildControluc_bill_edit()
        parser.AddParsedSubObject(billEdit)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "       " & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlTree(ByVal __ctrl As pages_add_bill_aspx)
        __ctrl.Title = ""
        __ctrl.MasterPageFile = "~/Root3.master"
        Me.InitializeCulture()
        ' MainContent must name a ContentPlaceHolder in Root3.master, whose instantiation triggers
        ' __BuildControlContent1.
        MyBase.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlContent1)))
        Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
        MyBase.AddWrappedFileDependencies(__fileDependencies)
        ' Request input is validated lazily from here on: Form, QueryString and Cookies are
        ' checked when first read.
        MyBase.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -717473803
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Public Overridable Function BeginProcessRequest(ByVal context As System.Web.HttpContext, ByVal cb As System.AsyncCallback, ByVal data As Object) As System.IAsyncResult Implements System.Web.IHttpAsyncHandler.BeginProcessRequest
        ' Passes the request to the base async pipeline, which signals completion through cb; the
        ' runtime then calls EndProcessRequest with the returned IAsyncResult.
        Return MyBase.AsyncPageBeginProcessRequest(context, cb, data)
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Public Overridable Sub EndProcessRequest(ByVal ar As System.IAsyncResult) Implements System.Web.IHttpAsyncHandler.EndProcessRequest
        ' Completes the request begun above, using the same IAsyncResult.
        MyBase.AsyncPageEndProcessRequest(ar)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
