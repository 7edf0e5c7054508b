Option Strict On
Option Explicit On


Imports DortenorWA.userControls
Namespace Global.ASP
Public Class account_openauthproviders_ascx
    Inherits Global.OpenAuthProviders

    Private Shared __initialized As Boolean

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/Account/OpenAuthProviders.ascx"
        If Not account_openauthproviders_ascx.__initialized Then
            account_openauthproviders_ascx.__initialized = True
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
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property ApplicationInstance() As global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As Global.System.Web.UI.DataBoundLiteralControl
        Dim literal As Global.System.Web.UI.DataBoundLiteralControl = New Global.System.Web.UI.DataBoundLiteralControl(4, 3)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "        <p>" & vbCrLf & "            <button type=""submit"" name=""provider"" value=""")
        literal.SetStaticString(1, """ title=""Log in using your ")
        literal.SetStaticString(2, " account."">" & vbCrLf & "                ")
        literal.SetStaticString(3, vbCrLf & "            </button>" & vbCrLf & "        </p>" & vbCrLf & "    ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control3
        Return literal
    End Function

    Public Sub __DataBind__control3(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim target As Global.System.Web.UI.DataBoundLiteralControl = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)
        Dim container As Global.System.Web.UI.WebControls.ListViewDataItem = CType(target.BindingContainer, Global.System.Web.UI.WebControls.ListViewDataItem)
        Dim item As String = CType(container.DataItem, String)
        target.SetDataBoundString(0, Global.System.Web.HttpUtility.HtmlEncode(item))
        target.SetDataBoundString(1, Global.System.Web.HttpUtility.HtmlEncode(item))
        target.SetDataBoundString(2, Global.System.Web.HttpUtility.HtmlEncode(item))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim literal As Global.System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control3()
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(literal)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        <p>There are no external authentication services configured. See <a href=""http://go.microsoft.com/fwlink/?LinkId=252803"">this article</a> for details on setting up this ASP.NET application to support logging in via external services.</p>" & vbCrLf & "    "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlproviderDetails() As Global.System.Web.UI.WebControls.ListView
        Dim list As Global.System.Web.UI.WebControls.ListView = New Global.System.Web.UI.WebControls.ListView()
        Me.providerDetails = list
        list.ApplyStyleSheetSkin(Me.Page)
        list.ItemTemplate = New Global.System.Web.UI.CompiledBindableTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control2), Nothing)
        list.EmptyDataTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control4))
        list.ID = "providerDetails"
        ' Mono's System.Web has no model binding (ItemType, SelectMethod): the base class binds GetProviderNames.
        list.ViewStateMode = Global.System.Web.UI.ViewStateMode.Disabled
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As account_openauthproviders_ascx)
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "<h4>Use another service to log in.</h4>" & vbCrLf))
        Dim details As Global.System.Web.UI.WebControls.ListView = Me.__BuildControlproviderDetails()
        parser.AddParsedSubObject(details)
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
