Imports DortenorWA.userControls
Namespace Global.ASP
    Public Class pages_report_adj_aspx
        Inherits Global.pages_report_adj
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        ''' <summary>
        ''' Set after the first constructor wraps the dependency list; both fields are Shared, so
        ''' this work happens once per class.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/pages/report_adj.aspx"
            If Not __initialized Then
                Dim dependencies(2) As String
                dependencies(0) = "~/pages/report_adj.aspx"
                dependencies(1) = "~/Root3.master"
                dependencies(2) = "~/userControls/adj_list.ascx"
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

        ''' <summary>
        ''' CType throws InvalidCastException unless the running application object is global_asax.
        ''' </summary>
        Protected ReadOnly Property ApplicationInstance() As global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, global_asax)
            End Get
        End Property

        ''' <summary>
        ''' InitializeAsUserControl ties the adj_list control to the page before its ID is assigned;
        ''' code-behind reaches it through uc_test.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluc_test() As usercontrols_adj_list_ascx
            Dim ctrl As usercontrols_adj_list_ascx = New usercontrols_adj_list_ascx()
            Me.uc_test = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "uc_test"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim ucTest As usercontrols_adj_list_ascx = Me.__BuildControluc_test()
            parser.AddParsedSubObject(ucTest)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' MasterPageFile is set during initialization, before PreInit, while the framework still
        ''' accepts it; the empty Title can be replaced from code-behind.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As pages_report_adj_aspx)
            __ctrl.Title = ""
            __ctrl.MasterPageFile = "~/Root3.master"
            Me.InitializeCulture()
            MyBase.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
            MyBase.AddWrappedFileDependencies(__fileDependencies)
            MyBase.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Fixed constant for this page class, used by the page framework in view state handling.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1152018788
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
