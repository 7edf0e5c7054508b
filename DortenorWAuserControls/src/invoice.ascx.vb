' Builds the control tree for the invoice user control: a literal read from the shared string
' resource, then an ASPxFormLayout with ID ASPxFormLayout1, then a whitespace literal. The first
' constructor loads the string resource once, and FrameworkInitialize attaches it before building
' the tree, because the first literal is read from it.
Imports DortenorWA.userControls
Namespace Global.ASP
    Public Class usercontrols_invoice_ascx
        Inherits Global.userControls_invoice

        ''' <summary>
        ''' Shared by all instances; it ensures only the first constructor reads the string
        ''' resource.
        ''' </summary>
        Private Shared __initialized As Boolean

        Private Shared __stringResource As Object

        <System.Diagnostics.DebuggerNonUserCode>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/userControls/invoice.ascx"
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

        Protected ReadOnly Property ApplicationInstance() As global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, global_asax)
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlASPxFormLayout1() As DevExpress.Web.ASPxFormLayout
            Dim layout As DevExpress.Web.ASPxFormLayout = New DevExpress.Web.ASPxFormLayout()
            ' Stores the layout in the ASPxFormLayout1 field of the base class before configuring
            ' it, so base-class code works on this same instance.
            Me.ASPxFormLayout1 = layout
            layout.ApplyStyleSheetSkin(Me.Page)
            layout.ApplyStyleSheetThemeInternal()
            layout.ID = "ASPxFormLayout1"
            Return layout
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControlTree(ByVal owner As usercontrols_invoice_ascx)
            Dim parser As System.Web.UI.IParserAccessor = CType(owner, System.Web.UI.IParserAccessor)
            parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(62965, 2307, True))
            Dim layout As DevExpress.Web.ASPxFormLayout = Me.__BuildControlASPxFormLayout1()
            parser.AddParsedSubObject(layout)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "  "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Protected Overrides Sub FrameworkInitialize()
            ' The resource pointer must be set after base initialization and before
            ' __BuildControlTree, which reads its first literal from it.
            MyBase.FrameworkInitialize()
            MyBase.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
        End Sub
    End Class
End Namespace
