Option Strict On
Option Explicit On


Imports DortenorWA.userControls
Namespace Global.ASP
Public Class usercontrols_fab1_ascx
    Inherits Global.userControls_fab1

    Private Shared initialized As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/fab1.ascx"
        If Not initialized Then
            initialized = True
        End If
    End Sub

    '''<summary>
    '''Profile property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile,System.Web.Profile.DefaultProfile)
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

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function BuildScriptsPlaceHolder() As System.Web.UI.WebControls.PlaceHolder
        Dim holder As New System.Web.UI.WebControls.PlaceHolder()
        holder.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf RenderScriptsPlaceHolder))
        Return holder
    End Function

    Private Sub RenderScriptsPlaceHolder(writer As System.Web.UI.HtmlTextWriter, parameterContainer As System.Web.UI.Control)
        Dim output As System.Web.UI.HtmlTextWriter = writer
        Dim paths(0) As String
        paths(0) = "~/bundles/js_gv_fab1"
        output.Write(System.Web.HttpUtility.HtmlEncode(CObj(System.Web.Optimization.Scripts.Render(paths))))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function BuildNewRowAction() As DevExpress.Web.Bootstrap.BootstrapFABAction
        Dim action As New DevExpress.Web.Bootstrap.BootstrapFABAction()
        action.ActionName = "NewRow"
        action.ContextName = "NewRowContext"
        action.Text = "إضافة"
        action.IconCssClass = "fa fa-plus"
        Return action
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function BuildCancelAction() As DevExpress.Web.Bootstrap.BootstrapFABAction
        Dim action As New DevExpress.Web.Bootstrap.BootstrapFABAction()
        action.ActionName = "Cancel"
        action.ContextName = "CancelContext"
        action.IconCssClass = "dxbs-icon dxbs-icon-fab-collapse"
        Return action
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function BuildDeleteRowItem() As DevExpress.Web.Bootstrap.BootstrapFABActionItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapFABActionItem()
        item.ActionName = "DeleteRow"
        item.IconCssClass = "fa fa-trash px-1"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function BuildEditRowItem() As DevExpress.Web.Bootstrap.BootstrapFABActionItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapFABActionItem()
        item.ActionName = "EditRow"
        item.IconCssClass = "fa fa-edit"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub BuildFocusedRowItems(items As DevExpress.Web.Bootstrap.BootstrapFABActionItemCollection)
        Dim deleteItem As DevExpress.Web.Bootstrap.BootstrapFABActionItem = BuildDeleteRowItem()
        DirectCast(items, DevExpress.Web.Collection(Of DevExpress.Web.Bootstrap.BootstrapFABActionItem)).Add(deleteItem)
        Dim editItem As DevExpress.Web.Bootstrap.BootstrapFABActionItem = BuildEditRowItem()
        DirectCast(items, DevExpress.Web.Collection(Of DevExpress.Web.Bootstrap.BootstrapFABActionItem)).Add(editItem)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function BuildFocusedRowGroup() As DevExpress.Web.Bootstrap.BootstrapFABActionGroup
        Dim group As New DevExpress.Web.Bootstrap.BootstrapFABActionGroup()
        group.ContextName = "FocusedRowContext"
        BuildFocusedRowItems(group.Items)
        Return group
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function BuildSaveItem() As DevExpress.Web.Bootstrap.BootstrapFABActionItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapFABActionItem()
        item.ActionName = "Save"
        item.IconCssClass = "fa fa-save px-1"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub BuildEditingRowItems(items As DevExpress.Web.Bootstrap.BootstrapFABActionItemCollection)
        Dim saveItem As DevExpress.Web.Bootstrap.BootstrapFABActionItem = BuildSaveItem()
        DirectCast(items, DevExpress.Web.Collection(Of DevExpress.Web.Bootstrap.BootstrapFABActionItem)).Add(saveItem)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function BuildEditingRowGroup() As DevExpress.Web.Bootstrap.BootstrapFABActionGroup
        Dim group As New DevExpress.Web.Bootstrap.BootstrapFABActionGroup()
        group.ContextName = "EditingRowContext"
        group.Text = "الغاء"
        group.CollapseIconCssClass = "dxbs-icon dxbs-icon-fab-collapse"
        BuildEditingRowItems(group.Items)
        Return group
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub BuildFabActions(actions As DevExpress.Web.Bootstrap.BootstrapFABActionCollection)
        Dim newRowAction As DevExpress.Web.Bootstrap.BootstrapFABAction = BuildNewRowAction()
        DirectCast(actions, DevExpress.Web.Collection(Of DevExpress.Web.Bootstrap.BootstrapFABActionBase)).Add(newRowAction)
        Dim cancelAction As DevExpress.Web.Bootstrap.BootstrapFABAction = BuildCancelAction()
        DirectCast(actions, DevExpress.Web.Collection(Of DevExpress.Web.Bootstrap.BootstrapFABActionBase)).Add(cancelAction)
        Dim focusedRowGroup As DevExpress.Web.Bootstrap.BootstrapFABActionGroup = BuildFocusedRowGroup()
        DirectCast(actions, DevExpress.Web.Collection(Of DevExpress.Web.Bootstrap.BootstrapFABActionBase)).Add(focusedRowGroup)
        Dim editingRowGroup As DevExpress.Web.Bootstrap.BootstrapFABActionGroup = BuildEditingRowGroup()
        DirectCast(actions, DevExpress.Web.Collection(Of DevExpress.Web.Bootstrap.BootstrapFABActionBase)).Add(editingRowGroup)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub BuildFabClientSideEvents(events As DevExpress.Web.FloatingActionButtonClientSideEvents)
        events.ActionItemClick = "OnActionItemClick"
        events.ActionCollapsing = "OnActionCollapsing"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function BuildFab() As DevExpress.Web.Bootstrap.BootstrapFloatingActionButton
        Dim button As New DevExpress.Web.Bootstrap.BootstrapFloatingActionButton()
        button.ApplyStyleSheetSkin(Me.Page)
        button.ApplyStyleSheetThemeInternal()
        button.ClientInstanceName = "fab"
        button.ContainerCssSelector = "#container"
        button.InitialActionContext = "NewRowContext"
        button.VerticalMargin = -50
        BuildFabActions(button.Items)
        BuildFabClientSideEvents(button.ClientSideEvents)
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub BuildControlTree(ctrl As usercontrols_fab1_ascx)
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <meta name=""viewport"" content=""width=device-width, user-scalable=no, maximum-scale=1.0, minimum-scale=1.0"" />  " & vbCrLf & vbCrLf & " "))
        Dim scriptsHolder As System.Web.UI.WebControls.PlaceHolder = BuildScriptsPlaceHolder()
        parser.AddParsedSubObject(scriptsHolder)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "<div >" & vbCrLf & "    "))
        Dim fab As DevExpress.Web.Bootstrap.BootstrapFloatingActionButton = BuildFab()
        parser.AddParsedSubObject(fab)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "</div>"))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        BuildControlTree(Me)
    End Sub
End Class
End Namespace
