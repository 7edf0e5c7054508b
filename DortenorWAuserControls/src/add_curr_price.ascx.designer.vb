Option Strict On
Option Explicit On


Imports DortenorWA.userControls
Namespace Global.ASP
Public Class usercontrols_add_curr_price_ascx
    Inherits Global.userControls_add_curr_price

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/userControls/add_curr_price.ascx"
        If Not usercontrols_add_curr_price_ascx.__initialized Then
            usercontrols_add_curr_price_ascx.__stringResource = Me.ReadStringResource()
            usercontrols_add_curr_price_ascx.__initialized = True
        End If
    End Sub

    '''<summary>
    '''Profile property.
    '''</summary>
    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile,System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance,Global.ASP.global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlCallbackPanelClientSideEvents(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapCallbackPanelClientSideEvents)
        __ctrl.EndCallback = "function(s, e) {" & vbCrLf &
            vbTab & "//alert(index);" & vbCrLf &
            "           // alert('endCallback');" & vbCrLf &
            "            ASPxGridView1.Refresh();" & vbCrLf &
            "            if(screen_id==2)" & vbCrLf &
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
            "        //ASPxGridView1.UpdateEdit(); //duplicate issue" & vbCrLf &
            "           // remarks.SetText(acc_name_add.GetValue());" & vbCrLf &
            "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhf_comp_id() As DevExpress.Web.ASPxHiddenField
        Dim ctrl As DevExpress.Web.ASPxHiddenField = New DevExpress.Web.ASPxHiddenField()
        Me.hf_comp_id = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf_comp_id"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcurr_name_() As DevExpress.Web.Bootstrap.BootstrapTextBox
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapTextBox = New DevExpress.Web.Bootstrap.BootstrapTextBox()
        Me.curr_name_ = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "curr_name_"
        ctrl.ClientInstanceName = "curr_name_"
        ctrl.ReadOnly = True
        ctrl.NullText = " العملة"
        ctrl.HelpText = "العملة"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcurr_price_date_() As DevExpress.Web.Bootstrap.BootstrapTextBox
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapTextBox = New DevExpress.Web.Bootstrap.BootstrapTextBox()
        Me.curr_price_date_ = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "curr_price_date_"
        ctrl.ClientInstanceName = "curr_price_date_"
        ctrl.ReadOnly = True
        ctrl.NullText = " من تاريخ"
        ctrl.HelpText = "من تاريخ"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlRequiredField(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlPriceValidationSettings(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        Me.__BuildControlRequiredField(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcurr_price_value() As DevExpress.Web.Bootstrap.BootstrapSpinEdit
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapSpinEdit = New DevExpress.Web.Bootstrap.BootstrapSpinEdit()
        Me.curr_price_value = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "curr_price_value"
        ctrl.ClientInstanceName = "curr_price_value"
        ctrl.NullText = "سعر الصرف"
        ctrl.HelpText = "سعر الصرف"
        Me.__BuildControlPriceValidationSettings(ctrl.ValidationSettings)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlAddButtonClientSideEvents(ByVal __ctrl As DevExpress.Web.ButtonClientSideEvents)
        __ctrl.Click = "function(s, e) {" & vbCrLf &
            "                                   " & vbCrLf &
            vbTab & "// if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
            "     if (check_not_empty()) {" & vbCrLf &
            "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
            "                                    // alert('click');" & vbCrLf &
            vbTab & "            //ASPxCallbackPanel_add_curr.PerformCallback(1);" & vbCrLf &
            "  add_curr_price(curr_name_.GetValue(),curr_price_date_.GetValue(),curr_price_value.GetValue());                                  " & vbCrLf &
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
        ctrl.SettingsBootstrap.RenderOption = DevExpress.Web.Bootstrap.BootstrapRenderOption.Success
        ctrl.CssClasses.Icon = "fa fa-plus-circle"
        ctrl.UseSubmitBehavior = True
        ctrl.AutoPostBack = False
        ctrl.Text = "إضافة"
        Me.__BuildControlAddButtonClientSideEvents(CType(ctrl, DevExpress.Web.ASPxButton).ClientSideEvents)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_main_accounts() As System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource_main_accounts = ctrl
        ctrl.ID = "SqlDataSource_main_accounts"
        ctrl.SelectCommand = "select id,name from account_tree" & vbCrLf &
            "                            where id not in  (select b.parent_id from account_tree b )"
        ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPanelContent() As DevExpress.Web.PanelContent
        Dim ctrl As DevExpress.Web.PanelContent = New DevExpress.Web.PanelContent()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        Dim hiddenField As DevExpress.Web.ASPxHiddenField = Me.__BuildControlhf_comp_id()
        parser.AddParsedSubObject(hiddenField)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(" " & vbCrLf & "                            " & vbCrLf & "                            <br />" & vbCrLf & "                            "))
        Dim currNameBox As DevExpress.Web.Bootstrap.BootstrapTextBox = Me.__BuildControlcurr_name_()
        parser.AddParsedSubObject(currNameBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            <br />" & vbCrLf & "                            "))
        Dim priceDateBox As DevExpress.Web.Bootstrap.BootstrapTextBox = Me.__BuildControlcurr_price_date_()
        parser.AddParsedSubObject(priceDateBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            <br />" & vbCrLf & "                            "))
        Dim priceValueEdit As DevExpress.Web.Bootstrap.BootstrapSpinEdit = Me.__BuildControlcurr_price_value()
        parser.AddParsedSubObject(priceValueEdit)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            <br />" & vbCrLf & "                            "))
        Dim addButton As DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControlbtn_add()
        parser.AddParsedSubObject(addButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            " & vbCrLf & "                             "))
        Dim accountsSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_main_accounts()
        parser.AddParsedSubObject(accountsSource)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                             "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlPanelCollection(ByVal __ctrl As DevExpress.Web.PanelCollection)
        Dim content As DevExpress.Web.PanelContent = Me.__BuildControlPanelContent()
        __ctrl.Add(content)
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
        Dim ctrl As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                "))
        Dim panel As DevExpress.Web.ASPxPanel = Me.__BuildControlASPxPanel1()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                " & vbCrLf & "            "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlPopupContentCollection(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = Me.__BuildControlPopupContent()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxPopupControl_add_curr() As DevExpress.Web.Bootstrap.BootstrapPopupControl
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapPopupControl = New DevExpress.Web.Bootstrap.BootstrapPopupControl()
        Me.ASPxPopupControl_add_curr = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ClientInstanceName = "pcMain_add_curr"
        ctrl.HeaderText = "إضافة سعر الصرف"
        ctrl.AllowDragging = True
        ctrl.CloseAction = DevExpress.Web.CloseAction.CloseButton
        ctrl.PopupHorizontalAlign = DevExpress.Web.PopupHorizontalAlign.WindowCenter
        ctrl.PopupVerticalAlign = DevExpress.Web.PopupVerticalAlign.WindowCenter
        ctrl.ID = "ASPxPopupControl_add_curr"
        ctrl.ShowFooter = False
        ctrl.EnableHierarchyRecreation = True
        ctrl.PopupAnimationType = DevExpress.Web.AnimationType.Fade
        ctrl.Modal = True
        Me.__BuildControlPopupContentCollection(ctrl.ContentCollection)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCallbackPanelContent() As DevExpress.Web.ContentControl
        Dim ctrl As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
        Dim popup As DevExpress.Web.Bootstrap.BootstrapPopupControl = Me.__BuildControlASPxPopupControl_add_curr()
        parser.AddParsedSubObject(popup)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & " " & vbCrLf & "                " & vbCrLf & "                        "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlCallbackPanelContentCollection(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = Me.__BuildControlCallbackPanelContent()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxCallbackPanel_add_curr() As DevExpress.Web.Bootstrap.BootstrapCallbackPanel
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapCallbackPanel = New DevExpress.Web.Bootstrap.BootstrapCallbackPanel()
        Me.ASPxCallbackPanel_add_curr = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxCallbackPanel_add_curr"
        ctrl.ClientInstanceName = "ASPxCallbackPanel_add_curr"
        Me.__BuildControlCallbackPanelClientSideEvents(ctrl.ClientSideEvents)
        Me.__BuildControlCallbackPanelContentCollection(ctrl.ContentCollection)
        RemoveHandler ctrl.Callback, AddressOf Me.ASPxCallbackPanel_add_curr_Callback
        AddHandler ctrl.Callback, AddressOf Me.ASPxCallbackPanel_add_curr_Callback
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_add_curr_price_ascx)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(38256, 2172, True))
        Dim callbackPanel As DevExpress.Web.Bootstrap.BootstrapCallbackPanel = Me.__BuildControlASPxCallbackPanel_add_curr()
        parser.AddParsedSubObject(callbackPanel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "</div>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(usercontrols_add_curr_price_ascx.__stringResource, 0)
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
