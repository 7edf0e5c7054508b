' Serves ~/pages/add_doc.aspx by placing the page under the Root3.master master page and filling
' its MainContent region with a stylesheet link, a ScriptManager and a transactions_doc_in user
' control. The constructor builds the list of files the page depends on once for the type.
' FrameworkInitialize then builds the control tree, attaches those dependencies and switches on
' request validation, in that order. The content template calls each Build function, which creates
' one control, stores it in the field the base class exposes and returns it for insertion.
Imports DortenorWA.userControls
Namespace Global.ASP
    Public Class pages_add_doc_aspx
        Inherits Global.pages_add_doc
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        ''' <summary>
        ''' Shared by every instance, so only the first constructed page builds the dependency list
        ''' and later requests reuse it.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/pages/add_doc.aspx"
            If Not __initialized Then
                ' A bound of 9 gives ten slots, indexes 0 through 9. Adding a path means raising
                ' the bound, because writing to index 10 throws IndexOutOfRangeException.
                Dim dependencies(9) As String
                dependencies(0) = "~/userControls/add_account.ascx"
                dependencies(1) = "~/pages/add_doc.aspx"
                dependencies(2) = "~/userControls/info_keyboard.ascx"
                dependencies(3) = "~/userControls/header_bill.ascx"
                dependencies(4) = "~/userControls/footer_bill.ascx"
                dependencies(5) = "~/Root3.master"
                dependencies(6) = "~/userControls/transactions_doc_in.ascx"
                dependencies(7) = "~/userControls/add_curr_price_tr.ascx"
                dependencies(8) = "~/userControls/add_curr_price.ascx"
                dependencies(9) = "~/userControls/add_cash_account.ascx"
                ' The wrapped list is attached to each instance in FrameworkInitialize, so an edit
                ' to any listed file marks the page as out of date.
                __fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
            Get
                ' CType throws InvalidCastException if the context profile is some other type.
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance As global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, global_asax)
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As System.Web.UI.ScriptManager
            Dim manager As System.Web.UI.ScriptManager = New System.Web.UI.ScriptManager()
            ScriptManager1 = manager
            manager.TemplateControl = Me
            manager.ID = "ScriptManager1"
            ' Lets client script call the page's shared methods that are marked as web methods.
            manager.EnablePageMethods = True
            Return manager
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluc_test() As usercontrols_transactions_doc_in_ascx
            Dim ctrl As usercontrols_transactions_doc_in_ascx = New usercontrols_transactions_doc_in_ascx()
            ' Storing the control in the inherited uc_test field lets the page's own code reach it
            ' once the tree is built.
            uc_test = ctrl
            ' Binds the user control to this page before it is added, so its own markup builds
            ' against the same page.
            CType(ctrl, System.Web.UI.UserControl).InitializeAsUserControl(Me.Page)
            CType(ctrl, System.Web.UI.Control).ID = "uc_test"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
            ' Children are added in document order. The literal controls carry the markup and
            ' whitespace between server controls, so reordering these calls reorders the output.
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <link href=""DX.ashx?cssfile=~/App_Themes/MyStyle/style_gv.css"" type=""text/css"" rel=""stylesheet"" />" & vbCrLf & vbTab & vbCrLf & "    "))
            Dim manager As System.Web.UI.ScriptManager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim ctrl As usercontrols_transactions_doc_in_ascx = __BuildControluc_test()
            parser.AddParsedSubObject(ctrl)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As pages_add_doc_aspx)
            __ctrl.Title = ""
            __ctrl.MasterPageFile = "~/Root3.master"
            Me.InitializeCulture()
            ' The template does not run here. The master page instantiates it into its MainContent
            ' placeholder and calls __BuildControlContent1 with that container.
            MyBase.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlContent1)))
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
            MyBase.AddWrappedFileDependencies(__fileDependencies)
            ' Comes last, so validation covers the later reads of form, query string and cookie
            ' values in this request.
            MyBase.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' A fixed value for this page type, which the page framework compares to tell page
            ' types apart.
            Return 1874941104
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            ' The IHttpHandler entry point, which leaves all processing to the base page.
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
