Option Strict On
Option Explicit On


Imports DortenorWA.userControls
Namespace Global.ASP
Public Class account_addphonenumber_aspx
    Inherits Global.AddPhoneNumber
    Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

    Private Shared __initialized As Boolean

    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/Account/AddPhoneNumber.aspx"
        If Not __initialized Then
            Dim dependencies(2) As String
            dependencies(0) = "~/Account/AddPhoneNumber.aspx"
            dependencies(1) = "~/Light.master"
            dependencies(2) = "~/Root.master"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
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

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlErrorMessage() As System.Web.UI.WebControls.Literal
        Dim ctrl As New System.Web.UI.WebControls.Literal()
        Me.ErrorMessage = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "ErrorMessage"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As DevExpress.Web.EditorCaptionSettings)
        __ctrl.Position = DevExpress.Web.EditorCaptionPosition.Left
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
        __ctrl.ErrorText = "The PhoneNumber field is required."
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As DevExpress.Web.ValidationSettings)
        Me.__BuildControl__control4(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPhoneNumber() As DevExpress.Web.ASPxTextBox
        Dim ctrl As New DevExpress.Web.ASPxTextBox()
        Me.PhoneNumber = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "PhoneNumber"
        DirectCast(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("TextMode", "Phone")
        ctrl.Caption = "Phone Number"
        Me.__BuildControl__control2(ctrl.CaptionSettings)
        Me.__BuildControl__control3(ctrl.ValidationSettings)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnSubmit() As DevExpress.Web.ASPxButton
        Dim ctrl As New DevExpress.Web.ASPxButton()
        Me.btnSubmit = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "btnSubmit"
        ctrl.Text = "Submit"
        RemoveHandler ctrl.Click, AddressOf MyBase.PhoneNumber_Click
        AddHandler ctrl.Click, AddressOf MyBase.PhoneNumber_Click
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlClientArea(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "     " & vbCrLf & "<div class=""accountHeader"">" & vbCrLf & "    <h2>Add a phone number</h2>" & vbCrLf & "</div>" & vbCrLf & "<p>"))
        Dim errorMessageControl As System.Web.UI.WebControls.Literal = Me.__BuildControlErrorMessage()
        parser.AddParsedSubObject(errorMessageControl)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</p>" & vbCrLf))
        Dim phoneNumberControl As DevExpress.Web.ASPxTextBox = Me.__BuildControlPhoneNumber()
        parser.AddParsedSubObject(phoneNumberControl)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("<br />" & vbCrLf))
        Dim submitButton As DevExpress.Web.ASPxButton = Me.__BuildControlbtnSubmit()
        parser.AddParsedSubObject(submitButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & " " & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As account_addphonenumber_aspx)
        __ctrl.MasterPageFile = "~/Light.master"
        Me.InitializeCulture()
        Me.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlClientArea)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -1131558311
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
