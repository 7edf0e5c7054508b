Option Strict On
Option Explicit On


Imports DortenorWA.userControls
Namespace Global.ASP
Public Class usercontrols_header_bill_m_ascx
    Inherits Global.DortenorWA.userControls.header_bill_m

    Private Shared __initialized As Boolean

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/header_bill_m.ascx"
        If Not __initialized Then
            __initialized = True
        End If
    End Sub

    '''<summary>
    '''الخاصية Profile.
    '''</summary>
    '''<returns>كائن ملف التعريف الذي تم إنشاؤه تلقائيًا.</returns>
    '''<remarks>
    '''تم إنشاء الكائن الذي تم إنشاؤه تلقائيًا جراء نوع الملف المخزن في ملف web.config للتطبيق.
    '''</remarks>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''الخاصية ApplicationInstance.
    '''</summary>
    '''<returns>كائن التطبيق المنشأ تلقائيًا.</returns>
    '''<remarks>
    '''تم إنشاء الكائن الذي تم إنشاؤه تلقائيًا جراء تحديد "أسماء الفئات التي تم إنشاؤها تلقائيًا" في ملف web.config للتطبيق.
    '''</remarks>
    Protected ReadOnly Property ApplicationInstance() As global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As Global.DevExpress.Web.ButtonClientSideEvents)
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
        __ctrl.AutoPostBack = False
        __ctrl.UseSubmitBehavior = False
        __ctrl.SettingsBootstrap.RenderOption = Global.DevExpress.Web.Bootstrap.BootstrapRenderOption.Primary
        __ctrl.CssClasses.Icon = "fa fa-save ps-1"
        __ctrl.CssClasses.Control = "px-1 mx-1"
        __ctrl.ClientInstanceName = "btn_add"
        __ctrl.Text = "حفظ"
        Me.__BuildControl__control2(__ctrl.ClientSideEvents)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As Global.DevExpress.Web.ButtonClientSideEvents)
        __ctrl.Click = "function(s, e) {" & vbCrLf &
            vbCrLf &
            "var r = confirm('تأكيد الجذف');" & vbCrLf &
            "if(r==false) return;" & vbCrLf &
            vbCrLf &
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
        __ctrl.SettingsBootstrap.RenderOption = Global.DevExpress.Web.Bootstrap.BootstrapRenderOption.Danger
        __ctrl.CssClasses.Icon = "fa fa-trash ps-1"
        __ctrl.CssClasses.Control = "px-1 mx-1"
        __ctrl.Text = "حذف"
        __ctrl.ClientInstanceName = "btn_delete"
        Me.__BuildControl__control3(__ctrl.ClientSideEvents)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As Global.DevExpress.Web.ButtonClientSideEvents)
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
        __ctrl.UseSubmitBehavior = False
        __ctrl.SettingsBootstrap.RenderOption = Global.DevExpress.Web.Bootstrap.BootstrapRenderOption.Link
        __ctrl.CssClasses.Icon = "fa fa-print ps-1"
        __ctrl.Text = "طباعة"
        __ctrl.CssClasses.Control = "px-1 mx-1"
        __ctrl.AutoPostBack = False
        __ctrl.ClientInstanceName = "btn_print"
        Me.__BuildControl__control4(__ctrl.ClientSideEvents)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control5(ByVal __ctrl As Global.DevExpress.Web.ButtonClientSideEvents)
        __ctrl.Click = "function(s, e) {start_bill();}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtn_start() As Global.DevExpress.Web.Bootstrap.BootstrapButton
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapButton = New Global.DevExpress.Web.Bootstrap.BootstrapButton()
        Me.btn_start = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "btn_start"
        __ctrl.UseSubmitBehavior = False
        __ctrl.CssClasses.Icon = ""
        __ctrl.Text = "بدء الإنتاج"
        __ctrl.CssClasses.Control = "px-1 mx-1"
        __ctrl.AutoPostBack = False
        __ctrl.ClientInstanceName = "btn_start"
        Me.__BuildControl__control5(__ctrl.ClientSideEvents)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As Global.DevExpress.Web.ButtonClientSideEvents)
        __ctrl.Click = "function(s, e) {finish_bill();}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtn_finish() As Global.DevExpress.Web.Bootstrap.BootstrapButton
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapButton = New Global.DevExpress.Web.Bootstrap.BootstrapButton()
        Me.btn_finish = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "btn_finish"
        __ctrl.UseSubmitBehavior = False
        __ctrl.CssClasses.Icon = ""
        __ctrl.Text = "إنهاء الإنتاج"
        __ctrl.CssClasses.Control = "pe-1 ps-1"
        __ctrl.AutoPostBack = False
        __ctrl.ClientInstanceName = "btn_finish"
        Me.__BuildControl__control6(__ctrl.ClientSideEvents)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As Global.DevExpress.Web.ButtonClientSideEvents)
        __ctrl.Click = "function(s, e) {insert_bill();}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtn_insert() As Global.DevExpress.Web.Bootstrap.BootstrapButton
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapButton = New Global.DevExpress.Web.Bootstrap.BootstrapButton()
        Me.btn_insert = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "btn_insert"
        __ctrl.UseSubmitBehavior = False
        __ctrl.CssClasses.Icon = ""
        __ctrl.Text = "توريد"
        __ctrl.CssClasses.Control = "pe-1 ps-1"
        __ctrl.Badge.CssClass = "bg-info rounded-pill"
        __ctrl.AutoPostBack = False
        __ctrl.ClientInstanceName = "btn_insert"
        Me.__BuildControl__control7(__ctrl.ClientSideEvents)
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
        __ctrl.Text = "أمر إنتاج"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlfooter_bill() As usercontrols_footer_bill_ascx
        Dim __ctrl As usercontrols_footer_bill_ascx = New usercontrols_footer_bill_ascx()
        Me.footer_bill = __ctrl
        __ctrl.InitializeAsUserControl(Me.Page)
        __ctrl.ID = "footer_bill"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_header_bill_m_ascx)
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbTab & "<div class=""row card-header p-0 m-0"">" & vbCrLf &
            New String(ControlChars.Tab, 8) & "<div class=""col-5 d-flex justify-content-start p-0 m-0""  >" & vbCrLf &
            New String(ControlChars.Tab, 11) & vbCrLf &
            New String(ControlChars.Tab, 9) & vbCrLf &
            New String(ControlChars.Tab, 9)))
        Dim __ctrl1 As Global.DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControlbtn_add()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf &
            New String(ControlChars.Tab, 11)))
        Dim __ctrl2 As Global.DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControlbtn_delete()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf &
            New String(ControlChars.Tab, 9) & vbCrLf & vbCrLf &
            New String(ControlChars.Tab, 11)))
        Dim __ctrl3 As Global.DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControlbtn_print()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & New String(ControlChars.Tab, 10)))
        Dim __ctrl4 As Global.DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControlbtn_start()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbTab))
        Dim __ctrl5 As Global.DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControlbtn_finish()
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf))
        Dim __ctrl6 As Global.DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControlbtn_insert()
        __parser.AddParsedSubObject(__ctrl6)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf &
            New String(ControlChars.Tab, 9) & "</div>" & vbCrLf &
            New String(ControlChars.Tab, 9) & "<div class=""col-2 d-flex justify-content-center p-0 m-0""" & vbCrLf &
            New String(ControlChars.Tab, 10) & vbCrLf &
            New String(ControlChars.Tab, 10) & ">" & vbCrLf &
            New String(ControlChars.Tab, 10) & "<span class=""align-middle"">" & vbCrLf &
            New String(ControlChars.Tab, 10)))
        Dim __ctrl7 As Global.DevExpress.Web.ASPxLabel = Me.__BuildControlbill_title()
        __parser.AddParsedSubObject(__ctrl7)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf &
            New String(ControlChars.Tab, 10) & "</span>" & vbCrLf &
            New String(ControlChars.Tab, 9) & "</div>" & vbCrLf &
            New String(ControlChars.Tab, 10) & "<div class=""col-5"">" & vbCrLf & vbCrLf &
            New String(ControlChars.Tab, 12)))
        Dim __ctrl8 As usercontrols_footer_bill_ascx = Me.__BuildControlfooter_bill()
        __parser.AddParsedSubObject(__ctrl8)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf &
            New String(ControlChars.Tab, 10) & "</div>" & vbCrLf &
            New String(ControlChars.Tab, 9) & "</div>" & vbCrLf &
            New String(ControlChars.Tab, 7) & vbCrLf & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
