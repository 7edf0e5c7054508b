' Serves ~/pages/item_price.aspx on top of pages_item_price. The first instance constructed turns
' its four source files into a dependency set held in shared fields. FrameworkInitialize then
' applies Root3.master, registers a deferred template for the MainContent region, attaches that
' set and enables request validation. The template places the item_price user control, which is
' also kept in the uc_test field.
Imports DortenorWA.userControls
Namespace Global.ASP
    Public Class pages_item_price_aspx
        Inherits Global.pages_item_price
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        ''' <summary>
        ''' Not reset anywhere in this class, so the dependency set is built only on the first
        ''' construction.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/pages/item_price.aspx"
            If Not __initialized Then
                ' A bound of 3 means four entries, indices 0 to 3.
                Dim dependencies(3) As String
                dependencies(0) = "~/pages/item_price.aspx"
                dependencies(1) = "~/Root3.master"
                dependencies(2) = "~/userControls/fab1.ascx"
                dependencies(3) = "~/userControls/item_price.ascx"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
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
                ' Throws InvalidCastException if the running application object is not a
                ' global_asax.
                Return CType(Me.Context.ApplicationInstance, global_asax)
            End Get
        End Property

        ''' <summary>
        ''' Assigns uc_test before returning, so base-class code can use the field once the template
        ''' has run; InitializeAsUserControl binds the control to this page's lifecycle.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluc_test() As usercontrols_item_price_ascx
            Dim ctrl As usercontrols_item_price_ascx = New usercontrols_item_price_ascx()
            Me.uc_test = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "uc_test"
            Return ctrl
        End Function

        ''' <summary>
        ''' Runs when the MainContent template is instantiated; the literals around the control only
        ''' add whitespace to the output.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim ucTest As usercontrols_item_price_ascx = Me.__BuildControluc_test()
            parser.AddParsedSubObject(ucTest)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As pages_item_price_aspx)
            __ctrl.Title = ""
            ' Set during tree building because the framework refuses a new MasterPageFile after
            ' PreInit.
            __ctrl.MasterPageFile = "~/Root3.master"
            Me.InitializeCulture()
            ' The template is only registered here; its controls are created later, when the
            ' master page fills its MainContent placeholder.
            Me.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, so reading unsafe-looking form, query or cookie values
            ' throws HttpRequestValidationException.
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 677036248
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
