/*
 * Holds server references to a Bootstrap accordion and its XML data source for a reports panel;
 * the load and item-click handlers have empty bodies.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

using DevExpress.Web.Bootstrap;

public class userControls_reports_others : System.Web.UI.UserControl
{
    protected BootstrapAccordion ASPxNavBar3_;
    protected XmlDataSource XmlDataSourceReports;

    protected void Page_Load(object sender, EventArgs e)
    {
    }
    protected void ASPxNavBar3__ItemClick(object source, BootstrapAccordionItemEventArgs e)
    {
    }
}
