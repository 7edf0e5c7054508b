Imports DortenorWA.userControls
Imports System.Web.Profile
Imports System.Web.UI

Namespace Global.ASP
    Public Class pages_report_manu_aspx
        Inherits Global.pages_report_manu
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        Private Shared initialized As Boolean
        Private Shared fileDependencies As Object

        <DebuggerNonUserCode>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/pages/report_manu.aspx"
            If Not initialized Then
                Dim dependencies(2) As String
                dependencies(0) = "~/pages/report_manu.aspx"
                dependencies(1) = "~/Root3.master"
                dependencies(2) = "~/userControls/manu_report.ascx"
                fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
                initialized = True
            End If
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
        Private Function BuildManuReport() As usercontrols_manu_report_ascx
            Dim manuReport As New usercontrols_manu_report_ascx()
            uc_test = manuReport
            manuReport.InitializeAsUserControl(Me.Page)
            manuReport.ID = "uc_test"
            Return manuReport
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildMainContent(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim manuReport As usercontrols_manu_report_ascx = BuildManuReport()
            parser.AddParsedSubObject(manuReport)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <DebuggerNonUserCode>
        Private Sub BuildControlTree(ByVal owner As pages_report_manu_aspx)
            owner.Title = ""
            owner.MasterPageFile = "~/Root3.master"
            Me.InitializeCulture()
            MyBase.AddContentTemplate("MainContent", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildMainContent)))
            Dim parser As IParserAccessor = owner
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        <DebuggerNonUserCode>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            BuildControlTree(Me)
            MyBase.AddWrappedFileDependencies(fileDependencies)
            MyBase.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 2020235260
        End Function

        <DebuggerNonUserCode>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
