Imports DortenorWA.userControls
Namespace Global.ASP
    Public Class pages_add_move_aspx
        Inherits Global.pages_add_move
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        Private Shared __initialized As Boolean
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/pages/add_move.aspx"
            If Not __initialized Then
                ' Nine slots, indices 0 to 8, one for each dependency file listed below.
                Dim dependencies(8) As String
                dependencies(0) = "~/userControls/add_account.ascx"
                dependencies(1) = "~/userControls/move_edit.ascx"
                dependencies(2) = "~/userControls/header_bill.ascx"
                dependencies(3) = "~/userControls/footer_bill.ascx"
                dependencies(4) = "~/Root3.master"
                dependencies(5) = "~/userControls/add_item.ascx"
                dependencies(6) = "~/pages/add_move.aspx"
                dependencies(7) = "~/userControls/info_keyboard.ascx"
                dependencies(8) = "~/userControls/add_cash_account.ascx"
                ' Stored in a Shared field, so every later request attaches the same list in
                ' FrameworkInitialize instead of rebuilding it.
                __fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' CType fails with InvalidCastException unless the running application object is
        ''' global_asax.
        ''' </summary>
        Protected ReadOnly Property ApplicationInstance() As global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, global_asax)
            End Get
        End Property

        ''' <summary>
        ''' The placeholder has no children; SetRenderMethodDelegate makes it render by calling
        ''' __Render__control2, so the bundle markup is produced at render time rather than during
        ''' tree building.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As System.Web.UI.WebControls.PlaceHolder
            Dim ctrl As System.Web.UI.WebControls.PlaceHolder = New System.Web.UI.WebControls.PlaceHolder()
            ctrl.TemplateControl = Me
            ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__Render__control2))
            Return ctrl
        End Function

        ''' <summary>
        ''' Scripts.Render returns an IHtmlString, and HtmlEncode passes such a value through
        ''' unencoded, so the script tags reach the page as markup.
        ''' </summary>
        Private Sub __Render__control2(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
            __w.Write(System.Web.HttpUtility.HtmlEncode(System.Web.Optimization.Scripts.Render("~/bundles/js_add_bill")))
        End Sub

        ''' <summary>
        ''' InitializeAsUserControl attaches the control to the page before its ID is set; the field
        ''' gives code-behind access to it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluc_test() As usercontrols_move_edit_ascx
            Dim ctrl As usercontrols_move_edit_ascx = New usercontrols_move_edit_ascx()
            Me.uc_test = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "uc_test"
            Return ctrl
        End Function

        ''' <summary>
        ''' Called when the master instantiates MainContent; the script placeholder is added ahead
        ''' of uc_test, so its tags render first.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & " <link href=""DX.ashx?cssfile=~/App_Themes/MyStyle/style_gv.css"" type=""text/css"" rel=""stylesheet"" />" & vbCrLf & "   " & vbCrLf & "     "))
            Dim scriptsHolder As System.Web.UI.WebControls.PlaceHolder = Me.__BuildControl__control2()
            parser.AddParsedSubObject(scriptsHolder)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim ucTest As usercontrols_move_edit_ascx = Me.__BuildControluc_test()
            parser.AddParsedSubObject(ucTest)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As pages_add_move_aspx)
            __ctrl.Title = ""
            __ctrl.MasterPageFile = "~/Root3.master"
            Me.InitializeCulture()
            MyBase.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
        End Sub

        ''' <summary>
        ''' Builds the tree after base setup, then attaches the shared dependency list, and finally
        ''' enables request validation so posted values are checked when first read.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
            MyBase.AddWrappedFileDependencies(__fileDependencies)
            MyBase.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1938674964
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
