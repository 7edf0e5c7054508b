Imports DortenorWA.userControls
Imports System.Web.Profile
Imports System.Web.UI
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
    Public Class usercontrols_header_bill_inv_ascx
        Inherits DortenorWA.userControls.header_bill_inv

        Private Shared initialized As Boolean

        <DebuggerNonUserCode>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/userControls/header_bill_inv.ascx"
            If Not initialized Then initialized = True
        End Sub

        Protected ReadOnly Property Profile As DefaultProfile
            Get
                Return CType(Me.Context.Profile, DefaultProfile)
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance As global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, global_asax)
            End Get
        End Property

        <DebuggerNonUserCode>
        Private Sub BuildAddEvents(ByVal events As ButtonClientSideEvents)
            events.Click = " function(s, e) { " & vbCrLf &
                "//alert(ASPxGridView1.batchEditApi.HasChanges()+':'+ASPxClientEdit.ValidateGroup('entryGroup')" & vbCrLf &
                "//+':'+ASPxGridView1.GetVisibleRowsOnPage()+':'+ASPxGridView1.IsDataRow(0));" & vbCrLf &
                " " & vbCrLf &
                vbCrLf &
                "bill_save();" & vbCrLf &
                "}" & vbCrLf
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildAddButton() As BootstrapButton
            Dim button As New BootstrapButton()
            btn_add = button
            button.ApplyStyleSheetSkin(Me.Page)
            button.ApplyStyleSheetThemeInternal()
            button.ID = "btn_add"
            button.AutoPostBack = False
            button.UseSubmitBehavior = False
            button.SettingsBootstrap.RenderOption = CType(2, BootstrapRenderOption)
            button.CssClasses.Icon = "fa fa-save ps-1"
            button.CssClasses.Control = "px-1 mx-1"
            button.ClientInstanceName = "btn_add"
            button.Text = "حفظ"
            BuildAddEvents(button.ClientSideEvents)
            Return button
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildDeleteEvents(ByVal events As ButtonClientSideEvents)
            events.Click = "function(s, e) {" & vbCrLf &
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

        <DebuggerNonUserCode>
        Private Function BuildDeleteButton() As BootstrapButton
            Dim button As New BootstrapButton()
            btn_delete = button
            button.ApplyStyleSheetSkin(Me.Page)
            button.ApplyStyleSheetThemeInternal()
            button.ID = "btn_delete"
            button.AutoPostBack = False
            button.UseSubmitBehavior = False
            button.SettingsBootstrap.RenderOption = CType(7, BootstrapRenderOption)
            button.CssClasses.Icon = "fa fa-trash ps-1"
            button.CssClasses.Control = "px-1 mx-1"
            button.Text = "حذف"
            button.ClientInstanceName = "btn_delete"
            BuildDeleteEvents(button.ClientSideEvents)
            Return button
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildAddInvEvents(ByVal events As ButtonClientSideEvents)
            events.Click = " function(s, e) {" & vbCrLf &
                StrDup(13, vbTab) & "if(s.GetVisible()==true)" & vbCrLf &
                StrDup(13, vbTab) & "{" & vbCrLf &
                StrDup(13, vbTab) & "add_inv_items(true);" & vbCrLf &
                StrDup(13, vbTab) & "}" & vbCrLf &
                StrDup(13, vbTab) & "}" & vbCrLf
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildAddInvButton() As BootstrapButton
            Dim button As New BootstrapButton()
            btn_add_inv = button
            button.ApplyStyleSheetSkin(Me.Page)
            button.ApplyStyleSheetThemeInternal()
            button.ID = "btn_add_inv"
            button.AutoPostBack = False
            button.UseSubmitBehavior = False
            button.SettingsBootstrap.RenderOption = CType(5, BootstrapRenderOption)
            button.CssClasses.Icon = "fa fa-plus ps-1"
            button.CssClasses.Control = "px-1 mx-1"
            button.ClientInstanceName = "btn_add_inv"
            button.Text = "إنزال الأصناف"
            BuildAddInvEvents(button.ClientSideEvents)
            Return button
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildPrintEvents(ByVal events As ButtonClientSideEvents)
            events.Click = "function(s, e) {" & vbCrLf &
                "      //  alert('print');" & vbCrLf &
                " print_bill();" & vbCrLf &
                "}"
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildPrintButton() As BootstrapButton
            Dim button As New BootstrapButton()
            btn_print = button
            button.ApplyStyleSheetSkin(Me.Page)
            button.ApplyStyleSheetThemeInternal()
            button.ID = "btn_print"
            button.UseSubmitBehavior = False
            button.SettingsBootstrap.RenderOption = CType(10, BootstrapRenderOption)
            button.CssClasses.Icon = "fa fa-print ps-1"
            button.Text = "طباعة"
            button.CssClasses.Control = "px-1 mx-1"
            button.AutoPostBack = False
            button.ClientInstanceName = "btn_print"
            BuildPrintEvents(button.ClientSideEvents)
            Return button
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildInfoEvents(ByVal events As ButtonClientSideEvents)
            events.Click = "function(s, e) {" & vbCrLf &
                "      //  alert('print');" & vbCrLf &
                " bill_info();" & vbCrLf &
                "}"
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildInfoButton() As BootstrapButton
            Dim button As New BootstrapButton()
            btn_info = button
            button.ApplyStyleSheetSkin(Me.Page)
            button.ApplyStyleSheetThemeInternal()
            button.ID = "btn_info"
            button.UseSubmitBehavior = False
            button.SettingsBootstrap.RenderOption = CType(5, BootstrapRenderOption)
            button.CssClasses.Icon = "fa fa-book fx-1 ps-1"
            button.Text = "القيود"
            button.CssClasses.Control = "px-1 mx-1"
            button.AutoPostBack = False
            button.ClientInstanceName = "btn_info"
            BuildInfoEvents(button.ClientSideEvents)
            Return button
        End Function

        <DebuggerNonUserCode>
        Private Function BuildBillTitle() As ASPxLabel
            Dim label As New ASPxLabel()
            bill_title = label
            label.ApplyStyleSheetSkin(Me.Page)
            label.ApplyStyleSheetThemeInternal()
            label.ID = "bill_title"
            label.ClientInstanceName = "bill_title"
            label.CssClass = "display-6 fs-5 card-title align-middle p-0 m-0"
            label.Text = "فاتورة بيع"
            Return label
        End Function

        <DebuggerNonUserCode>
        Private Function BuildFooterBill() As usercontrols_footer_bill_ascx
            Dim footer As New usercontrols_footer_bill_ascx()
            footer_bill = footer
            footer.InitializeAsUserControl(Me.Page)
            footer.ID = "footer_bill"
            Return footer
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildControlTree(ByVal owner As usercontrols_header_bill_inv_ascx)
            Dim parser As IParserAccessor = owner
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                vbTab & "<div class=""row card-header p-0 m-0"">" & vbCrLf &
                StrDup(8, vbTab) & "<div class=""col-5 d-flex justify-content-start p-0 m-0""  >" & vbCrLf &
                StrDup(11, vbTab) & vbCrLf &
                StrDup(9, vbTab) & vbCrLf &
                StrDup(9, vbTab)))
            Dim addButton As BootstrapButton = BuildAddButton()
            parser.AddParsedSubObject(addButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf & StrDup(11, vbTab)))
            Dim deleteButton As BootstrapButton = BuildDeleteButton()
            parser.AddParsedSubObject(deleteButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(10, vbTab)))
            Dim addInvButton As BootstrapButton = BuildAddInvButton()
            parser.AddParsedSubObject(addInvButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(11, vbTab)))
            Dim printButton As BootstrapButton = BuildPrintButton()
            parser.AddParsedSubObject(printButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(10, vbTab)))
            Dim infoButton As BootstrapButton = BuildInfoButton()
            parser.AddParsedSubObject(infoButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf &
                StrDup(9, vbTab) & "</div>" & vbCrLf &
                StrDup(9, vbTab) & "<div class=""col-2 d-flex justify-content-center p-0 m-0""" & vbCrLf &
                StrDup(10, vbTab) & vbCrLf &
                StrDup(10, vbTab) & ">" & vbCrLf &
                StrDup(10, vbTab) & "<span class=""align-middle"">" & vbCrLf &
                StrDup(10, vbTab)))
            Dim titleLabel As ASPxLabel = BuildBillTitle()
            parser.AddParsedSubObject(titleLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                StrDup(10, vbTab) & "</span>" & vbCrLf &
                StrDup(9, vbTab) & "</div>" & vbCrLf &
                StrDup(10, vbTab) & "<div class=""col-5"">" & vbCrLf &
                vbCrLf &
                StrDup(12, vbTab)))
            Dim footer As usercontrols_footer_bill_ascx = BuildFooterBill()
            parser.AddParsedSubObject(footer)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                StrDup(10, vbTab) & "</div>" & vbCrLf &
                StrDup(9, vbTab) & "</div>" & vbCrLf &
                StrDup(7, vbTab) & vbCrLf &
                vbCrLf))
        End Sub

        <DebuggerNonUserCode>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            BuildControlTree(Me)
        End Sub
    End Class
End Namespace
