Option Strict On
Option Explicit On


Imports DortenorWA.userControls
Namespace Global.ASP
Public Class usercontrols_contacts_ascx
    Inherits Global.userControls_contacts

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/contacts.ascx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            __initialized = True
        End If
    End Sub

    '''<summary>
    '''Profile property.
    '''</summary>
    Protected ReadOnly Property Profile As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    Protected ReadOnly Property ApplicationInstance As global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As Global.DevExpress.Web.CallbackPanelClientSideEvents)
        __ctrl.EndCallback = "function(s, e) {" & vbCrLf & vbTab & "//alert('finish');" & vbCrLf & "           // alert(s.cpAmount);" & vbCrLf & "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxLabel_error() As Global.DevExpress.Web.ASPxLabel
        Dim ctrl As New Global.DevExpress.Web.ASPxLabel()
        ASPxLabel_error = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxLabel_error"
        ctrl.Font.Bold = True
        ctrl.ForeColor = Global.System.Drawing.Color.Red
        ctrl.Text = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxLabel1() As Global.DevExpress.Web.ASPxLabel
        Dim ctrl As New Global.DevExpress.Web.ASPxLabel()
        ASPxLabel1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxLabel1"
        ctrl.Font.Bold = True
        ctrl.Text = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxLabel2() As Global.DevExpress.Web.ASPxLabel
        Dim ctrl As New Global.DevExpress.Web.ASPxLabel()
        ASPxLabel2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxLabel2"
        ctrl.Font.Bold = True
        ctrl.Font.Size = Global.System.Web.UI.WebControls.FontUnit.Medium
        ctrl.ForeColor = Global.System.Drawing.SystemColors.Highlight
        ctrl.Text = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control5(ByVal __ctrl As Global.DevExpress.Web.ButtonClientSideEvents)
        __ctrl.Click = "function(s, e) {" & vbCrLf & "pcLogin.Show();" & vbTab & vbCrLf & "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxButton1() As Global.DevExpress.Web.Bootstrap.BootstrapButton
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapButton()
        ASPxButton1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxButton1"
        ctrl.ClientVisible = False
        ctrl.Text = "طلب الإشتراك"
        ctrl.UseSubmitBehavior = False
        ctrl.SettingsBootstrap.RenderOption = Global.DevExpress.Web.Bootstrap.BootstrapRenderOption.Warning
        ctrl.CssClasses.Icon = "fa fa-thumbs-o-up px-1"
        ctrl.AutoPostBack = False
        __BuildControl__control5(ctrl.ClientSideEvents)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As Global.DevExpress.Web.ButtonClientSideEvents)
        __ctrl.Click = "function(s, e) {" & vbCrLf & "ASPxCallbackPanel1.PerformCallback('2');//Activation" & vbCrLf & "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxButton2() As Global.DevExpress.Web.Bootstrap.BootstrapButton
        Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapButton()
        ASPxButton2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxButton2"
        ctrl.ClientVisible = False
        ctrl.Text = "تجديد الإشتراك"
        ctrl.UseSubmitBehavior = False
        ctrl.SettingsBootstrap.RenderOption = Global.DevExpress.Web.Bootstrap.BootstrapRenderOption.Info
        ctrl.CssClasses.Icon = "fa fa-check px-1"
        ctrl.AutoPostBack = False
        __BuildControl__control6(ctrl.ClientSideEvents)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As Global.DevExpress.Web.PopupControlClientSideEvents)
        __ctrl.PopUp = "function(s, e) { ASPxClientEdit.ClearGroup('entryGroup'); cus_name_add.Focus(); }"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control13(ByVal __ctrl As Global.DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(ByVal __ctrl As Global.DevExpress.Web.ValidationSettings)
        __ctrl.SetFocusOnError = True
        __ctrl.ValidationGroup = "entryGroup"
        __BuildControl__control13(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcus_name_add() As Global.DevExpress.Web.ASPxTextBox
        Dim ctrl As New Global.DevExpress.Web.ASPxTextBox()
        cus_name_add = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "cus_name_add"
        ctrl.ClientInstanceName = "cus_name_add"
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(200.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.NullText = "الإسم"
        ctrl.HelpText = "الإسم"
        ctrl.RightToLeft = Global.DevExpress.Utils.DefaultBoolean.True
        __BuildControl__control12(ctrl.ValidationSettings)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control15(ByVal __ctrl As Global.DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As Global.DevExpress.Web.ValidationSettings)
        __ctrl.SetFocusOnError = True
        __ctrl.ValidationGroup = "entryGroup"
        __BuildControl__control15(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcus_gsm_add() As Global.DevExpress.Web.ASPxTextBox
        Dim ctrl As New Global.DevExpress.Web.ASPxTextBox()
        cus_gsm_add = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "cus_gsm_add"
        ctrl.ClientInstanceName = "cus_gsm_add"
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(200.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.NullText = "رقم التلفون"
        ctrl.HelpText = "رقم التلفون"
        ctrl.RightToLeft = Global.DevExpress.Utils.DefaultBoolean.True
        __BuildControl__control14(ctrl.ValidationSettings)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control16(ByVal __ctrl As Global.DevExpress.Web.ButtonClientSideEvents)
        __ctrl.Click = "function(s, e) {" & vbCrLf &
            "                                                   if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
            "                                                   pcLogin.Hide(); " & vbCrLf &
            "                                                   ASPxCallbackPanel1.PerformCallback('1');//send request" & vbCrLf &
            "                                                   " & vbCrLf &
            "                                                   }" & vbCrLf &
            "                                                   }"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtOK() As Global.DevExpress.Web.ASPxButton
        Dim ctrl As New Global.DevExpress.Web.ASPxButton()
        btOK = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "btOK"
        ctrl.Text = "إرسال"
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(80.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.ClientInstanceName = "btn_request_add"
        ctrl.AutoPostBack = False
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "float: left; margin-right: 8px")
        ctrl.UseSubmitBehavior = False
        __BuildControl__control16(ctrl.ClientSideEvents)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control17(ByVal __ctrl As Global.DevExpress.Web.ButtonClientSideEvents)
        __ctrl.Click = "function(s, e) { pcLogin.Hide(); }"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtCancel() As Global.DevExpress.Web.ASPxButton
        Dim ctrl As New Global.DevExpress.Web.ASPxButton()
        btCancel = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "btCancel"
        ctrl.Text = "إلغاء"
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(80.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.AutoPostBack = False
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "float: left; margin-right: 8px")
        ctrl.UseSubmitBehavior = False
        __BuildControl__control17(ctrl.ClientSideEvents)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As Global.DevExpress.Web.PanelContent
        Dim ctrl As New Global.DevExpress.Web.PanelContent()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(74316, 280, True))
        Dim nameBox As Global.DevExpress.Web.ASPxTextBox = __BuildControlcus_name_add()
        parser.AddParsedSubObject(nameBox)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                        <br />" & vbCrLf & "                                        <br />" & vbCrLf & "                                        "))
        Dim phoneBox As Global.DevExpress.Web.ASPxTextBox = __BuildControlcus_gsm_add()
        parser.AddParsedSubObject(phoneBox)
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(74596, 425, True))
        Dim okButton As Global.DevExpress.Web.ASPxButton = __BuildControlbtOK()
        parser.AddParsedSubObject(okButton)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            </div>" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        <div class=""pcmButton"">" & vbCrLf & "                                            "))
        Dim cancelButton As Global.DevExpress.Web.ASPxButton = __BuildControlbtCancel()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(75021, 413, True))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As Global.DevExpress.Web.PanelCollection)
        Dim content As Global.DevExpress.Web.PanelContent = __BuildControl__control11()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPanel1() As Global.DevExpress.Web.ASPxPanel
        Dim ctrl As New Global.DevExpress.Web.ASPxPanel()
        Panel1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "Panel1"
        ctrl.DefaultButton = "btOK"
        __BuildControl__control10(ctrl.PanelCollection)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As Global.DevExpress.Web.PopupControlContentControl
        Dim ctrl As New Global.DevExpress.Web.PopupControlContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                "))
        Dim panel As Global.DevExpress.Web.ASPxPanel = __BuildControlPanel1()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                " & vbCrLf & "            "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control8(ByVal __ctrl As Global.DevExpress.Web.ContentControlCollection)
        Dim content As Global.DevExpress.Web.PopupControlContentControl = __BuildControl__control9()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control19(ByVal __ctrl As Global.DevExpress.Web.Paddings)
        __ctrl.PaddingBottom = New Global.System.Web.UI.WebControls.Unit(5.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(ByVal __ctrl As Global.DevExpress.Web.PopupWindowContentStyle)
        __BuildControl__control19(__ctrl.Paddings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpopup_add() As Global.DevExpress.Web.ASPxPopupControl
        Dim ctrl As New Global.DevExpress.Web.ASPxPopupControl()
        popup_add = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "popup_add"
        ctrl.CloseAction = Global.DevExpress.Web.CloseAction.CloseButton
        ctrl.CloseOnEscape = True
        ctrl.Modal = True
        ctrl.PopupHorizontalAlign = Global.DevExpress.Web.PopupHorizontalAlign.WindowCenter
        ctrl.PopupVerticalAlign = Global.DevExpress.Web.PopupVerticalAlign.WindowCenter
        ctrl.ClientInstanceName = "pcLogin"
        ctrl.HeaderText = " طلب الإشتراك "
        ctrl.AllowDragging = True
        ctrl.PopupAnimationType = Global.DevExpress.Web.AnimationType.None
        ctrl.EnableViewState = False
        ctrl.RightToLeft = Global.DevExpress.Utils.DefaultBoolean.True
        __BuildControl__control7(ctrl.ClientSideEvents)
        __BuildControl__control8(ctrl.ContentCollection)
        __BuildControl__control18(ctrl.ContentStyle)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As Global.DevExpress.Web.PanelContent
        Dim ctrl As New Global.DevExpress.Web.PanelContent()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "<div align=""center"" dir=""rtl"">" & vbCrLf & "    <br />" & vbCrLf & "    "))
        Dim errorLabel As Global.DevExpress.Web.ASPxLabel = __BuildControlASPxLabel_error()
        parser.AddParsedSubObject(errorLabel)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    <br /><br />" & vbCrLf & "    "))
        Dim label1 As Global.DevExpress.Web.ASPxLabel = __BuildControlASPxLabel1()
        parser.AddParsedSubObject(label1)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    <br />" & vbCrLf & "    "))
        Dim label2 As Global.DevExpress.Web.ASPxLabel = __BuildControlASPxLabel2()
        parser.AddParsedSubObject(label2)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    <br />" & vbCrLf & "    <br />" & vbCrLf & "    "))
        Dim button1 As Global.DevExpress.Web.Bootstrap.BootstrapButton = __BuildControlASPxButton1()
        parser.AddParsedSubObject(button1)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    <br />" & vbCrLf & "    <br />" & vbCrLf & "    "))
        Dim button2 As Global.DevExpress.Web.Bootstrap.BootstrapButton = __BuildControlASPxButton2()
        parser.AddParsedSubObject(button2)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    <br />" & vbCrLf & "    "))
        Dim popup As Global.DevExpress.Web.ASPxPopupControl = __BuildControlpopup_add()
        parser.AddParsedSubObject(popup)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                        "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As Global.DevExpress.Web.PanelCollection)
        Dim content As Global.DevExpress.Web.PanelContent = __BuildControl__control4()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxCallbackPanel1() As Global.DevExpress.Web.ASPxCallbackPanel
        Dim ctrl As New Global.DevExpress.Web.ASPxCallbackPanel()
        ASPxCallbackPanel1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxCallbackPanel1"
        ctrl.ClientInstanceName = "ASPxCallbackPanel1"
        __BuildControl__control2(ctrl.ClientSideEvents)
        __BuildControl__control3(ctrl.PanelCollection)
        RemoveHandler ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
        AddHandler ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_contacts_ascx)
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "<br />" & vbCrLf & "<br />" & vbCrLf & "<br />" & vbCrLf))
        Dim callbackPanel As Global.DevExpress.Web.ASPxCallbackPanel = __BuildControlASPxCallbackPanel1()
        parser.AddParsedSubObject(callbackPanel)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "</div>" & vbCrLf & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
