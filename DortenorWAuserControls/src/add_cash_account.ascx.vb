' Generated-style class of ~/userControls/add_cash_account.ascx (the cash-fund chooser pop-up the entry
' forms build), absent from the first commit in both languages; code-behind: 001/add_cash_account.ascx.cs.
' The forms' scripts address it as pcMain_cash, ASPxRadioButtonList1 and ASPxCallbackPanel_add_cash.
Namespace Global.ASP
''' <summary>
''' Builds the cash-fund chooser as a tree of nested builders. A callback panel wraps a modal
''' pop-up, whose panel holds a radio list of funds, a button editor for a new fund name, and the
''' SQL source that fills the list. FrameworkInitialize calls the tree builder once. Each builder
''' stores its control in the matching base-class field and hands it to the builder above. Choosing
''' a fund runs client script that passes the name to the hosting page and closes the pop-up. The
''' editor's button sends an 'add' callback, which the base-class handler serves on the server.
''' </summary>
Public Class usercontrols_add_cash_account_ascx
    Inherits Global.userControls_add_cash_account

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' The virtual path lets the control resolve '~' paths and relative URLs as if they were
        ' parsed from this .ascx file.
        MyBase.AppRelativeVirtualPath = "~/userControls/add_cash_account.ascx"
    End Sub

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            ' A typed view of the request profile. The CType throws InvalidCastException if
            ' Context.Profile is some other profile type.
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    ''' <summary>
    ''' The list's client script runs its statements in order and names fund_name, hf and
    ''' ASPxCallbackPanel1, none of which this control creates, so they must exist on the hosting
    ''' page. If one is absent, the script stops there with a ReferenceError. For example, a missing
    ''' fund_name leaves the pop-up open and sends no callback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlListEvents(ByVal events As DevExpress.Web.ListEditClientSideEvents)
        ' The chosen fund goes to the hosting form's hf (cbVal), which its callback 3 copies into fund_name.
        events.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
            vbTab & "fund_name.SetText(s.GetValue());" & vbCrLf &
            "    hf.Set('cbVal', s.GetValue());" & vbCrLf &
            "pcMain_cash.Hide();" & vbCrLf &
            "ASPxCallbackPanel1.PerformCallback(3);" & vbCrLf &
            "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxRadioButtonList1() As DevExpress.Web.Bootstrap.BootstrapRadioButtonList
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapRadioButtonList = New DevExpress.Web.Bootstrap.BootstrapRadioButtonList()
        Me.ASPxRadioButtonList1 = ctrl
        ' Style-sheet-theme skins are applied before the assignments below, so each property set
        ' here wins over a skin value for the same property.
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxRadioButtonList1"
        ctrl.ClientInstanceName = "ASPxRadioButtonList1"
        ' This names by ID the data source that is built later in the same PanelContent. The ID is
        ' looked up when the list binds its data, not here.
        ctrl.DataSourceID = "SqlDataSource_account_money"
        ' Text and value both come from the name column, so the list's value is the fund name and
        ' the id the query returns goes unused. Two funds with the same name give the same value.
        ctrl.TextField = "name"
        ctrl.ValueField = "name"
        Me.__BuildControlListEvents(ctrl.ClientSideEvents)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlAddEvents(ByVal events As DevExpress.Web.ButtonEditClientSideEvents)
        ' The callback goes out only when the editor holds text. An empty editor does nothing,
        ' while three spaces (length 3) still pass the check and send 'add'.
        events.ButtonClick = "function(s, e) {" & vbCrLf &
            " if(s.GetText().length>0) ASPxCallbackPanel_add_cash.PerformCallback('add');" & vbCrLf &
            "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlaccount_money() As DevExpress.Web.Bootstrap.BootstrapButtonEdit
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapButtonEdit = New DevExpress.Web.Bootstrap.BootstrapButtonEdit()
        Me.account_money = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "account_money"
        ctrl.ClientInstanceName = "account_money"
        ctrl.NullText = "حساب جديد"
        ' This is an icon-only plus button, and its click raises the ButtonClick event wired
        ' below.
        Dim button As DevExpress.Web.Bootstrap.BootstrapEditButton = New DevExpress.Web.Bootstrap.BootstrapEditButton()
        button.IconCssClass = "fa fa-plus"
        button.Text = ""
        ctrl.Buttons.Add(button)
        Me.__BuildControlAddEvents(ctrl.ClientSideEvents)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_account_money() As System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource_account_money = ctrl
        ctrl.ID = "SqlDataSource_account_money"
        ' Funds are listed in id order for the company in Session; comp_id is bound as Int32.
        ctrl.SelectCommand = "select id,name from customers where acc_p_id in (121,122) and comp_id=@comp_id order by id"
        Dim parameter As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
        ' When Session has no comp_id, 0 is bound instead, so the list is filtered by company 0.
        parameter.DefaultValue = "0"
        parameter.Name = "comp_id"
        parameter.SessionField = "comp_id"
        parameter.Type = System.TypeCode.Int32
        ctrl.SelectParameters.Add(parameter)
        ' The provider name is read from the configured connection string named ConnectionString.
        ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPanelContent() As DevExpress.Web.PanelContent
        Dim content As DevExpress.Web.PanelContent = New DevExpress.Web.PanelContent()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = content
        ' The literals are markup whitespace and one line break. Adding order is render order, so
        ' the list sits above the new-fund editor, and the data source comes last without
        ' rendering markup.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        parser.AddParsedSubObject(Me.__BuildControlASPxRadioButtonList1())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            <br />" & vbCrLf & "                            "))
        parser.AddParsedSubObject(Me.__BuildControlaccount_money())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                             "))
        parser.AddParsedSubObject(Me.__BuildControlSqlDataSource_account_money())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                             "))
        Return content
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPanel1() As DevExpress.Web.ASPxPanel
        Dim ctrl As DevExpress.Web.ASPxPanel = New DevExpress.Web.ASPxPanel()
        Me.Panel1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "Panel1"
        ' Pressing Enter inside the panel targets the control whose ID is account_money, which is
        ' the editor built in this panel's content.
        ctrl.DefaultButton = "account_money"
        ctrl.PanelCollection.Add(Me.__BuildControlPanelContent())
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPopupContent() As DevExpress.Web.ContentControl
        Dim content As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = content
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlPanel1())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            "))
        Return content
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxPopupControl_cash() As DevExpress.Web.Bootstrap.BootstrapPopupControl
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapPopupControl = New DevExpress.Web.Bootstrap.BootstrapPopupControl()
        Me.ASPxPopupControl_cash = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ' The list script hides the pop-up through this client name, pcMain_cash, not through the
        ' server ID set below.
        ctrl.ClientInstanceName = "pcMain_cash"
        ctrl.HeaderText = "الصناديق"
        ctrl.AllowDragging = True
        ' The pop-up is modal and centred in the window. Users close it only with its header close
        ' button, and script closes it with Hide.
        ctrl.CloseAction = DevExpress.Web.CloseAction.CloseButton
        ctrl.PopupHorizontalAlign = DevExpress.Web.PopupHorizontalAlign.WindowCenter
        ctrl.PopupVerticalAlign = DevExpress.Web.PopupVerticalAlign.WindowCenter
        ctrl.ID = "ASPxPopupControl_cash"
        ctrl.ShowFooter = False
        ctrl.EnableHierarchyRecreation = True
        ctrl.PopupAnimationType = DevExpress.Web.AnimationType.Fade
        ctrl.Modal = True
        CType(ctrl, DevExpress.Web.ASPxPopupControlBase).ContentCollection.Add(Me.__BuildControlPopupContent())
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCallbackContent() As DevExpress.Web.ContentControl
        Dim content As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = content
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        ' The pop-up sits inside the callback panel, so each callback of that panel re-renders the
        ' pop-up with its list and editor.
        parser.AddParsedSubObject(Me.__BuildControlASPxPopupControl_cash())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
        Return content
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxCallbackPanel_add_cash() As DevExpress.Web.Bootstrap.BootstrapCallbackPanel
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapCallbackPanel = New DevExpress.Web.Bootstrap.BootstrapCallbackPanel()
        Me.ASPxCallbackPanel_add_cash = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxCallbackPanel_add_cash"
        ctrl.ClientInstanceName = "ASPxCallbackPanel_add_cash"
        ctrl.ContentCollection.Add(Me.__BuildControlCallbackContent())
        ' Removing the handler before adding it keeps a single subscription to the base-class
        ' handler. RemoveHandler on a handler that isn't attached does nothing.
        RemoveHandler ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel_add_cash_Callback
        AddHandler ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel_add_cash_Callback
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal owner As usercontrols_add_cash_account_ascx)
        Dim parser As System.Web.UI.IParserAccessor = owner
        ' The whole control renders as one div wrapping the callback panel.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<div>" & vbCrLf))
        parser.AddParsedSubObject(Me.__BuildControlASPxCallbackPanel_add_cash())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</div>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' Base initialization runs first and the tree is built next, so every control field is set
        ' before the control's Init and Load events.
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
