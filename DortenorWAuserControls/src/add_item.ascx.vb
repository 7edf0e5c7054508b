' Generated-style class for ~/userControls/add_item.ascx (markup userControls/add_item.ascx and
' code-behind add_item.ascx.cs are in the first commit; the generated class was not): the quick
' "add item" pop-up of the entry forms.
Imports DortenorWA.userControls
Namespace Global.ASP
''' <summary>
''' Builds the quick add-item pop-up: a callback panel wrapping a modal pop-up whose panel holds a
''' hidden field, a read-only name box, an item-type combo box and an add button. Beside the
''' callback panel sits an item-type SQL source. Each builder stores its control in the matching
''' base-class field and returns it to the builder above.
''' </summary>
Public Class usercontrols_add_item_ascx
    Inherits Global.userControls_add_item

    ''' <summary>
    ''' The flag is Shared, so the first instance in the application domain sets it and later
    ''' constructors skip the assignment.
    ''' </summary>
    Private Shared __initialized As Boolean

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        MyBase.AppRelativeVirtualPath = "~/userControls/add_item.ascx"
        If Not __initialized Then
            __initialized = True
        End If
    End Sub

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    ''' <summary>
    ''' This script runs in the browser after each callback of this panel returns. It acts only when
    ''' the page global item_click is true, and it clears the flag at once so later callbacks
    ''' refresh nothing. It then refreshes ASPxGridView1 and, unless the global index is -1, adds a
    ''' new row and starts editing row index. For example, index 3 gives AddNewRow then
    ''' StartEditRow(3), while -1 stops after Refresh. item_click, index and ASPxGridView1 must
    ''' exist on the hosting page.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlCallbackEvents(ByVal events As DevExpress.Web.Bootstrap.BootstrapCallbackPanelClientSideEvents)
        events.EndCallback = "function(s, e) {" & vbCrLf &
            "            if(item_click)" & vbCrLf &
            "            {" & vbCrLf &
            "            item_click=false;" & vbCrLf &
            "            ASPxGridView1.Refresh();" & vbCrLf &
            "            if(index!= -1) " & vbCrLf &
            "            {" & vbCrLf &
            "            ASPxGridView1.AddNewRow();" & vbCrLf &
            "            var editor_add_item = ASPxGridView1.GetEditor('item_id');" & vbCrLf &
            "            " & vbCrLf &
            "            ASPxGridView1.StartEditRow(index );" & vbCrLf &
            "            }" & vbCrLf &
            "            }" & vbCrLf &
            "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhf_comp_id() As DevExpress.Web.ASPxHiddenField
        Dim ctrl As DevExpress.Web.ASPxHiddenField = New DevExpress.Web.ASPxHiddenField()
        Me.hf_comp_id = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf_comp_id"
        ' The hidden field is reachable from client script as hf_comp_id. Its key-value pairs
        ' travel with callbacks and postbacks.
        ctrl.ClientInstanceName = "hf_comp_id"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlacc_name_add() As DevExpress.Web.Bootstrap.BootstrapTextBox
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapTextBox = New DevExpress.Web.Bootstrap.BootstrapTextBox()
        Me.acc_name_add = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "acc_name_add"
        ctrl.ClientInstanceName = "acc_name_add"
        ' The box is read-only, so the user cannot type the name. The add button reads it through
        ' acc_name_add.GetValue(), so its value has to come from script or server code.
        ctrl.[ReadOnly] = True
        ctrl.NullText = "إسم الصنف"
        ctrl.HelpText = "إسم الصنف"
        ' This required check has no validation group, so the button's
        ' ValidateGroup('entryGroup_item') does not cover it. Only acc_parent_add is in that
        ' group.
        ctrl.ValidationSettings.RequiredField.IsRequired = True
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlacc_parent_add() As DevExpress.Web.Bootstrap.BootstrapComboBox
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapComboBox = New DevExpress.Web.Bootstrap.BootstrapComboBox()
        Me.acc_parent_add = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "acc_parent_add"
        ' Scripts reach this box as acc_parent_add_item, not by its server ID. Its GetValue()
        ' returns the id column because ValueField is id, while the list shows the name column.
        ctrl.ClientInstanceName = "acc_parent_add_item"
        ctrl.HelpText = "نوع الصنف"
        ctrl.ValueField = "id"
        ctrl.TextField = "name"
        ctrl.ValidationSettings.ValidationGroup = "entryGroup_item"
        ctrl.ValidationSettings.RequiredField.IsRequired = True
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtn_add() As DevExpress.Web.Bootstrap.BootstrapButton
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapButton = New DevExpress.Web.Bootstrap.BootstrapButton()
        Me.btn_add = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "btn_add"
        ctrl.ClientInstanceName = "btn_add"
        ' With no postback and no submit behaviour, a click never posts the form; all work happens
        ' in the client script below.
        ctrl.AutoPostBack = False
        ctrl.UseSubmitBehavior = False
        ctrl.Text = "إضافة"
        ' ValidateGroup checks every editor in entryGroup_item and returns false if any fails, so
        ' with no item type chosen add_item is never called. add_item is a hosting-page function
        ' that receives the name and the type id.
        CType(ctrl, DevExpress.Web.ASPxButton).ClientSideEvents.Click = "function(s, e) {" & vbCrLf &
            "                                   " & vbCrLf &
            vbTab & " if(ASPxClientEdit.ValidateGroup('entryGroup_item')) {" & vbCrLf &
            "add_item(acc_name_add.GetValue(),acc_parent_add_item.GetValue());" & vbCrLf &
            "            }" & vbCrLf &
            "}"
        ctrl.SettingsBootstrap.RenderOption = DevExpress.Web.Bootstrap.BootstrapRenderOption.Primary
        ctrl.CssClasses.Icon = "fa fa-plus-circle"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPanelContent() As DevExpress.Web.PanelContent
        Dim content As DevExpress.Web.PanelContent = New DevExpress.Web.PanelContent()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = content
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        ' Adding order is render order: hidden field, name box, type combo, then the button,
        ' separated by line breaks.
        parser.AddParsedSubObject(Me.__BuildControlhf_comp_id())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(" " & vbCrLf & "                            <br />" & vbCrLf & "                                "))
        parser.AddParsedSubObject(Me.__BuildControlacc_name_add())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            <br />" & vbCrLf & "                                "))
        parser.AddParsedSubObject(Me.__BuildControlacc_parent_add())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            <br />" & vbCrLf & "                                "))
        parser.AddParsedSubObject(Me.__BuildControlbtn_add())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            " & vbCrLf & vbCrLf & "                             "))
        Return content
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxPanel1() As DevExpress.Web.ASPxPanel
        Dim ctrl As DevExpress.Web.ASPxPanel = New DevExpress.Web.ASPxPanel()
        Me.ASPxPanel1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxPanel1"
        ' Pressing Enter inside the panel targets the control whose ID is account_money.
        ctrl.DefaultButton = "account_money"
        ctrl.PanelCollection.Add(Me.__BuildControlPanelContent())
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPopupContent() As DevExpress.Web.ContentControl
        Dim content As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = content
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlASPxPanel1())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
        Return content
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxPopupControl2() As DevExpress.Web.Bootstrap.BootstrapPopupControl
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapPopupControl = New DevExpress.Web.Bootstrap.BootstrapPopupControl()
        Me.ASPxPopupControl2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxPopupControl2"
        ' Scripts must use the client name pcMain_add_item, which differs from the server ID
        ' ASPxPopupControl2.
        ctrl.ClientInstanceName = "pcMain_add_item"
        ctrl.HeaderText = "إضافة الصنف"
        ctrl.AllowDragging = True
        ctrl.CloseAction = DevExpress.Web.CloseAction.CloseButton
        ctrl.PopupHorizontalAlign = DevExpress.Web.PopupHorizontalAlign.WindowCenter
        ctrl.PopupVerticalAlign = DevExpress.Web.PopupVerticalAlign.WindowCenter
        ctrl.ShowFooter = False
        ctrl.EnableHierarchyRecreation = True
        ctrl.PopupAnimationType = DevExpress.Web.AnimationType.Fade
        ' The pop-up is modal, centred and draggable. Clicking outside does not close it, because
        ' CloseAction is CloseButton.
        ctrl.Modal = True
        CType(ctrl, DevExpress.Web.ASPxPopupControlBase).ContentCollection.Add(Me.__BuildControlPopupContent())
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCallbackContent() As DevExpress.Web.ContentControl
        Dim content As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = content
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
        ' The pop-up lives inside the callback panel, so each callback re-renders the pop-up and
        ' its editors.
        parser.AddParsedSubObject(Me.__BuildControlASPxPopupControl2())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                        "))
        Return content
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxCallbackPanel2() As DevExpress.Web.Bootstrap.BootstrapCallbackPanel
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapCallbackPanel = New DevExpress.Web.Bootstrap.BootstrapCallbackPanel()
        Me.ASPxCallbackPanel2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxCallbackPanel2"
        ' Scripts call PerformCallback through this client name. The EndCallback script is
        ' attached before the content is added.
        ctrl.ClientInstanceName = "ASPxCallbackPanel2_add_item"
        Me.__BuildControlCallbackEvents(ctrl.ClientSideEvents)
        ctrl.ContentCollection.Add(Me.__BuildControlCallbackContent())
        ' Removing the handler before adding it keeps a single subscription to the base-class
        ' handler ASPxCallbackPanel2_Callback.
        RemoveHandler ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel2_Callback
        AddHandler ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel2_Callback
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_item_type() As System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource_item_type = ctrl
        ctrl.ID = "SqlDataSource_item_type"
        ' Item types are listed for the company in Session. This source sits outside the callback
        ' panel, at the root of the control.
        ctrl.SelectCommand = "select id,name from item_type where comp_id=@comp_id"
        Dim parameter As New System.Web.UI.WebControls.SessionParameter()
        parameter.Name = "comp_id"
        parameter.SessionField = "comp_id"
        ' When Session has no comp_id, -1 is bound instead, converted to Int32; the cash chooser
        ' binds 0 in the same case.
        parameter.DefaultValue = "-1"
        parameter.Type = System.TypeCode.Int32
        ctrl.SelectParameters.Add(parameter)
        ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal owner As usercontrols_add_item_ascx)
        Dim parser As System.Web.UI.IParserAccessor = owner
        ' The root markup is a div holding the callback panel and then the data source, which
        ' renders no markup.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "<div>" & vbCrLf & "        "))
        parser.AddParsedSubObject(Me.__BuildControlASPxCallbackPanel2())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
        parser.AddParsedSubObject(Me.__BuildControlSqlDataSource_item_type())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "</div>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' Base initialization runs first and the tree is built next, so the base-class control
        ' fields are set before Init runs.
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
