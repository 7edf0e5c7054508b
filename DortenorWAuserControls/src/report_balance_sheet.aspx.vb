' Builds the page served at ~/pages/report_balance_sheet.aspx over pages_report_balance_sheet. The
' first constructor in the application domain wraps three dependency files into a shared field.
' FrameworkInitialize builds the tree, setting Root3.master as master page, MyDefault as theme,
' and a MainContent template, then attaches the dependencies and enables request validation. The
' template emits a stylesheet link and a usercontrols_balance_sheet_ascx stored in the base field
' uc_test.
Imports DortenorWA.userControls
Namespace Global.ASP
Public Class pages_report_balance_sheet_aspx
    Inherits Global.pages_report_balance_sheet
    Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

    ''' <summary>
    ''' Shared across instances; once it is True, the constructor skips rebuilding the dependency
    ''' list.
    ''' </summary>
    Private Shared __initialized As Boolean
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode>
    Public Sub New()
        MyBase.New()
        MyBase.AppRelativeVirtualPath = "~/pages/report_balance_sheet.aspx"
        If Not __initialized Then
            ' An upper bound of 2 means three slots, indexes 0 to 2.
            Dim dependencies(2) As String
            dependencies(0) = "~/pages/report_balance_sheet.aspx"
            dependencies(1) = "~/Root3.master"
            dependencies(2) = "~/userControls/balance_sheet.ascx"
            __fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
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
    Private Function __BuildControluc_test() As usercontrols_balance_sheet_ascx
        Dim ctrl As usercontrols_balance_sheet_ascx = New usercontrols_balance_sheet_ascx()
        ' The field is assigned before initialization so base-class code sees the control as
        ' uc_test.
        uc_test = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "uc_test"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        ' The stylesheet link is written ahead of the control, so it precedes the control's markup
        ' in MainContent.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & " <link href=""DX.ashx?cssfile=~/App_Themes/MyStyle/style_gv.css"" type=""text/css"" rel=""stylesheet"" />   " & vbCrLf & "   "))
        Dim ucTest As usercontrols_balance_sheet_ascx = __BuildControluc_test()
        parser.AddParsedSubObject(ucTest)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlTree(ByVal __ctrl As pages_report_balance_sheet_aspx)
        __ctrl.Title = ""
        __ctrl.MasterPageFile = "~/Root3.master"
        ' Theme may only be set up to PreInit; this runs earlier, during FrameworkInitialize, so
        ' the MyDefault skins apply to the page's controls.
        __ctrl.Theme = "MyDefault"
        Me.InitializeCulture()
        MyBase.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlContent1)))
        Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
        MyBase.AddWrappedFileDependencies(__fileDependencies)
        ' Turns on validation of input collections when they are read; markup-like values raise
        ' HttpRequestValidationException.
        MyBase.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Public Overrides Function GetTypeHashCode() As Integer
        ' Fixed value returned to the page framework as this page type's hash code.
        Return -1844939693
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
