' Builds the header strip of a bill user control: a Bootstrap row split into a left column of five
' client-side action buttons, a centred title label and a right column holding a nested
' footer_bill user control. FrameworkInitialize calls __BuildControlTree, which interleaves
' literal HTML with controls returned by one builder function per control, so the order of
' AddParsedSubObject calls is the order of the rendered markup. Each button builder stores its
' control in the matching inherited field, sets it to stay on the client, and has a companion
' routine attach a JavaScript click handler. No button posts back; every action runs in client
' script or through a callback panel.
Option Strict On
Option Explicit On


Imports DortenorWA.userControls
Namespace Global.ASP
''' <summary>
''' Page class for ~/userControls/header_bill.ascx; it adds only the control tree and typed
''' accessors to the inherited header_bill, whose fields (btn_add, btn_delete and the others) are
''' filled in here.
''' </summary>
Public Class usercontrols_header_bill_ascx
    Inherits Global.DortenorWA.userControls.header_bill

    ''' <summary>
    ''' Shared across all instances, so it is set once per application domain by the first
    ''' constructor call.
    ''' </summary>
    Private Shared __initialized As Boolean

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' The relative path lets the control resolve skins and relative URLs as if loaded from
        ' that file.
        MyBase.AppRelativeVirtualPath = "~/userControls/header_bill.ascx"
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
            ' CType throws InvalidCastException if the current context's profile is not a
            ' DefaultProfile.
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
            ' Throws InvalidCastException when the running application object is not of type
            ' global_asax.
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As Global.DevExpress.Web.ButtonClientSideEvents)
        ' Save handler: the lines prefixed with // are JavaScript comments inside the string, so
        ' clicking only calls bill_save() on the client.
        __ctrl.Click = " function(s, e) { " & vbCrLf &
            "//alert(ASPxGridView1.batchEditApi.HasChanges()+':'+ASPxClientEdit.ValidateGroup('entryGroup')" & vbCrLf &
            "//+':'+ASPxGridView1.GetVisibleRowsOnPage()+':'+ASPxGridView1.IsDataRow(0));" & vbCrLf &
            " " & vbCrLf &
            vbCrLf &
            "bill_save();" & vbCrLf &
            "}" & vbCrLf
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtn_add() As Global.DevExpress.Web.Bootstrap.BootstrapButton
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapButton = New Global.DevExpress.Web.Bootstrap.BootstrapButton()
        ' The field is assigned before configuration so that code-behind sees the same instance
        ' that is later added to the control tree.
        Me.btn_add = __ctrl
        ' The page skin is applied first, so the explicit property values below override anything
        ' the skin sets.
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "btn_add"
        __ctrl.AutoPostBack = False
        ' With AutoPostBack and UseSubmitBehavior both off, clicking never submits the form and
        ' only the client handler runs.
        __ctrl.UseSubmitBehavior = False
        __ctrl.SettingsBootstrap.RenderOption = Global.DevExpress.Web.Bootstrap.BootstrapRenderOption.Primary
        __ctrl.CssClasses.Icon = "fa fa-save ps-1"
        __ctrl.CssClasses.Control = "px-1 mx-1"
        ' ClientInstanceName makes the button reachable from page script as the global JavaScript
        ' variable btn_add.
        __ctrl.ClientInstanceName = "btn_add"
        __ctrl.Text = "حفظ"
        ' Passing ClientSideEvents lets the companion routine fill in the Click handler on this
        ' button.
        Me.__BuildControl__control2(__ctrl.ClientSideEvents)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As Global.DevExpress.Web.ButtonClientSideEvents)
        ' Delete handler: if the user cancels the confirm dialog it returns at once; otherwise it
        ' runs PerformCallback(-1) on ASPxCallbackPanel1 only when every editor in the validation
        ' group entryGroup passes, so -1 reaches the server as the callback argument.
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
        ' Danger gives the delete button the Bootstrap red styling, unlike Primary for save and
        ' Warning for return.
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
        ' The handler calls return_bill2() only while the button reports itself visible through
        ' s.GetVisible().
        __ctrl.Click = " function(s, e) {" & vbCrLf &
            New String(ControlChars.Tab, 13) & "if(s.GetVisible()==true)" & vbCrLf &
            New String(ControlChars.Tab, 13) & "{" & vbCrLf &
            New String(ControlChars.Tab, 13) & "return_bill2();" & vbCrLf &
            New String(ControlChars.Tab, 13) & "}" & vbCrLf &
            New String(ControlChars.Tab, 13) & "}" & vbCrLf
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtn_return() As Global.DevExpress.Web.Bootstrap.BootstrapButton
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapButton = New Global.DevExpress.Web.Bootstrap.BootstrapButton()
        Me.btn_return = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "btn_return"
        __ctrl.AutoPostBack = False
        ' ClientVisible False renders the button hidden in the browser; it still exists on the
        ' client and can be shown by script, and the GetVisible check in its handler ties the
        ' action to that state.
        __ctrl.ClientVisible = False
        __ctrl.UseSubmitBehavior = False
        __ctrl.SettingsBootstrap.RenderOption = Global.DevExpress.Web.Bootstrap.BootstrapRenderOption.Warning
        __ctrl.CssClasses.Icon = "fa fa-plus ps-1"
        __ctrl.CssClasses.Control = "px-1 mx-1"
        __ctrl.ClientInstanceName = "btn_return"
        __ctrl.Text = "مرتجع من الفاتورة"
        Me.__BuildControl__control4(__ctrl.ClientSideEvents)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control5(ByVal __ctrl As Global.DevExpress.Web.ButtonClientSideEvents)
        ' Print handler: the alert line is commented out inside the script, so a click just calls
        ' print_bill().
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
        ' Link render option draws the print button as a plain link-styled button rather than a
        ' filled one.
        __ctrl.SettingsBootstrap.RenderOption = Global.DevExpress.Web.Bootstrap.BootstrapRenderOption.Link
        __ctrl.CssClasses.Icon = "fa fa-print ps-1"
        __ctrl.Text = "طباعة"
        __ctrl.CssClasses.Control = "px-1 mx-1"
        __ctrl.AutoPostBack = False
        __ctrl.ClientInstanceName = "btn_print"
        Me.__BuildControl__control5(__ctrl.ClientSideEvents)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As Global.DevExpress.Web.ButtonClientSideEvents)
        ' Despite the copied alert('print') comment, this handler calls bill_info().
        __ctrl.Click = "function(s, e) {" & vbCrLf &
            "      //  alert('print');" & vbCrLf &
            " bill_info();" & vbCrLf &
            "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtn_info() As Global.DevExpress.Web.Bootstrap.BootstrapButton
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapButton = New Global.DevExpress.Web.Bootstrap.BootstrapButton()
        Me.btn_info = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "btn_info"
        __ctrl.UseSubmitBehavior = False
        __ctrl.SettingsBootstrap.RenderOption = Global.DevExpress.Web.Bootstrap.BootstrapRenderOption.Info
        __ctrl.CssClasses.Icon = "fa fa-book fx-1 ps-1"
        __ctrl.Text = "القيود"
        __ctrl.CssClasses.Control = "px-1 mx-1"
        __ctrl.AutoPostBack = False
        __ctrl.ClientInstanceName = "btn_info"
        Me.__BuildControl__control6(__ctrl.ClientSideEvents)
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
        ' The Bootstrap classes remove padding and margin so the title sits vertically centred in
        ' the header row.
        __ctrl.CssClass = "display-6 fs-5 card-title align-middle p-0 m-0"
        __ctrl.Text = "فاتورة بيع"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlfooter_bill() As usercontrols_footer_bill_ascx
        ' The nested user control is created directly, so InitializeAsUserControl(Me.Page) must
        ' run before use to attach it to the page and run its own initialization.
        Dim __ctrl As usercontrols_footer_bill_ascx = New usercontrols_footer_bill_ascx()
        Me.footer_bill = __ctrl
        __ctrl.InitializeAsUserControl(Me.Page)
        __ctrl.ID = "footer_bill"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_header_bill_ascx)
        ' IParserAccessor.AddParsedSubObject appends each child to the Controls collection in call
        ' order, which fixes the render sequence.
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        ' Opens the card-header row and the left col-5 column that holds the action buttons,
        ' aligned to the row's start.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbTab & "<div class=""row card-header p-0 m-0"">" & vbCrLf &
            New String(ControlChars.Tab, 8) & "<div class=""col-5 d-flex justify-content-start p-0 m-0""  >" & vbCrLf &
            New String(ControlChars.Tab, 11) & vbCrLf &
            New String(ControlChars.Tab, 9) & vbCrLf &
            New String(ControlChars.Tab, 9)))
        ' Buttons are added in the order save, delete, return, print, info; reordering these calls
        ' reorders them on screen.
        Dim __ctrl1 As Global.DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControlbtn_add()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf &
            New String(ControlChars.Tab, 11)))
        Dim __ctrl2 As Global.DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControlbtn_delete()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf &
            New String(ControlChars.Tab, 10)))
        Dim __ctrl3 As Global.DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControlbtn_return()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf &
            New String(ControlChars.Tab, 11)))
        Dim __ctrl4 As Global.DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControlbtn_print()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & New String(ControlChars.Tab, 10)))
        Dim __ctrl5 As Global.DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControlbtn_info()
        __parser.AddParsedSubObject(__ctrl5)
        ' Closes the button column and opens the centred col-2 column; its span wraps the title
        ' label.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf &
            New String(ControlChars.Tab, 9) & "</div>" & vbCrLf &
            New String(ControlChars.Tab, 9) & "<div class=""col-2 d-flex justify-content-center p-0 m-0""" & vbCrLf &
            New String(ControlChars.Tab, 10) & vbCrLf &
            New String(ControlChars.Tab, 10) & ">" & vbCrLf &
            New String(ControlChars.Tab, 10) & "<span class=""align-middle"">" & vbCrLf &
            New String(ControlChars.Tab, 10)))
        Dim __ctrl6 As Global.DevExpress.Web.ASPxLabel = Me.__BuildControlbill_title()
        __parser.AddParsedSubObject(__ctrl6)
        ' Closes the title column and opens the right col-5 column that hosts the footer_bill
        ' control.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf &
            New String(ControlChars.Tab, 10) & "</span>" & vbCrLf &
            New String(ControlChars.Tab, 9) & "</div>" & vbCrLf &
            New String(ControlChars.Tab, 10) & "<div class=""col-5"">" & vbCrLf & vbCrLf &
            New String(ControlChars.Tab, 12)))
        Dim __ctrl7 As usercontrols_footer_bill_ascx = Me.__BuildControlfooter_bill()
        __parser.AddParsedSubObject(__ctrl7)
        ' Closes the right column and then the header row, balancing the two div levels opened in
        ' the first literal.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf &
            New String(ControlChars.Tab, 10) & "</div>" & vbCrLf &
            New String(ControlChars.Tab, 9) & "</div>" & vbCrLf &
            New String(ControlChars.Tab, 7) & vbCrLf & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' The base initialization runs first so the control is ready before any children are
        ' added.
        MyBase.FrameworkInitialize()
        ' Building the tree here, during framework initialization, gives the children their place
        ' before the Init event and view state loading.
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
