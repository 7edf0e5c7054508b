Imports DortenorWA.userControls
Imports System.Web.Profile
Imports System.Web.UI

Namespace Global.ASP
    Public Class pages_add_stock_aspx
        Inherits Global.pages_add_stock
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        Private Shared initialized As Boolean
        Private Shared fileDependencies As Object

        <DebuggerNonUserCode>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/pages/add_stock.aspx"
            If Not initialized Then
                Dim dependencies(2) As String
                dependencies(0) = "~/pages/add_stock.aspx"
                dependencies(1) = "~/Root3.master"
                dependencies(2) = "~/userControls/stock_list.ascx"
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
        Private Function BuildStockList() As usercontrols_stock_list_ascx
            Dim stockList As New usercontrols_stock_list_ascx()
            uc_test = stockList
            stockList.InitializeAsUserControl(Me.Page)
            stockList.ID = "uc_test"
            Return stockList
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildMainContent(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim stockList As usercontrols_stock_list_ascx = BuildStockList()
            parser.AddParsedSubObject(stockList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <DebuggerNonUserCode>
        Private Sub BuildControlTree(ByVal owner As pages_add_stock_aspx)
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
            Return 1387835536
        End Function

        <DebuggerNonUserCode>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
