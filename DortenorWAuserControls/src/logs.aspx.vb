Imports DortenorWA.userControls
Namespace Global.ASP
    Public Class pages_logs_aspx
        Inherits Global.pages_logs
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        ''' <summary>
        ''' Shared flag: only the first constructed instance wraps the dependency list.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/pages/logs.aspx"
            If Not __initialized Then
                ' Three slots, indices 0 to 2.
                Dim dependencies(2) As String
                dependencies(0) = "~/pages/logs.aspx"
                dependencies(1) = "~/Root3.master"
                dependencies(2) = "~/userControls/logs.ascx"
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
        ''' The field assignment and the ID uc_test let code-behind and FindControl locate the logs
        ''' control.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluc_test() As usercontrols_logs_ascx
            Dim ctrl As usercontrols_logs_ascx = New usercontrols_logs_ascx()
            Me.uc_test = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "uc_test"
            Return ctrl
        End Function

        ''' <summary>
        ''' Invoked when the master instantiates MainContent, not during the page's own tree
        ''' building.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim ucTest As usercontrols_logs_ascx = Me.__BuildControluc_test()
            parser.AddParsedSubObject(ucTest)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' Registers the content template under MainContent; the Root3 master must contain a
        ''' placeholder with that ID for the template to be used.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As pages_logs_aspx)
            __ctrl.Title = ""
            __ctrl.MasterPageFile = "~/Root3.master"
            Me.InitializeCulture()
            MyBase.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
        End Sub

        ''' <summary>
        ''' Base setup, then tree building, then the shared dependency list, then request validation
        ''' for values read afterward.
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
            Return 1595846090
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
