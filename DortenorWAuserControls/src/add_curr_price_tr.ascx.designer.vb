Imports DortenorWA.userControls
Imports System.Web.UI
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
Public Class usercontrols_add_curr_price_tr_ascx
    Inherits Global.userControls_add_curr_price_tr

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object

    <DebuggerNonUserCode>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/add_curr_price_tr.ascx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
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
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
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
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    <DebuggerNonUserCode>
    Private Sub __BuildControlCallbackPanelClientSideEvents(__ctrl As BootstrapCallbackPanelClientSideEvents)
        __ctrl.EndCallback = "function(s, e) {" & vbCrLf &
            vbTab & "//alert(index);" & vbCrLf &
            "            " & vbCrLf &
            "        //ASPxGridView1.UpdateEdit(); //duplicate issue" & vbCrLf &
            "           // remarks.SetText(acc_name_add.GetValue());" & vbCrLf &
            "}"
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlPopupClientSideEvents(__ctrl As PopupControlClientSideEvents)
        __ctrl.Shown = "function(s, e) {" & vbCrLf & "}"
        __ctrl.PopUp = "function(s, e) {" & vbTab & vbCrLf & "}"
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlhf_bill_id() As ASPxHiddenField
        Dim hiddenField As New ASPxHiddenField()
        hf_bill_id = hiddenField
        hiddenField.ApplyStyleSheetSkin(Me.Page)
        hiddenField.ApplyStyleSheetThemeInternal()
        hiddenField.ID = "hf_bill_id"
        hiddenField.ClientInstanceName = "hf_bill_id"
        Return hiddenField
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlGridClientSideEvents(__ctrl As BootstrapGridViewClientSideEvents)
        __ctrl.EndCallback = "function(s, e) {" & vbCrLf &
            vbTab & "if(s.cpCurrencyUpdated)" & vbCrLf &
            "            {" & vbCrLf &
            "          //  alert(s.cpCurrencyUpdated);" & vbCrLf &
            "            delete s.cpCurrencyUpdated;" & vbCrLf &
            "            ASPxGridView1.Refresh();" & vbCrLf &
            "            }" & vbCrLf &
            "//focus price" & vbCrLf &
            "if (s.IsEditing()) {" & vbCrLf &
            "                var form = s.GetPopupEditForm();" & vbCrLf &
            "                form.PopUp.AddHandler(function (sender, eventArgs) {" & vbCrLf &
            "                    var editor = ASPxGridView_curr_list.GetEditor('price');" & vbCrLf &
            "                   // editor.Focus();" & vbCrLf &
            "                });" & vbCrLf &
            "            }" & vbCrLf &
            vbCrLf &
            "}"
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlGridSettingsEditing(__ctrl As BootstrapGridViewEditingSettings)
        __ctrl.Mode = GridViewEditingMode.PopupEditForm
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlGridSettingsBehavior(__ctrl As BootstrapGridViewBehaviorSettings)
        __ctrl.AllowFocusedRow = True
        __ctrl.EnableRowHotTrack = True
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlGridSettingsDataSecurity(__ctrl As BootstrapGridViewDataSecuritySettings)
        __ctrl.AllowDelete = False
        __ctrl.AllowInsert = False
        __ctrl.AllowEdit = True
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlGridSettingsText(__ctrl As BootstrapGridViewTextSettings)
        __ctrl.CommandCancel = "إلغاء"
        __ctrl.CommandUpdate = "حفظ"
        __ctrl.PopupEditFormCaption = "تعديل سعر الصرف"
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlIdColumnEditForm(__ctrl As BootstrapGridColumnEditFormSettings)
        __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlIdColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.FieldName = "id"
        column.ReadOnly = True
        column.Visible = False
        column.VisibleIndex = 1
        __BuildControlIdColumnEditForm(column.SettingsEditForm)
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlNameColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "العملة"
        column.FieldName = "name"
        column.VisibleIndex = 2
        column.ReadOnly = True
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlPriceSpinEdit(__ctrl As BootstrapSpinEditProperties)
        __ctrl.DisplayFormatString = "g"
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlPriceColumn() As BootstrapGridViewSpinEditColumn
        Dim column As New BootstrapGridViewSpinEditColumn()
        column.Caption = "السعر"
        column.FieldName = "price"
        column.VisibleIndex = 3
        __BuildControlPriceSpinEdit(column.PropertiesSpinEdit)
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlCommandColumn() As BootstrapGridViewCommandColumn
        Dim column As New BootstrapGridViewCommandColumn()
        column.ShowEditButton = True
        column.VisibleIndex = 0
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlGridColumns(__ctrl As BootstrapGridViewColumnCollection)
        Dim idColumn As BootstrapGridViewTextColumn = __BuildControlIdColumn()
        __ctrl.Add(idColumn)
        Dim nameColumn As BootstrapGridViewTextColumn = __BuildControlNameColumn()
        __ctrl.Add(nameColumn)
        Dim priceColumn As BootstrapGridViewSpinEditColumn = __BuildControlPriceColumn()
        __ctrl.Add(priceColumn)
        Dim commandColumn As BootstrapGridViewCommandColumn = __BuildControlCommandColumn()
        __ctrl.Add(commandColumn)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlASPxGridView_curr_list() As BootstrapGridView
        Dim grid As New BootstrapGridView()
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
        __BuildControlGridSettingsEditing(grid.SettingsEditing)
        __BuildControlGridSettingsBehavior(grid.SettingsBehavior)
        __BuildControlGridSettingsDataSecurity(grid.SettingsDataSecurity)
        __BuildControlGridSettingsText(grid.SettingsText)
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
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlUserIdParameter() As System.Web.UI.WebControls.SessionParameter
        Dim parameter As New System.Web.UI.WebControls.SessionParameter()
        parameter.DefaultValue = "-1"
        parameter.Name = "user_id"
        parameter.SessionField = "user_id"
        parameter.Type = TypeCode.Int32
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
    Private Sub __BuildControlSelectParameters(__ctrl As System.Web.UI.WebControls.ParameterCollection)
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
        dataSource.SelectCommand = "select  a.curr_id as id,b.name  " & vbCrLf &
            "          ,a.curr_price price from tr_p_temps a,currency b " & vbCrLf &
            "                         where a.bill_id=@bill_id and a.curr_id=b.id and a.curr_id<>0" & vbCrLf &
            "                    and user_id=@user_id and session_id=@session_id" & vbCrLf &
            "                         union" & vbCrLf &
            "                         select  a.p_curr_id as id,b.name  ,a.p_curr_price price " & vbCrLf &
            "                         from tr_p_temps a,currency b " & vbCrLf &
            "                         where a.bill_id=@bill_id and a.p_curr_id=b.id and a.p_curr_id<>0 " & vbCrLf &
            "            and user_id=@user_id and session_id=@session_id" & vbCrLf &
            "                         order by 1 desc "
        __BuildControlSelectParameters(dataSource.SelectParameters)
        dataSource.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlPanelContent() As PanelContent
        Dim content As New PanelContent()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = content
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim hiddenField As ASPxHiddenField = __BuildControlhf_bill_id()
        parser.AddParsedSubObject(hiddenField)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                            " & vbCrLf & "                            "))
        Dim grid As BootstrapGridView = __BuildControlASPxGridView_curr_list()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                             "))
        Dim dataSource As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource1()
        parser.AddParsedSubObject(dataSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                             "))
        Return content
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlPanelCollection(__ctrl As PanelCollection)
        Dim content As PanelContent = __BuildControlPanelContent()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlASPxPanel1() As ASPxPanel
        Dim panel As New ASPxPanel()
        ASPxPanel1 = panel
        panel.ApplyStyleSheetSkin(Me.Page)
        panel.ApplyStyleSheetThemeInternal()
        panel.ID = "ASPxPanel1"
        panel.DefaultButton = "account_money"
        __BuildControlPanelCollection(panel.PanelCollection)
        Return panel
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlPopupContent() As ContentControl
        Dim content As New ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = content
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim panel As ASPxPanel = __BuildControlASPxPanel1()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf & "            "))
        Return content
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlPopupContentCollection(__ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControlPopupContent()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlpcMain_curr_list() As BootstrapPopupControl
        Dim popup As New BootstrapPopupControl()
        pcMain_curr_list = popup
        popup.ApplyStyleSheetSkin(Me.Page)
        popup.ApplyStyleSheetThemeInternal()
        popup.ClientInstanceName = "pcMain_curr_list"
        popup.CssClasses.Control = "col"
        popup.HeaderText = " سعر الصرف"
        popup.AllowDragging = True
        popup.CloseAction = CloseAction.CloseButton
        popup.PopupHorizontalAlign = PopupHorizontalAlign.WindowCenter
        popup.PopupVerticalAlign = PopupVerticalAlign.WindowCenter
        popup.ID = "pcMain_curr_list"
        popup.ShowFooter = False
        popup.EnableHierarchyRecreation = True
        popup.PopupAnimationType = AnimationType.Fade
        popup.Modal = True
        __BuildControlPopupClientSideEvents(popup.ClientSideEvents)
        __BuildControlPopupContentCollection(popup.ContentCollection)
        Return popup
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlCallbackPanelContent() As ContentControl
        Dim content As New ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = content
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        Dim popup As BootstrapPopupControl = __BuildControlpcMain_curr_list()
        parser.AddParsedSubObject(popup)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & " " & vbCrLf & "                " & vbCrLf & "                        "))
        Return content
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlCallbackPanelContentCollection(__ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControlCallbackPanelContent()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlASPxCallbackPanel_curr_list() As BootstrapCallbackPanel
        Dim panel As New BootstrapCallbackPanel()
        ASPxCallbackPanel_curr_list = panel
        panel.ApplyStyleSheetSkin(Me.Page)
        panel.ApplyStyleSheetThemeInternal()
        panel.ID = "ASPxCallbackPanel_curr_list"
        panel.ClientInstanceName = "ASPxCallbackPanel_curr_list"
        __BuildControlCallbackPanelClientSideEvents(panel.ClientSideEvents)
        __BuildControlCallbackPanelContentCollection(panel.ContentCollection)
        RemoveHandler panel.Callback, AddressOf MyBase.ASPxCallbackPanel_add_curr_Callback
        AddHandler panel.Callback, AddressOf MyBase.ASPxCallbackPanel_add_curr_Callback
        Return panel
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlTree(__ctrl As usercontrols_add_curr_price_tr_ascx)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(69685, 969, True))
        Dim callbackPanel As BootstrapCallbackPanel = __BuildControlASPxCallbackPanel_curr_list()
        parser.AddParsedSubObject(callbackPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "</div>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
