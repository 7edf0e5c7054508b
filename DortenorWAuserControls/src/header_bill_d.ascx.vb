Option Strict On
Option Explicit On


Imports DortenorWA.userControls
Namespace Global.ASP
''' <summary>
''' The bill header row is built in code. Four client-only buttons sit on the left, the title label
''' in the middle and a nested footer_bill control on the right. Each builder stores its control in
''' the matching field inherited from header_bill_d.
''' </summary>
Public Class usercontrols_header_bill_d_ascx
    Inherits Global.DortenorWA.userControls.header_bill_d

    ''' <summary>
    ''' The flag is shared across all instances in the application domain. The constructor sets it
    ''' on the first construction, and nothing else in this class reads it.
    ''' </summary>
    Private Shared __initialized As Boolean

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' The app-relative path lets relative URLs and themes resolve against the control's own
        ' folder.
        MyBase.AppRelativeVirtualPath = "~/userControls/header_bill_d.ascx"
        If Not __initialized Then
            __initialized = True
        End If
    End Sub

    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            ' This narrows Context.Profile to DefaultProfile. CType throws InvalidCastException if
            ' the profile is of another type.
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As global_asax
        Get
            ' This narrows the running application object to global_asax and throws if it is of
            ' another type.
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__btn_add_events(ByVal __ctrl As Global.DevExpress.Web.ButtonClientSideEvents)
        ' The click only calls the client function bill_save. Because the button neither posts
        ' back nor submits, nothing reaches the server unless that function sends it.
        __ctrl.Click = " function(s, e) { " & vbCrLf &
            "//alert(ASPxGridView1.batchEditApi.HasChanges()+':'+ASPxClientEdit.ValidateGroup('entryGroup'));" & vbCrLf &
            "bill_save();" & vbCrLf &
            "}" & vbCrLf
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtn_add() As Global.DevExpress.Web.Bootstrap.BootstrapButton
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapButton = New Global.DevExpress.Web.Bootstrap.BootstrapButton()
        Me.btn_add = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "btn_add"
        ' With both flags off the button never submits the form, so its click script alone decides
        ' what reaches the server.
        __ctrl.AutoPostBack = False
        __ctrl.UseSubmitBehavior = False
        __ctrl.SettingsBootstrap.RenderOption = Global.DevExpress.Web.Bootstrap.BootstrapRenderOption.Primary
        __ctrl.CssClasses.Icon = "fa fa-save ps-1"
        __ctrl.CssClasses.Control = "px-1 mx-1"
        __ctrl.ClientInstanceName = "btn_add"
        __ctrl.Text = "حفظ"
        Me.__BuildControl__btn_add_events(__ctrl.ClientSideEvents)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__btn_delete_events(ByVal __ctrl As Global.DevExpress.Web.ButtonClientSideEvents)
        ' Delete first asks for confirmation and returns if it is cancelled. It then validates the
        ' entryGroup editors and sends callback -1 to the client object ASPxCallbackPanel1 only if
        ' they pass, so a failed validation sends nothing.
        __ctrl.Click = "function(s, e) {" & vbCrLf & vbCrLf &
            "var r = confirm('تأكيد الجذف');" & vbCrLf &
            "if(r==false) return;" & vbCrLf & vbCrLf &
            "      //  alert('delete');" & vbCrLf &
            " if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
            "      //  ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
            "ASPxCallbackPanel1.PerformCallback(-1);" & vbTab & vbCrLf &
            "        }" & vbCrLf &
            "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtn_delete() As Global.DevExpress.Web.Bootstrap.BootstrapButton
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapButton = New Global.DevExpress.Web.Bootstrap.BootstrapButton()
        Me.btn_delete = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "btn_delete"
        __ctrl.AutoPostBack = False
        __ctrl.UseSubmitBehavior = False
        __ctrl.SettingsBootstrap.RenderOption = Global.DevExpress.Web.Bootstrap.BootstrapRenderOption.Link
        __ctrl.CssClasses.Icon = "fa fa-trash ps-1"
        __ctrl.CssClasses.Control = "px-1"
        __ctrl.ClientInstanceName = "btn_delete"
        __ctrl.Text = "حذف"
        Me.__BuildControl__btn_delete_events(__ctrl.ClientSideEvents)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__btn_print_events(ByVal __ctrl As Global.DevExpress.Web.ButtonClientSideEvents)
        ' Print only calls the client function print_bill, with no confirmation or validation.
        __ctrl.Click = "function(s, e) {" & vbCrLf &
            "      //  alert('print');" & vbCrLf &
            " print_bill();" & vbCrLf &
            "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtn_print() As Global.DevExpress.Web.Bootstrap.BootstrapButton
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapButton = New Global.DevExpress.Web.Bootstrap.BootstrapButton()
        Me.btn_print = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "btn_print"
        __ctrl.AutoPostBack = False
        __ctrl.UseSubmitBehavior = False
        __ctrl.SettingsBootstrap.RenderOption = Global.DevExpress.Web.Bootstrap.BootstrapRenderOption.Dark
        __ctrl.CssClasses.Icon = "fa fa-print ps-1"
        __ctrl.CssClasses.Control = "px-1 mx-1"
        __ctrl.ClientInstanceName = "btn_print"
        __ctrl.Text = "طباعة"
        Me.__BuildControl__btn_print_events(__ctrl.ClientSideEvents)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__btn_add_m_events(ByVal __ctrl As Global.DevExpress.Web.ButtonClientSideEvents)
        ' This sends callback -600 to ASPxCallbackPanel1 at once. Unlike delete, it asks for no
        ' confirmation and validates nothing.
        __ctrl.Click = "function(s, e) { ASPxCallbackPanel1.PerformCallback(-600);}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtn_add_m() As Global.DevExpress.Web.Bootstrap.BootstrapButton
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapButton = New Global.DevExpress.Web.Bootstrap.BootstrapButton()
        Me.btn_add_m = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "btn_add_m"
        __ctrl.AutoPostBack = False
        __ctrl.UseSubmitBehavior = False
        ' The badge gets pill styling, but no badge text is set in this builder.
        __ctrl.Badge.CssClass = "bg-info rounded-pill"
        __ctrl.CssClasses.Icon = ""
        __ctrl.CssClasses.Control = "px-1 mx-1"
        __ctrl.ClientInstanceName = "btn_add_m"
        __ctrl.Text = "إضافة أمر إنتاج"
        Me.__BuildControl__btn_add_m_events(__ctrl.ClientSideEvents)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbill_title() As Global.DevExpress.Web.ASPxLabel
        Dim __ctrl As Global.DevExpress.Web.ASPxLabel = New Global.DevExpress.Web.ASPxLabel()
        Me.bill_title = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "bill_title"
        __ctrl.ClientInstanceName = "bill_title"
        __ctrl.CssClass = "display-6 fs-5 card-title align-middle p-0 m-0"
        ' This default caption is shown unless it is changed through the bill_title field or the
        ' client object of the same name.
        __ctrl.Text = "فاتورة بيع"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlfooter_bill() As usercontrols_footer_bill_ascx
        Dim __ctrl As usercontrols_footer_bill_ascx = New usercontrols_footer_bill_ascx()
        Me.footer_bill = __ctrl
        ' InitializeAsUserControl attaches the footer_bill control created here to this Page, so
        ' it builds its own tree as it would if declared in markup.
        __ctrl.InitializeAsUserControl(Me.Page)
        __ctrl.ID = "footer_bill"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_header_bill_d_ascx)
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        ' The left col-5, middle col-2 and right col-5 add up to Bootstrap's 12 grid columns. The
        ' literals open and close these divs around the controls, so they must stay balanced.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbTab & "<div class=""row card-header p-0 m-0"">" & vbCrLf &
            New String(ControlChars.Tab, 8) & "<div class=""col-5 d-flex justify-content-start p-0 m-0""  >" & vbCrLf))
        __parser.AddParsedSubObject(Me.__BuildControlbtn_add())
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf))
        __parser.AddParsedSubObject(Me.__BuildControlbtn_delete())
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf))
        __parser.AddParsedSubObject(Me.__BuildControlbtn_print())
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf))
        __parser.AddParsedSubObject(Me.__BuildControlbtn_add_m())
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf))
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(New String(ControlChars.Tab, 9) & "</div>" & vbCrLf &
            New String(ControlChars.Tab, 9) & "<div class=""col-2 d-flex justify-content-center p-0 m-0"">" & vbCrLf &
            New String(ControlChars.Tab, 10) & "<span class=""align-middle"">" & vbCrLf))
        __parser.AddParsedSubObject(Me.__BuildControlbill_title())
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf &
            New String(ControlChars.Tab, 10) & "</span>" & vbCrLf &
            New String(ControlChars.Tab, 9) & "</div>" & vbCrLf &
            New String(ControlChars.Tab, 10) & "<div class=""col-5"">" & vbCrLf))
        __parser.AddParsedSubObject(Me.__BuildControlfooter_bill())
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf &
            New String(ControlChars.Tab, 10) & "</div>" & vbCrLf &
            New String(ControlChars.Tab, 9) & "</div>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' Base initialization runs first and the tree is built after it, so the buttons, label and
        ' footer exist before their Init.
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
