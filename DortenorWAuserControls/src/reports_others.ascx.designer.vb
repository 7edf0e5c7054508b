Imports DortenorWA.userControls
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
Public Class usercontrols_reports_others_ascx
    Inherits Global.userControls_reports_others

    Private Shared initialized As Boolean
    Private Shared stringResource As Object

    <DebuggerNonUserCode>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/reports_others.ascx"
        If Not initialized Then
            stringResource = MyBase.ReadStringResource()
            initialized = True
        End If
    End Sub

    Protected ReadOnly Property Profile As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    <DebuggerNonUserCode>
    Private Sub BuildGroupHeaderTemplate(ctrl As Control)
    End Sub

    <DebuggerNonUserCode>
    Private Sub BuildCssClasses(ctrl As BootstrapAccordionCssClasses)
        ctrl.Control = "justify-content-end p-0 m-0"
        ctrl.GroupContent = "list-group list-group-flush d-flex justify-content-end p-0 m-0"
        ctrl.GroupHeader = "d-flex p-0 m-0"
        ctrl.Item = "list-group-item list-group-item-action p-0 m-0"
    End Sub

    <DebuggerNonUserCode>
    Private Sub BuildClientSideEvents(ctrl As NavBarClientSideEvents)
        ctrl.ItemClick = "function(s,e){" & vbCrLf &
            "                                 //window.parent.ASPxLoadingPanel1.Show();" & vbCrLf &
            "                                " & vbCrLf &
            "                                 ContentUrlPane_.location =s.GetSelectedItem().name;" & vbCrLf &
            "                                 }"
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildItemProfits() As BootstrapAccordionItem
        Dim item As New BootstrapAccordionItem()
        item.Name = "/pages/report_other_template.aspx?id=1&name=أرباح الأصناف"
        item.Text = "أرباح الأصناف"
        item.Selected = True
        item.IconCssClass = ""
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function BuildRemainingStock() As BootstrapAccordionItem
        Dim item As New BootstrapAccordionItem()
        item.Name = "/pages/report_other_template.aspx?id=14&name=المخزون المتبقي"
        item.Text = "المخزون المتبقي"
        item.IconCssClass = ""
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function BuildAccountMovements() As BootstrapAccordionItem
        Dim item As New BootstrapAccordionItem()
        item.Name = "/pages/report_other_template.aspx?id=16&name=حركة الحسابات"
        item.Text = "حركة الحسابات"
        item.IconCssClass = ""
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function BuildCustomerProfit() As BootstrapAccordionItem
        Dim item As New BootstrapAccordionItem()
        item.Name = "/pages/report_other_template.aspx?id=3&name=ارباح الأصناف على مستوى العميل"
        item.Text = "الربح على مستوى العميل"
        item.IconCssClass = ""
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function BuildWorkingCapital() As BootstrapAccordionItem
        Dim item As New BootstrapAccordionItem()
        item.Name = "/pages/report_other_template.aspx?id=4&name=رأس المال العامل"
        item.IconCssClass = ""
        item.Text = "رأس المال العامل"
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function BuildCurrencyDifferences() As BootstrapAccordionItem
        Dim item As New BootstrapAccordionItem()
        item.Name = "/pages/report_other_template.aspx?id=5&name=فوراق أسعار العملات"
        item.Text = "فوارق أسعار العملات"
        item.IconCssClass = ""
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function BuildPurchasesByItem() As BootstrapAccordionItem
        Dim item As New BootstrapAccordionItem()
        item.Name = "/pages/report_other_template.aspx?id=6&t=2&name=المشتريات حسب الصنف"
        item.Text = "المشتريات حسب الصنف"
        item.IconCssClass = ""
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function BuildSalesByItem() As BootstrapAccordionItem
        Dim item As New BootstrapAccordionItem()
        item.Name = "/pages/report_other_template.aspx?id=6&t=1&name=المبيعات حسب الصنف"
        item.Text = "المبيعات حسب الصنف"
        item.IconCssClass = ""
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function BuildSalesInvoices() As BootstrapAccordionItem
        Dim item As New BootstrapAccordionItem()
        item.Name = "/pages/report_other_template.aspx?id=9&t=1&name=فواتير البيع"
        item.Text = "فواتير البيع"
        item.IconCssClass = ""
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function BuildPurchaseInvoices() As BootstrapAccordionItem
        Dim item As New BootstrapAccordionItem()
        item.Name = "/pages/report_other_template.aspx?id=9&t=2&name=فواتير الشراء"
        item.Text = "فواتير الشراء"
        item.IconCssClass = ""
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function BuildDailyOperations() As BootstrapAccordionItem
        Dim item As New BootstrapAccordionItem()
        item.Name = "/pages/report_other_template.aspx?id=10&t=1&name=العمليات اليومية "
        item.Text = "العمليات اليومية"
        item.IconCssClass = ""
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function BuildDailyEntries() As BootstrapAccordionItem
        Dim item As New BootstrapAccordionItem()
        item.Name = "/pages/report_other_template.aspx?id=11&t=1&name=القيود اليومية "
        item.Text = "القيود اليومية"
        item.IconCssClass = ""
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function BuildItemMovementDetails() As BootstrapAccordionItem
        Dim item As New BootstrapAccordionItem()
        item.Name = "/pages/report_other_template.aspx?id=15&t=1&name=تفاصيل حركة الأصناف "
        item.Text = "تفاصيل حركة الأصناف"
        item.IconCssClass = ""
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function BuildItemsByExpiry() As BootstrapAccordionItem
        Dim item As New BootstrapAccordionItem()
        item.Name = "/pages/report_other_template.aspx?id=12&t=1&name=الأصناف حسب الإنتهاء "
        item.Text = "الأصناف حسب الإنتهاء"
        item.IconCssClass = ""
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildItems(ctrl As BootstrapAccordionItemCollection)
        Dim itemProfits As BootstrapAccordionItem = BuildItemProfits()
        ctrl.Add(itemProfits)
        Dim remainingStock As BootstrapAccordionItem = BuildRemainingStock()
        ctrl.Add(remainingStock)
        Dim accountMovements As BootstrapAccordionItem = BuildAccountMovements()
        ctrl.Add(accountMovements)
        Dim customerProfit As BootstrapAccordionItem = BuildCustomerProfit()
        ctrl.Add(customerProfit)
        Dim workingCapital As BootstrapAccordionItem = BuildWorkingCapital()
        ctrl.Add(workingCapital)
        Dim currencyDifferences As BootstrapAccordionItem = BuildCurrencyDifferences()
        ctrl.Add(currencyDifferences)
        Dim purchasesByItem As BootstrapAccordionItem = BuildPurchasesByItem()
        ctrl.Add(purchasesByItem)
        Dim salesByItem As BootstrapAccordionItem = BuildSalesByItem()
        ctrl.Add(salesByItem)
        Dim salesInvoices As BootstrapAccordionItem = BuildSalesInvoices()
        ctrl.Add(salesInvoices)
        Dim purchaseInvoices As BootstrapAccordionItem = BuildPurchaseInvoices()
        ctrl.Add(purchaseInvoices)
        Dim dailyOperations As BootstrapAccordionItem = BuildDailyOperations()
        ctrl.Add(dailyOperations)
        Dim dailyEntries As BootstrapAccordionItem = BuildDailyEntries()
        ctrl.Add(dailyEntries)
        Dim itemMovementDetails As BootstrapAccordionItem = BuildItemMovementDetails()
        ctrl.Add(itemMovementDetails)
        Dim itemsByExpiry As BootstrapAccordionItem = BuildItemsByExpiry()
        ctrl.Add(itemsByExpiry)
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildReportsGroup() As BootstrapAccordionGroup
        Dim group As New BootstrapAccordionGroup()
        group.Text = "تقارير أخرى"
        BuildItems(group.Items)
        Return group
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildGroups(ctrl As BootstrapAccordionGroupCollection)
        Dim group As BootstrapAccordionGroup = BuildReportsGroup()
        ctrl.Add(group)
    End Sub

    <DebuggerNonUserCode>
    Private Function BuildNavBar() As BootstrapAccordion
        Dim accordion As New BootstrapAccordion()
        ASPxNavBar3_ = accordion
        accordion.ApplyStyleSheetSkin(Me.Page)
        accordion.ApplyStyleSheetThemeInternal()
        accordion.GroupHeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildGroupHeaderTemplate))
        accordion.ID = "ASPxNavBar3_"
        accordion.ClientInstanceName = "ASPxNavBar3_"
        accordion.AllowSelectItem = True
        BuildCssClasses(accordion.CssClasses)
        BuildClientSideEvents(accordion.ClientSideEvents)
        BuildGroups(accordion.Groups)
        Return accordion
    End Function

    <DebuggerNonUserCode>
    Private Function BuildXmlDataSourceReports() As XmlDataSource
        Dim dataSource As New XmlDataSource()
        XmlDataSourceReports = dataSource
        dataSource.ID = "XmlDataSourceReports"
        dataSource.DataFile = "~/App_Data/SideMenu.xml"
        dataSource.XPath = "/menu/*"
        Return dataSource
    End Function

    <DebuggerNonUserCode>
    Private Sub BuildControlTree(ctrl As usercontrols_reports_others_ascx)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(33464, 629, True))
        Dim navBar As BootstrapAccordion = BuildNavBar()
        parser.AddParsedSubObject(navBar)
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(34093, 690, False))
        Dim dataSource As XmlDataSource = BuildXmlDataSourceReports()
        parser.AddParsedSubObject(dataSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(stringResource, 0)
        BuildControlTree(Me)
    End Sub
End Class
End Namespace
