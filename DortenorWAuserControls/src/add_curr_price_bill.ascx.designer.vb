Option Strict On
Option Explicit On


Imports DortenorWA.userControls
Namespace Global.ASP
Public Class usercontrols_add_curr_price_bill_ascx
    Inherits Global.userControls_add_curr_price_bill

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    <DebuggerNonUserCode>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/add_curr_price_bill.ascx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            __initialized = True
        End If
    End Sub

    Protected Shadows ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected Shadows ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    <DebuggerNonUserCode>
    Private Sub __BuildControlCallbackPanelClientSideEvents(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapCallbackPanelClientSideEvents)
        __ctrl.EndCallback = "function(s, e) {" & vbCrLf & vbTab & "//alert(index);" & vbCrLf & "            " & vbCrLf & "        //ASPxGridView1.UpdateEdit(); //duplicate issue" & vbCrLf & "           // remarks.SetText(acc_name_add.GetValue());" & vbCrLf & "}"
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlPopupClientSideEvents(ByVal __ctrl As DevExpress.Web.PopupControlClientSideEvents)
        __ctrl.Shown = "function(s, e) {" & vbCrLf & "}"
        __ctrl.PopUp = "function(s, e) {" & vbTab & vbCrLf & "}"
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlhf_bill_id() As DevExpress.Web.ASPxHiddenField
        Dim hiddenField As New DevExpress.Web.ASPxHiddenField()
        hf_bill_id = hiddenField
        hiddenField.ApplyStyleSheetSkin(Me.Page)
        hiddenField.ApplyStyleSheetThemeInternal()
        hiddenField.ID = "hf_bill_id"
        hiddenField.ClientInstanceName = "hf_bill_id"
        Return hiddenField
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlGridClientSideEvents(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
        __ctrl.EndCallback = "function(s, e) {" & vbCrLf & vbTab & "if(s.cpCurrencyUpdated)" & vbCrLf & "            {" & vbCrLf & "          //  alert(s.cpCurrencyUpdated);" & vbCrLf & "            delete s.cpCurrencyUpdated;" & vbCrLf & "            ASPxGridView1.Refresh();" & vbCrLf & "            }" & vbCrLf & "//focus price" & vbCrLf & "if (s.IsEditing()) {" & vbCrLf & "                var form = s.GetPopupEditForm();" & vbCrLf & "                form.PopUp.AddHandler(function (sender, eventArgs) {" & vbCrLf & "                    var editor = ASPxGridView_curr_list.GetEditor('price');" & vbCrLf & "                   // editor.Focus();" & vbCrLf & "                });" & vbCrLf & "            }" & vbCrLf & vbCrLf & "}"
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlGridEditingSettings(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewEditingSettings)
        __ctrl.Mode = DevExpress.Web.GridViewEditingMode.PopupEditForm
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlGridBehaviorSettings(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewBehaviorSettings)
        __ctrl.AllowFocusedRow = True
        __ctrl.EnableRowHotTrack = True
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlGridDataSecuritySettings(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewDataSecuritySettings)
        __ctrl.AllowDelete = False
        __ctrl.AllowInsert = False
        __ctrl.AllowEdit = True
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlGridTextSettings(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewTextSettings)
        __ctrl.CommandCancel = "إلغاء"
        __ctrl.CommandUpdate = "حفظ"
        __ctrl.PopupEditFormCaption = "تعديل سعر الصرف"
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlIdColumnEditFormSettings(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridColumnEditFormSettings)
        __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlIdColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.FieldName = "id"
        column.ReadOnly = True
        column.Visible = False
        column.VisibleIndex = 1
        __BuildControlIdColumnEditFormSettings(column.SettingsEditForm)
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlNameColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.Caption = "العملة"
        column.FieldName = "name"
        column.VisibleIndex = 2
        column.ReadOnly = True
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlPriceSpinEditProperties(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapSpinEditProperties)
        __ctrl.DisplayFormatString = "g"
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlPriceColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn()
        column.Caption = "السعر"
        column.FieldName = "price"
        column.VisibleIndex = 3
        __BuildControlPriceSpinEditProperties(column.PropertiesSpinEdit)
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlCommandColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn()
        column.ShowEditButton = True
        column.VisibleIndex = 0
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlGridColumns(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
        Dim idColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControlIdColumn()
        __ctrl.Add(idColumn)
        Dim nameColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControlNameColumn()
        __ctrl.Add(nameColumn)
        Dim priceColumn As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn = __BuildControlPriceColumn()
        __ctrl.Add(priceColumn)
        Dim commandColumn As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn = __BuildControlCommandColumn()
        __ctrl.Add(commandColumn)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlASPxGridView_curr_list() As DevExpress.Web.Bootstrap.BootstrapGridView
        Dim grid As New DevExpress.Web.Bootstrap.BootstrapGridView()
        ASPxGridView_curr_list = grid
        grid.ApplyStyleSheetSkin(Me.Page)
        grid.ApplyStyleSheetThemeInternal()
        grid.ID = "ASPxGridView_curr_list"
        grid.ClientInstanceName = "ASPxGridView_curr_list"
        grid.AutoGenerateColumns = False
        grid.SettingsBehavior.AllowSort = False
        grid.KeyFieldName = "id;price"
        grid.DataSourceID = "SqlDataSource1"
        __BuildControlGridClientSideEvents(grid.ClientSideEvents)
        __BuildControlGridEditingSettings(grid.SettingsEditing)
        __BuildControlGridBehaviorSettings(grid.SettingsBehavior)
        __BuildControlGridDataSecuritySettings(grid.SettingsDataSecurity)
        __BuildControlGridTextSettings(grid.SettingsText)
        __BuildControlGridColumns(grid.Columns)
        RemoveHandler grid.RowUpdating, AddressOf MyBase.ASPxGridView_curr_list_RowUpdating
        AddHandler grid.RowUpdating, AddressOf MyBase.ASPxGridView_curr_list_RowUpdating
        Return grid
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlBillIdParameter() As System.Web.UI.WebControls.Parameter
        Dim parameter As New System.Web.UI.WebControls.Parameter()
        parameter.DefaultValue = "-1"
        parameter.Name = "bill_id"
        parameter.Type = System.TypeCode.Int32
        Return parameter
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlUserIdParameter() As System.Web.UI.WebControls.SessionParameter
        Dim parameter As New System.Web.UI.WebControls.SessionParameter()
        parameter.DefaultValue = "-1"
        parameter.Name = "user_id"
        parameter.SessionField = "user_id"
        parameter.Type = System.TypeCode.Int32
        Return parameter
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlSessionIdParameter() As System.Web.UI.WebControls.SessionParameter
        Dim parameter As New System.Web.UI.WebControls.SessionParameter()
        parameter.DefaultValue = "-1"
        parameter.Name = "session_id"
        parameter.SessionField = "session_id"
        Return parameter
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlSelectParameters(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim billIdParameter As System.Web.UI.WebControls.Parameter = __BuildControlBillIdParameter()
        __ctrl.Add(billIdParameter)
        Dim userIdParameter As System.Web.UI.WebControls.SessionParameter = __BuildControlUserIdParameter()
        __ctrl.Add(userIdParameter)
        Dim sessionIdParameter As System.Web.UI.WebControls.SessionParameter = __BuildControlSessionIdParameter()
        __ctrl.Add(sessionIdParameter)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
        Dim dataSource As New System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource1 = dataSource
        dataSource.ID = "SqlDataSource1"
        dataSource.SelectCommand = "select  a.curr_id as id,b.name  " & vbCrLf & "          ,a.curr_price price from bills a,currency b " & vbCrLf & "                         where a.id=@bill_id and a.curr_id=b.id and a.curr_id<>0" & vbCrLf & "                    and user_id=@user_id " & vbCrLf & "                         order by 1 desc "
        __BuildControlSelectParameters(dataSource.SelectParameters)
        dataSource.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlPanelContent() As DevExpress.Web.PanelContent
        Dim content As New DevExpress.Web.PanelContent()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = content
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        Dim hiddenField As DevExpress.Web.ASPxHiddenField = __BuildControlhf_bill_id()
        parser.AddParsedSubObject(hiddenField)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(" " & vbCrLf & "                            " & vbCrLf & "                            "))
        Dim grid As DevExpress.Web.Bootstrap.BootstrapGridView = __BuildControlASPxGridView_curr_list()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                             "))
        Dim dataSource As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource1()
        parser.AddParsedSubObject(dataSource)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                             "))
        Return content
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlPanelCollection(ByVal __ctrl As DevExpress.Web.PanelCollection)
        Dim content As DevExpress.Web.PanelContent = __BuildControlPanelContent()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlASPxPanel1() As DevExpress.Web.ASPxPanel
        Dim panel As New DevExpress.Web.ASPxPanel()
        ASPxPanel1 = panel
        panel.ApplyStyleSheetSkin(Me.Page)
        panel.ApplyStyleSheetThemeInternal()
        panel.ID = "ASPxPanel1"
        panel.DefaultButton = "account_money"
        __BuildControlPanelCollection(panel.PanelCollection)
        Return panel
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlPopupContent() As DevExpress.Web.ContentControl
        Dim content As New DevExpress.Web.ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = content
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                "))
        Dim panel As DevExpress.Web.ASPxPanel = __BuildControlASPxPanel1()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                " & vbCrLf & "            "))
        Return content
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlPopupContentCollection(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = __BuildControlPopupContent()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlpcMain_curr_list() As DevExpress.Web.Bootstrap.BootstrapPopupControl
        Dim popup As New DevExpress.Web.Bootstrap.BootstrapPopupControl()
        pcMain_curr_list = popup
        popup.ApplyStyleSheetSkin(Me.Page)
        popup.ApplyStyleSheetThemeInternal()
        popup.ClientInstanceName = "pcMain_curr_list"
        popup.CssClasses.Control = "col"
        popup.HeaderText = " سعر الصرف"
        popup.AllowDragging = True
        popup.CloseAction = DevExpress.Web.CloseAction.CloseButton
        popup.PopupHorizontalAlign = DevExpress.Web.PopupHorizontalAlign.WindowCenter
        popup.PopupVerticalAlign = DevExpress.Web.PopupVerticalAlign.WindowCenter
        popup.ID = "pcMain_curr_list"
        popup.ShowFooter = False
        popup.EnableHierarchyRecreation = True
        popup.PopupAnimationType = DevExpress.Web.AnimationType.Fade
        popup.Modal = True
        __BuildControlPopupClientSideEvents(popup.ClientSideEvents)
        __BuildControlPopupContentCollection(popup.ContentCollection)
        Return popup
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlCallbackPanelContent() As DevExpress.Web.ContentControl
        Dim content As New DevExpress.Web.ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = content
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
        Dim popup As DevExpress.Web.Bootstrap.BootstrapPopupControl = __BuildControlpcMain_curr_list()
        parser.AddParsedSubObject(popup)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & " " & vbCrLf & "                " & vbCrLf & "                        "))
        Return content
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlCallbackPanelContentCollection(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = __BuildControlCallbackPanelContent()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlASPxCallbackPanel_curr_list() As DevExpress.Web.Bootstrap.BootstrapCallbackPanel
        Dim callbackPanel As New DevExpress.Web.Bootstrap.BootstrapCallbackPanel()
        ASPxCallbackPanel_curr_list = callbackPanel
        callbackPanel.ApplyStyleSheetSkin(Me.Page)
        callbackPanel.ApplyStyleSheetThemeInternal()
        callbackPanel.ID = "ASPxCallbackPanel_curr_list"
        callbackPanel.ClientInstanceName = "ASPxCallbackPanel_curr_list"
        __BuildControlCallbackPanelClientSideEvents(callbackPanel.ClientSideEvents)
        __BuildControlCallbackPanelContentCollection(callbackPanel.ContentCollection)
        RemoveHandler callbackPanel.Callback, AddressOf MyBase.ASPxCallbackPanel_add_curr_Callback
        AddHandler callbackPanel.Callback, AddressOf MyBase.ASPxCallbackPanel_add_curr_Callback
        Return callbackPanel
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_add_curr_price_bill_ascx)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(49231, 969, True))
        Dim callbackPanel As DevExpress.Web.Bootstrap.BootstrapCallbackPanel = __BuildControlASPxCallbackPanel_curr_list()
        parser.AddParsedSubObject(callbackPanel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "</div>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
