' Builds the upgrade control: three line breaks, then a callback panel whose content is a centred
' right-to-left block holding a bold blue label and an iframe, then a closing </div> literal. As
' in add_account, the constructor reads the shared string resource once. FrameworkInitialize then
' sets the resource pointer and calls __BuildControlTree. Each __Build method creates a control,
' stores it in the base-class field of the same name, and returns it to its parent. Server work
' for the panel's callbacks goes to the base-class handler ASPxCallbackPanel1_Callback.
Imports DortenorWA.userControls
Namespace Global.ASP
Public Class usercontrols_upgrade_uc_ascx
    Inherits Global.userControls_upgrade_uc

    ''' <summary>
    ''' Shared across instances, so only the first constructor reads the string resource.
    ''' </summary>
    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' The path is set before the resource read, so the base class loads this control's
        ' resource.
        MyBase.AppRelativeVirtualPath = "~/userControls/upgrade_uc.ascx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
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

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlCallbackEvents(ByVal events As DevExpress.Web.CallbackPanelClientSideEvents)
        events.EndCallback = "function(s, e) {" & vbCrLf &
            vbTab & "//alert('finish');" & vbCrLf &
            "           // alert(s.cpAmount);" & vbCrLf &
            "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxLabel_desc() As DevExpress.Web.ASPxLabel
        Dim ctrl As DevExpress.Web.ASPxLabel = New DevExpress.Web.ASPxLabel()
        Me.ASPxLabel_desc = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxLabel_desc"
        ctrl.Font.Bold = True
        ctrl.ForeColor = System.Drawing.Color.Blue
        ctrl.Text = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlurIframe() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("iframe")
        Me.urIframe = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("border", "0")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("frameborder", "0")
        ctrl.ID = "urIframe"
        ' Height is a fixed 300 while width is half of the containing block.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("height", "300")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("width", "50%")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPanelContent() As DevExpress.Web.PanelContent
        Dim content As DevExpress.Web.PanelContent = New DevExpress.Web.PanelContent()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = content
        ' Opens the centred right-to-left block that wraps the label and the iframe.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "<div align=""center"" dir=""rtl"">" & vbCrLf & vbCrLf & "    " & vbCrLf & "    "))
        Dim label As DevExpress.Web.ASPxLabel = Me.__BuildControlASPxLabel_desc()
        parser.AddParsedSubObject(label)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <br />" & vbCrLf & "            "))
        Dim frame As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlurIframe()
        parser.AddParsedSubObject(frame)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("             " & vbCrLf & "    "))
        Return content
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlPanelCollection(ByVal collection As DevExpress.Web.PanelCollection)
        Dim content As DevExpress.Web.PanelContent = Me.__BuildControlPanelContent()
        collection.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxCallbackPanel1() As DevExpress.Web.ASPxCallbackPanel
        Dim ctrl As DevExpress.Web.ASPxCallbackPanel = New DevExpress.Web.ASPxCallbackPanel()
        Me.ASPxCallbackPanel1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxCallbackPanel1"
        ctrl.ClientInstanceName = "ASPxCallbackPanel1"
        Me.__BuildControlCallbackEvents(ctrl.ClientSideEvents)
        Me.__BuildControlPanelCollection(ctrl.PanelCollection)
        ' Removing before adding keeps exactly one subscription of the base-class handler.
        RemoveHandler ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
        AddHandler ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal owner As usercontrols_upgrade_uc_ascx)
        Dim parser As System.Web.UI.IParserAccessor = owner
        ' The three line breaks give spacing above the callback panel.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<br />" & vbCrLf & "<br />" & vbCrLf & "<br />" & vbCrLf))
        Dim panel As DevExpress.Web.ASPxCallbackPanel = Me.__BuildControlASPxCallbackPanel1()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "</div>" & vbCrLf & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
