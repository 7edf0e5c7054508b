Imports DortenorWA.userControls
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace Global.ASP
Public Class account_managelogins_aspx
    Inherits Global.ManageLogins
    Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/Account/ManageLogins.aspx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            Dim dependencies As String() = New String(3) {}
            dependencies(0) = "~/Account/ManageLogins.aspx"
            dependencies(1) = "~/Light.master"
            dependencies(2) = "~/Root.master"
            dependencies(3) = "~/Account/OpenAuthProviders.ascx"
            __fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub
    
    '''<summary>
    '''Profile property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile,Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property
    
    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance,Global.ASP.global_asax)
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControlItemPlaceholder() As HtmlTableRow
        Dim row As HtmlTableRow = New HtmlTableRow()
        row.TemplateControl = Me
        row.ID = "itemPlaceholder"
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlLayoutTemplate(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <h4>Registered Logins</h4>" & vbCrLf & "        <table>" & vbCrLf & "            <tbody>" & vbCrLf & "                "))
        Dim placeholderRow As HtmlTableRow = __BuildControlItemPlaceholder()
        parser.AddParsedSubObject(placeholderRow)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </tbody>" & vbCrLf & "        </table>" & vbCrLf & "    "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlProviderLiteral() As DataBoundLiteralControl
        Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "        <tr>" & vbCrLf & "            <td>")
        literal.SetStaticString(1, "</td>" & vbCrLf & "            <td>" & vbCrLf & "                ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control6
        Return literal
    End Function

    Public Sub __DataBind__control6(sender As Object, e As EventArgs)
        Dim literal As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        Dim dataItem As ListViewDataItem = DirectCast(literal.BindingContainer, ListViewDataItem)
        Dim loginInfo As Microsoft.AspNet.Identity.UserLoginInfo = DirectCast(dataItem.DataItem, Microsoft.AspNet.Identity.UserLoginInfo)
        literal.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(loginInfo.LoginProvider))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlRemoveButton() As Button
        Dim removeButton As Button = New Button()
        removeButton.TemplateControl = Me
        removeButton.ApplyStyleSheetSkin(Me)
        removeButton.Text = "Remove"
        removeButton.CommandName = "Delete"
        removeButton.CausesValidation = False
        AddHandler removeButton.DataBinding, AddressOf __DataBinding__control7
        Return removeButton
    End Function

    Public Sub __DataBinding__control7(sender As Object, e As EventArgs)
        Dim removeButton As Button = DirectCast(sender, Button)
        Dim dataItem As ListViewDataItem = DirectCast(removeButton.BindingContainer, ListViewDataItem)
        Dim loginInfo As Microsoft.AspNet.Identity.UserLoginInfo = DirectCast(dataItem.DataItem, Microsoft.AspNet.Identity.UserLoginInfo)
        removeButton.ToolTip = Convert.ToString("Remove this " & loginInfo.LoginProvider & " login from your account", System.Globalization.CultureInfo.CurrentCulture)
        removeButton.Visible = MyBase.CanRemoveExternalLogins
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlItemTemplate(__ctrl As Control)
        Dim providerLiteral As DataBoundLiteralControl = __BuildControlProviderLiteral()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(providerLiteral)
        Dim removeButton As Button = __BuildControlRemoveButton()
        parser.AddParsedSubObject(removeButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </td>" & vbCrLf & "        </tr>" & vbCrLf & "    "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlLoginsList() As ListView
        Dim loginsList As ListView = New ListView()
        loginsList.TemplateControl = Me
        loginsList.ApplyStyleSheetSkin(Me)
        loginsList.LayoutTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlLayoutTemplate))
        loginsList.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlItemTemplate), Nothing)
        ' Mono's System.Web has no model binding (ItemType, SelectMethod, DeleteMethod): the base class
        ' binds GetLogins and deletes through RemoveLogin.
        AddHandler loginsList.Load, AddressOf MyBase.loginsList_Load
        AddHandler loginsList.ItemDeleting, AddressOf MyBase.loginsList_ItemDeleting
        Dim keyNames As String() = New String(1) {}
        keyNames(0) = "LoginProvider"
        keyNames(1) = "ProviderKey"
        loginsList.DataKeyNames = keyNames
        Return loginsList
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlOpenAuthLogin() As account_openauthproviders_ascx
        Dim providers As account_openauthproviders_ascx = New account_openauthproviders_ascx()
        OpenAuthLogin = providers
        providers.InitializeAsUserControl(Me.Page)
        providers.ID = "OpenAuthLogin"
        Return providers
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlClientArea(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "     " & vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<div class=""accountHeader"">" & vbCrLf & "    <h2>Manage your external logins</h2>" & vbCrLf & "</div>" & vbCrLf))
        Dim loginsList As ListView = __BuildControlLoginsList()
        parser.AddParsedSubObject(loginsList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        Dim providers As account_openauthproviders_ascx = __BuildControlOpenAuthLogin()
        parser.AddParsedSubObject(providers)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(__ctrl As account_managelogins_aspx)
        __ctrl.MasterPageFile = "~/Light.master"
        Me.InitializeCulture()
        MyBase.AddContentTemplate("MainContent", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlClientArea)))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        MyBase.AddWrappedFileDependencies(__fileDependencies)
        MyBase.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -340049700
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
