' Stands in for the generated class of ~/userControls/header_bill_global.ascx (the title row of the
' currency, users, settings and backup screens), which is not in the first commit: written in the
' form of its generated sibling header_bill.ascx.vb, with the fields of its code-behind
' (DortenorWA.userControls.header_bill_global: bill_title, footer_bill).
Namespace Global.ASP
''' <summary>
''' This variant of the bill header has no buttons. The left column is empty, the bill_title label
''' sits in the centre and the nested footer_bill sits on the right.
''' </summary>
Public Class usercontrols_header_bill_global_ascx
    Inherits Global.DortenorWA.userControls.header_bill_global

    ''' <summary>
    ''' The flag is shared per application domain and set on the first construction. Nothing else in
    ''' this class reads it.
    ''' </summary>
    Private Shared __initialized As Boolean

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/header_bill_global.ascx"
        If Not __initialized Then
            __initialized = True
        End If
    End Sub

    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbill_title() As Global.DevExpress.Web.ASPxLabel
        Dim __ctrl As Global.DevExpress.Web.ASPxLabel = New Global.DevExpress.Web.ASPxLabel()
        Me.bill_title = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "bill_title"
        __ctrl.ClientInstanceName = "bill_title"
        ' No Text is set here, so the label shows only what is later assigned through bill_title.
        __ctrl.CssClass = "display-6 fs-5 card-title align-middle p-0 m-0"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlfooter_bill() As usercontrols_footer_bill_ascx
        Dim __ctrl As usercontrols_footer_bill_ascx = New usercontrols_footer_bill_ascx()
        Me.footer_bill = __ctrl
        ' InitializeAsUserControl attaches the footer_bill control created in code to this Page so
        ' it builds its own tree.
        __ctrl.InitializeAsUserControl(Me.Page)
        __ctrl.ID = "footer_bill"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_header_bill_global_ascx)
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        ' The empty col-5 keeps the 5+2+5 split of Bootstrap's 12 columns, which keeps the title
        ' centred even though there are no buttons.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbTab & "<div class=""row card-header p-0 m-0"">" & vbCrLf &
            vbTab & vbTab & "<div class=""col-5 d-flex justify-content-start p-0 m-0""></div>" & vbCrLf &
            vbTab & vbTab & "<div class=""col-2 d-flex justify-content-center p-0 m-0"">" & vbCrLf &
            vbTab & vbTab & vbTab & "<span class=""align-middle"">"))
        Dim __ctrl1 As Global.DevExpress.Web.ASPxLabel = Me.__BuildControlbill_title()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</span>" & vbCrLf &
            vbTab & vbTab & "</div>" & vbCrLf &
            vbTab & vbTab & "<div class=""col-5"">" & vbCrLf))
        Dim __ctrl2 As usercontrols_footer_bill_ascx = Me.__BuildControlfooter_bill()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbTab & vbTab & "</div>" & vbCrLf &
            vbTab & "</div>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' The tree is built after base initialization, so bill_title and footer_bill exist before
        ' their Init.
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
