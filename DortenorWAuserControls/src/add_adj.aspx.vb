' Builds the page served at ~/pages/add_adj.aspx on top of its base class pages_add_adj. The
' constructor records the page path and, for the first instance only, wraps a shared list of files
' the page depends on. FrameworkInitialize then does the rest in a fixed order. It builds the
' control tree, which names Root3.master as the master page and registers a template for the
' MainContent region. It then attaches the file dependencies and switches on request validation.
' When the master fills MainContent, the template emits a stylesheet link, a placeholder that
' renders the js_add_bill script bundle, and a usercontrols_adj_edit_ascx instance held in the
' base field uc_test.
Imports DortenorWA.userControls
Namespace Global.ASP
Public Class pages_add_adj_aspx
    Inherits Global.pages_add_adj
    Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

    ''' <summary>
    ''' Shared by every instance in the application domain; once it is True, later constructions
    ''' reuse the already wrapped list in __fileDependencies.
    ''' </summary>
    Private Shared __initialized As Boolean
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode>
    Public Sub New()
        MyBase.New()
        MyBase.AppRelativeVirtualPath = "~/pages/add_adj.aspx"
        If Not __initialized Then
            ' An upper bound of 8 gives nine slots, indexes 0 to 8, so adding a file means raising
            ' the bound as well as adding an assignment.
            Dim dependencies(8) As String
            dependencies(0) = "~/userControls/add_account.ascx"
            dependencies(1) = "~/pages/add_adj.aspx"
            dependencies(2) = "~/userControls/header_bill.ascx"
            dependencies(3) = "~/userControls/footer_bill.ascx"
            dependencies(4) = "~/Root3.master"
            dependencies(5) = "~/userControls/add_item.ascx"
            dependencies(6) = "~/userControls/info_keyboard.ascx"
            dependencies(7) = "~/userControls/adj_edit.ascx"
            dependencies(8) = "~/userControls/add_cash_account.ascx"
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
    Private Function __BuildControl__control2() As System.Web.UI.WebControls.PlaceHolder
        Dim holder As System.Web.UI.WebControls.PlaceHolder = New System.Web.UI.WebControls.PlaceHolder()
        holder.TemplateControl = Me
        ' The placeholder gets no child controls; its whole output comes from the delegate below,
        ' which runs at render time.
        holder.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf __Render__control2))
        Return holder
    End Function

    Private Sub __Render__control2(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
        Dim bundles(0) As String
        bundles(0) = "~/bundles/js_add_bill"
        ' Scripts.Render returns an IHtmlString, and HtmlEncode(Object) passes such a value
        ' through via ToHtmlString without escaping, so the script tags reach the browser as
        ' markup.
        __w.Write(System.Web.HttpUtility.HtmlEncode(CObj(System.Web.Optimization.Scripts.Render(bundles))))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControluc_test() As usercontrols_adj_edit_ascx
        Dim ctrl As usercontrols_adj_edit_ascx = New usercontrols_adj_edit_ascx()
        ' The control is stored in uc_test before it is initialized, so code in the base class can
        ' reach it through that field.
        uc_test = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "uc_test"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <link href=""DX.ashx?cssfile=~/App_Themes/MyStyle/style_gv.css"" type=""text/css"" rel=""stylesheet"" />" & vbCrLf & vbTab & vbCrLf & "    "))
        Dim scriptHolder As System.Web.UI.WebControls.PlaceHolder = __BuildControl__control2()
        parser.AddParsedSubObject(scriptHolder)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "    "))
        Dim ucTest As usercontrols_adj_edit_ascx = __BuildControluc_test()
        parser.AddParsedSubObject(ucTest)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlTree(ByVal __ctrl As pages_add_adj_aspx)
        __ctrl.Title = ""
        __ctrl.MasterPageFile = "~/Root3.master"
        Me.InitializeCulture()
        ' The name must match a ContentPlaceHolder ID in Root3.master; the builder calls
        ' __BuildControlContent1 when the master instantiates that region.
        MyBase.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlContent1)))
        Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
        MyBase.AddWrappedFileDependencies(__fileDependencies)
        ' Turns on validation of the request's input collections, which are then checked when
        ' first read and raise HttpRequestValidationException on markup-like input.
        MyBase.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 16011365
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
