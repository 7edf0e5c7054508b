' Builds the server control tree for the add_daily page, which uses the Root3 master page and
' fills its MainContent region. FrameworkInitialize runs the tree builder, which sets the master
' page and registers a MainContent template. When the master instantiates that template, it adds a
' stylesheet link, a ScriptManager and the transactions_daily user control as uc_test. The list of
' source files is built once by the first instance and shared by all later ones.
Imports DortenorWA.userControls
Namespace Global.ASP
    Public Class pages_add_daily_aspx
        Inherits Global.pages_add_daily
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        ''' <summary>
        ''' True once the first constructor has filled __fileDependencies; both fields are Shared,
        ''' so later instances skip building the list.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/pages/add_daily.aspx"
            If Not __initialized Then
                ' A bound of 9 gives ten slots, indices 0 to 9, one for each file below; adding a
                ' file means raising this bound.
                Dim dependencies(9) As String
                dependencies(0) = "~/userControls/transactions_daily.ascx"
                dependencies(1) = "~/userControls/add_account.ascx"
                dependencies(2) = "~/userControls/info_keyboard.ascx"
                dependencies(3) = "~/userControls/header_bill.ascx"
                dependencies(4) = "~/pages/add_daily.aspx"
                dependencies(5) = "~/userControls/footer_bill.ascx"
                dependencies(6) = "~/Root3.master"
                dependencies(7) = "~/userControls/add_curr_price_tr.ascx"
                dependencies(8) = "~/userControls/add_curr_price.ascx"
                dependencies(9) = "~/userControls/add_cash_account.ascx"
                __fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' CType throws InvalidCastException if the context profile is not a DefaultProfile.
        ''' </summary>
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

        ''' <summary>
        ''' Assigns the page field before returning so code-behind can reach the ScriptManager;
        ''' EnablePageMethods exposes page methods to client script.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As System.Web.UI.ScriptManager
            Dim ctrl As System.Web.UI.ScriptManager = New System.Web.UI.ScriptManager()
            Me.ScriptManager1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "ScriptManager1"
            ctrl.EnablePageMethods = True
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluc_test() As usercontrols_transactions_daily_ascx
            Dim ctrl As usercontrols_transactions_daily_ascx = New usercontrols_transactions_daily_ascx()
            Me.uc_test = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "uc_test"
            Return ctrl
        End Function

        ''' <summary>
        ''' Children are added in call order, so the ScriptManager comes before uc_test in the
        ''' content.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <link href=""DX.ashx?cssfile=~/App_Themes/MyStyle/style_gv.css"" type=""text/css"" rel=""stylesheet"" />" & vbCrLf & vbTab & vbCrLf & "    "))
            Dim scriptManager As System.Web.UI.ScriptManager = Me.__BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim ucTest As usercontrols_transactions_daily_ascx = Me.__BuildControluc_test()
            parser.AddParsedSubObject(ucTest)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' MasterPageFile is set here, during FrameworkInitialize, which runs before PreInit;
        ''' PreInit is the latest point at which the framework accepts a master page.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As pages_add_daily_aspx)
            __ctrl.Title = ""
            __ctrl.MasterPageFile = "~/Root3.master"
            Me.InitializeCulture()
            MyBase.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
        End Sub

        ''' <summary>
        ''' Base setup runs first, then the tree is built, then the shared dependency list is
        ''' attached. Request validation is switched on last, so form, query string and cookie
        ''' values are checked when they are read.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
            MyBase.AddWrappedFileDependencies(__fileDependencies)
            MyBase.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Fixed constant for this page class, used by the page framework when handling view state.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 668551923
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
