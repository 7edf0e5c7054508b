' Builds the add-account control: a callback panel wraps a modal popup, and the popup's inner
' panel holds a hidden field, a read-only account-name box, a parent-account combo box fed by an
' SQL data source, and an add button. The constructor reads the shared string resource once.
' FrameworkInitialize points the base class at that resource and then calls __BuildControlTree,
' which descends through the nested __Build methods. Each of those methods creates its control,
' stores it in the base-class field of the same name, and returns it for its parent to add. In the
' browser, the button validates the entry group and calls add_account, and the callback panel's
' end script branches on screen_id.
Imports DortenorWA.userControls
Namespace Global.ASP
Public Class usercontrols_add_account_ascx
    Inherits Global.userControls_add_account

    ''' <summary>
    ''' Shared by every instance, so only the first constructed instance in the application domain
    ''' reads the string resource.
    ''' </summary>
    Private Shared __initialized As Boolean

    ''' <summary>
    ''' Holds the resource that FrameworkInitialize hands to the base class; the leading markup
    ''' literal added in __BuildControlTree is read from it.
    ''' </summary>
    Private Shared __stringResource As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' The path is set before the resource read, so the base class knows which control's
        ' resource it is loading.
        MyBase.AppRelativeVirtualPath = "~/userControls/add_account.ascx"
        ' Check-then-set on shared state: later instances skip the read and reuse the stored
        ' resource.
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            __initialized = True
        End If
    End Sub

    ''' <summary>
    ''' Typed access to the request's profile; the cast throws at run time if the configured profile
    ''' is not a DefaultProfile.
    ''' </summary>
    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Typed access to the running application object as global_asax; the cast throws if the
    ''' application instance is of another type.
    ''' </summary>
    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlCallbackEvents(ByVal events As DevExpress.Web.Bootstrap.BootstrapCallbackPanelClientSideEvents)
        events.EndCallback = "function(s, e) {" & vbCrLf &
            vbTab & "//alert(index);" & vbCrLf &
            "           // alert(screen_id);" & vbCrLf &
            "            ASPxGridView1.Refresh();//to binding" & vbCrLf &
            "            if(screen_id==1)" & vbCrLf &
            "            {" & vbCrLf &
            "            ASPxGridView1.AddNewRow();" & vbCrLf &
            "            }" & vbCrLf &
            "            else if(screen_id==2)" & vbCrLf &
            "            {" & vbCrLf &
            "            screen_id=0;//reset" & vbCrLf &
            "             ASPxCallbackPanel1.PerformCallback(1);" & vbCrLf &
            "            }" & vbCrLf &
            "            else if(screen_id==3)" & vbCrLf &
            "            {" & vbCrLf &
            "            screen_id=0;//reset" & vbCrLf &
            "             ASPxCallbackPanel1.PerformCallback(-1);" & vbCrLf &
            "            }" & vbCrLf &
            "             else if(screen_id==4)" & vbCrLf &
            "            {" & vbCrLf &
            "            screen_id=0;//reset" & vbCrLf &
            "             ASPxCallbackPanel1.PerformCallback(-100);" & vbCrLf &
            "            }" & vbCrLf &
            "           " & vbCrLf &
            "            " & vbCrLf &
            "            " & vbCrLf &
            "        //ASPxGridView1.UpdateEdit(); //duplicate issue" & vbCrLf &
            "           // remarks.SetText(acc_name_add.GetValue());" & vbCrLf &
            "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhf_comp_id() As DevExpress.Web.ASPxHiddenField
        Dim ctrl As DevExpress.Web.ASPxHiddenField = New DevExpress.Web.ASPxHiddenField()
        Me.hf_comp_id = ctrl
        ' Skin and theme are applied before the properties below are assigned, so those
        ' assignments win over any theme values.
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf_comp_id"
        ctrl.ClientInstanceName = "hf_comp_id"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlNameRequired(ByVal pattern As DevExpress.Web.RequiredFieldValidationPattern)
        pattern.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlNameValidation(ByVal settings As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        ' This group is shared with the parent combo and with the button's ValidateGroup call;
        ' renaming it in one place drops that editor from the add check.
        settings.ValidationGroup = "entryGroup_account"
        Me.__BuildControlNameRequired(settings.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlacc_name_add() As DevExpress.Web.Bootstrap.BootstrapTextBox
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapTextBox = New DevExpress.Web.Bootstrap.BootstrapTextBox()
        Me.acc_name_add = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "acc_name_add"
        ctrl.[ReadOnly] = True
        ctrl.ClientInstanceName = "acc_name_add_account"
        ' NullText shows as a placeholder while the box is empty; HelpText repeats the same
        ' wording beneath the box.
        ctrl.NullText = "إسم الحساب"
        ctrl.HelpText = "إسم الحساب"
        Me.__BuildControlNameValidation(ctrl.ValidationSettings)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlParentRequired(ByVal pattern As DevExpress.Web.RequiredFieldValidationPattern)
        pattern.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlParentValidation(ByVal settings As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        ' Same group and same required rule as the name box, so a missing parent also blocks the
        ' add.
        settings.ValidationGroup = "entryGroup_account"
        Me.__BuildControlParentRequired(settings.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlacc_parent_add() As DevExpress.Web.Bootstrap.BootstrapComboBox
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapComboBox = New DevExpress.Web.Bootstrap.BootstrapComboBox()
        Me.acc_parent_add = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "acc_parent_add"
        ctrl.ClientInstanceName = "acc_parent_add_account"
        ctrl.AutoPostBack = False
        ' With ValueType String the selected id is handled as text, e.g. "12", so add_account
        ' receives the parent id as a string.
        ctrl.ValueType = GetType(String)
        ' DataSourceID is looked up by ID when the combo binds, so the data source can be added
        ' after this combo in the same panel content; renaming either side breaks the binding.
        ctrl.DataSourceID = "SqlDataSource_main_accounts"
        ctrl.TextField = "name"
        ctrl.ValueField = "id"
        ctrl.HelpText = "الحساب الرئيسي"
        Me.__BuildControlParentValidation(ctrl.ValidationSettings)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlAddButtonEvents(ByVal events As DevExpress.Web.ButtonClientSideEvents)
        ' Calls add_account with the name and parent values only when every editor in
        ' entryGroup_account validates. Because both editors are required, an empty name or no
        ' chosen parent stops the call. add_account is a client function resolved by name at click
        ' time.
        events.Click = "function(s, e) {" & vbCrLf &
            "                                   " & vbCrLf &
            vbTab & " if(ASPxClientEdit.ValidateGroup('entryGroup_account')) {" & vbCrLf &
            "    // if (check_not_empty()) {" & vbCrLf &
            "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
            "                                    // alert('click');" & vbCrLf &
            vbTab & "          //  ASPxCallbackPanel2.PerformCallback(1);" & vbTab & vbCrLf &
            "add_account(acc_name_add_account.GetValue(),acc_parent_add_account.GetValue());" & vbCrLf &
            "            }" & vbCrLf &
            "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtn_add() As DevExpress.Web.Bootstrap.BootstrapButton
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapButton = New DevExpress.Web.Bootstrap.BootstrapButton()
        Me.btn_add = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "btn_add"
        ctrl.ClientInstanceName = "btn_add"
        ctrl.UseSubmitBehavior = False
        ctrl.SettingsBootstrap.RenderOption = DevExpress.Web.Bootstrap.BootstrapRenderOption.Primary
        ctrl.CssClasses.Icon = "fa fa-plus-circle"
        ctrl.AutoPostBack = False
        ctrl.Text = "إضافة"
        Me.__BuildControlAddButtonEvents(CType(ctrl, DevExpress.Web.ASPxButton).ClientSideEvents)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_main_accounts() As System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource_main_accounts = ctrl
        ctrl.ID = "SqlDataSource_main_accounts"
        ' id::text casts id to text in the query, so rows sort by characters rather than
        ' numerically: ids 2, 3 and 10 come out as 10, 2, 3.
        ctrl.SelectCommand = "select id,name from account_tree order by id::text" & vbCrLf & "                            "
        ' The provider name comes from the configuration connection string named
        ' "ConnectionString" and is converted with the current culture.
        ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPanelContent() As DevExpress.Web.PanelContent
        Dim content As DevExpress.Web.PanelContent = New DevExpress.Web.PanelContent()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = content
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        Dim hiddenField As DevExpress.Web.ASPxHiddenField = Me.__BuildControlhf_comp_id()
        parser.AddParsedSubObject(hiddenField)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(" " & vbCrLf & "                            <br />" & vbCrLf & "                            "))
        Dim nameBox As DevExpress.Web.Bootstrap.BootstrapTextBox = Me.__BuildControlacc_name_add()
        parser.AddParsedSubObject(nameBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            <br />" & vbCrLf & "                            "))
        Dim parentBox As DevExpress.Web.Bootstrap.BootstrapComboBox = Me.__BuildControlacc_parent_add()
        parser.AddParsedSubObject(parentBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            <br />" & vbCrLf & "                            "))
        Dim addButton As DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControlbtn_add()
        parser.AddParsedSubObject(addButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            " & vbCrLf & "                             "))
        Dim dataSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_main_accounts()
        parser.AddParsedSubObject(dataSource)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                             "))
        Return content
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlPanelCollection(ByVal collection As DevExpress.Web.PanelCollection)
        Dim content As DevExpress.Web.PanelContent = Me.__BuildControlPanelContent()
        collection.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxPanel1() As DevExpress.Web.ASPxPanel
        Dim ctrl As DevExpress.Web.ASPxPanel = New DevExpress.Web.ASPxPanel()
        Me.ASPxPanel1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxPanel1"
        ctrl.DefaultButton = "account_money"
        Me.__BuildControlPanelCollection(ctrl.PanelCollection)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPopupContent() As DevExpress.Web.ContentControl
        Dim content As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = content
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                "))
        Dim panel As DevExpress.Web.ASPxPanel = Me.__BuildControlASPxPanel1()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                " & vbCrLf & "            "))
        Return content
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlPopupContentCollection(ByVal collection As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = Me.__BuildControlPopupContent()
        collection.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxPopupControl2() As DevExpress.Web.Bootstrap.BootstrapPopupControl
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapPopupControl = New DevExpress.Web.Bootstrap.BootstrapPopupControl()
        Me.ASPxPopupControl2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ClientInstanceName = "pcMain2"
        ctrl.HeaderText = "إضافة الحساب"
        ctrl.AllowDragging = True
        ctrl.CloseAction = DevExpress.Web.CloseAction.OuterMouseClick
        ctrl.PopupHorizontalAlign = DevExpress.Web.PopupHorizontalAlign.WindowCenter
        ctrl.PopupVerticalAlign = DevExpress.Web.PopupVerticalAlign.WindowCenter
        ctrl.ID = "ASPxPopupControl2"
        ctrl.ShowFooter = False
        ctrl.EnableHierarchyRecreation = True
        ctrl.PopupAnimationType = DevExpress.Web.AnimationType.Fade
        ctrl.Modal = True
        Me.__BuildControlPopupContentCollection(CType(ctrl, DevExpress.Web.ASPxPopupControlBase).ContentCollection)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCallbackContent() As DevExpress.Web.ContentControl
        Dim content As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = content
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
        Dim popup As DevExpress.Web.Bootstrap.BootstrapPopupControl = Me.__BuildControlASPxPopupControl2()
        parser.AddParsedSubObject(popup)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & " " & vbCrLf & "                " & vbCrLf & "                        "))
        Return content
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlCallbackContentCollection(ByVal collection As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = Me.__BuildControlCallbackContent()
        collection.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxCallbackPanel2() As DevExpress.Web.Bootstrap.BootstrapCallbackPanel
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapCallbackPanel = New DevExpress.Web.Bootstrap.BootstrapCallbackPanel()
        Me.ASPxCallbackPanel2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxCallbackPanel2"
        ctrl.ClientInstanceName = "ASPxCallbackPanel2"
        Me.__BuildControlCallbackEvents(ctrl.ClientSideEvents)
        Me.__BuildControlCallbackContentCollection(ctrl.ContentCollection)
        ' Removing before adding leaves exactly one subscription of the base-class handler, even
        ' if this runs twice on the same control.
        RemoveHandler ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel2_Callback
        AddHandler ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel2_Callback
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal owner As usercontrols_add_account_ascx)
        Dim parser As System.Web.UI.IParserAccessor = owner
        ' This literal is read from the string resource, so SetStringResourcePointer must already
        ' have run.
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(40428, 2306, True))
        Dim panel As DevExpress.Web.Bootstrap.BootstrapCallbackPanel = Me.__BuildControlASPxCallbackPanel2()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "</div>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
