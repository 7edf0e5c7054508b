' Builds the page at ~/Test.aspx on the Main.master layout. The constructor fills the shared
' string resource and a 25-entry dependency list once per type. The list holds this page, two
' master pages and 22 user control files. FrameworkInitialize then sets the resource pointer,
' builds the tree, registers the dependencies and validates input. The MainContent placeholder
' holds a single users user control with ID uc_test, placed between whitespace literals. The
' uc_test field it assigns is declared in the base class, and only user control creation is shown
' among the listed controls.
Imports DortenorWA.userControls
Imports System.Web
Imports System.Web.Profile
Imports System.Web.SessionState
Imports System.Web.UI

Namespace Global.ASP
Public Class test_aspx
    Inherits Global._Test
    Implements IRequiresSessionState, IHttpHandler

    ''' <summary>
    ''' Guards the one-time setup in the constructor. Because it is shared, every instance after the
    ''' first skips the resource read and list building.
    ''' </summary>
    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/Test.aspx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            ' The upper bound of 24 gives 25 slots. Adding a dependency means raising this bound
            ' and filling the new index.
            Dim dependencies(24) As String
            dependencies(0) = "~/userControls/add_account.ascx"
            dependencies(1) = "~/userControls/user_setting.ascx"
            dependencies(2) = "~/userControls/users.ascx"
            dependencies(3) = "~/userControls/fab1.ascx"
            dependencies(4) = "~/userControls/account_tree2.ascx"
            dependencies(5) = "~/userControls/footer_bill.ascx"
            dependencies(6) = "~/userControls/invoice.ascx"
            dependencies(7) = "~/userControls/transactions_opening.ascx"
            dependencies(8) = "~/userControls/roles2.ascx"
            dependencies(9) = "~/userControls/info_keyboard.ascx"
            dependencies(10) = "~/Test.aspx"
            dependencies(11) = "~/userControls/add_cash_account.ascx"
            dependencies(12) = "~/userControls/header_bill_global.ascx"
            dependencies(13) = "~/userControls/add_curr_price_tr.ascx"
            dependencies(14) = "~/userControls/header_bill.ascx"
            dependencies(15) = "~/userControls/roles.ascx"
            dependencies(16) = "~/userControls/account_tree.ascx"
            dependencies(17) = "~/userControls/items.ascx"
            dependencies(18) = "~/userControls/comp_branch.ascx"
            dependencies(19) = "~/userControls/transactions_doc_in.ascx"
            dependencies(20) = "~/userControls/reports/doc_print.ascx"
            dependencies(21) = "~/Main.master"
            dependencies(22) = "~/Root.master"
            dependencies(23) = "~/userControls/currency.ascx"
            dependencies(24) = "~/userControls/add_curr_price.ascx"
            ' The wrapped list is stored once. Each instance registers it again in
            ' FrameworkInitialize.
            __fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    Protected ReadOnly Property Profile() As DefaultProfile
        Get
            Return CType(Me.Context.Profile, DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    ''' <summary>
    ''' Creates the users control and ties it to this page. The base class's uc_test field points to
    ''' the same object, so page code can reach it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluc_test() As usercontrols_users_ascx
        Dim userControl As usercontrols_users_ascx = New usercontrols_users_ascx()
        uc_test = userControl
        ' Attaching the control to its page comes before the ID is set, matching the order the
        ' control expects during its setup.
        userControl.InitializeAsUserControl(Me.Page)
        userControl.ID = "uc_test"
        Return userControl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlContent(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & vbCrLf & "    " & vbCrLf))
        ' The order of AddParsedSubObject calls sets the render order: whitespace, then the
        ' control, then more whitespace.
        Dim userControl As usercontrols_users_ascx = Me.__BuildControluc_test()
        parser.AddParsedSubObject(userControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "    " & vbCrLf & "    " & vbCrLf & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As test_aspx)
        __ctrl.MasterPageFile = "~/Main.master"
        Me.InitializeCulture()
        ' Only a template is registered here; the user control is created when the master page
        ' instantiates MainContent, not during this call.
        MyBase.AddContentTemplate("MainContent", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent)))
        Dim parser As IParserAccessor = __ctrl
        ' This literal goes directly under the page. With a master page set, only content inside
        ' the registered template is placed into the layout.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' This must come before __BuildControlTree so resource-based text in the tree can be
        ' resolved.
        MyBase.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        MyBase.AddWrappedFileDependencies(__fileDependencies)
        MyBase.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' A fixed value for this page type; it changes only when the page's structure changes.
        Return 851544093
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
