<%@ control language="VB" autoeventwireup="true" inherits="userControls_reports_others" %>
<%@ Register Assembly="DevExpress.Web.Bootstrap.v22.2" Namespace="DevExpress.Web.Bootstrap" TagPrefix="dx" %>
<%@ Register Assembly="DevExpress.Web.v22.2" Namespace="DevExpress.Web" TagPrefix="dx" %>
<dx:BootstrapAccordion ID="ASPxNavBar3_" runat="server" ClientInstanceName="ASPxNavBar3_" AllowSelectItem="True">
    <GroupHeaderTemplate>
          
    </GroupHeaderTemplate>
    <CssClasses Control="justify-content-end p-0 m-0" GroupContent="list-group list-group-flush d-flex justify-content-end p-0 m-0" GroupHeader="d-flex p-0 m-0" Item="list-group-item list-group-item-action p-0 m-0" />
    <ClientSideEvents ItemClick="function(s,e){
                                 //window.parent.ASPxLoadingPanel1.Show();
                                
                                 ContentUrlPane_.location =s.GetSelectedItem().name;
                                 }" />
    <Groups>
        <dx:BootstrapAccordionGroup Text="تقارير أخرى">
            <Items>
                <dx:BootstrapAccordionItem Name="/pages/report_other_template.aspx?id=1&name=أرباح الأصناف" Text="أرباح الأصناف" Selected="True" IconCssClass="">
                </dx:BootstrapAccordionItem>
                <dx:BootstrapAccordionItem Name="/pages/report_other_template.aspx?id=14&name=المخزون المتبقي" Text="المخزون المتبقي" IconCssClass="">
                </dx:BootstrapAccordionItem>
                <dx:BootstrapAccordionItem Name="/pages/report_other_template.aspx?id=16&name=حركة الحسابات" Text="حركة الحسابات" IconCssClass="">
                </dx:BootstrapAccordionItem>
                <dx:BootstrapAccordionItem Name="/pages/report_other_template.aspx?id=3&name=ارباح الأصناف على مستوى العميل" Text="الربح على مستوى العميل" IconCssClass="">
                </dx:BootstrapAccordionItem>
                <dx:BootstrapAccordionItem Name="/pages/report_other_template.aspx?id=4&name=رأس المال العامل" IconCssClass="" Text="رأس المال العامل">
                </dx:BootstrapAccordionItem>
                <dx:BootstrapAccordionItem Name="/pages/report_other_template.aspx?id=5&name=فوراق أسعار العملات" Text="فوارق أسعار العملات" IconCssClass="">
                </dx:BootstrapAccordionItem>
                <dx:BootstrapAccordionItem Name="/pages/report_other_template.aspx?id=6&t=2&name=المشتريات حسب الصنف" Text="المشتريات حسب الصنف" IconCssClass="">
                </dx:BootstrapAccordionItem>
                <dx:BootstrapAccordionItem Name="/pages/report_other_template.aspx?id=6&t=1&name=المبيعات حسب الصنف" Text="المبيعات حسب الصنف" IconCssClass="">
                </dx:BootstrapAccordionItem>
                <dx:BootstrapAccordionItem Name="/pages/report_other_template.aspx?id=9&t=1&name=فواتير البيع" Text="فواتير البيع" IconCssClass="">
                </dx:BootstrapAccordionItem>
                <dx:BootstrapAccordionItem Name="/pages/report_other_template.aspx?id=9&t=2&name=فواتير الشراء" Text="فواتير الشراء" IconCssClass="">
                </dx:BootstrapAccordionItem>
                <dx:BootstrapAccordionItem Name="/pages/report_other_template.aspx?id=10&t=1&name=العمليات اليومية " Text="العمليات اليومية" IconCssClass="">
                </dx:BootstrapAccordionItem>
                <dx:BootstrapAccordionItem Name="/pages/report_other_template.aspx?id=11&t=1&name=القيود اليومية " Text="القيود اليومية" IconCssClass="">
                </dx:BootstrapAccordionItem>
                 <dx:BootstrapAccordionItem Name="/pages/report_other_template.aspx?id=15&t=1&name=تفاصيل حركة الأصناف " Text="تفاصيل حركة الأصناف" IconCssClass="">
                </dx:BootstrapAccordionItem>
                <dx:BootstrapAccordionItem Name="/pages/report_other_template.aspx?id=12&t=1&name=الأصناف حسب الإنتهاء " Text="الأصناف حسب الإنتهاء" IconCssClass="">
                </dx:BootstrapAccordionItem>
                

            </Items>
        </dx:BootstrapAccordionGroup>
       
    </Groups>
</dx:BootstrapAccordion>
<asp:XmlDataSource runat="server" DataFile="~/App_Data/SideMenu.xml" ID="XmlDataSourceReports" XPath="/menu/*" />
