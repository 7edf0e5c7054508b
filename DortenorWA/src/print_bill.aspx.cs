/*
 * Picks the permission number to verify from Session tr_type, then requires pageView on the first
 * load and redirects to the login page otherwise.
 */
using System;
using System.Web.UI;

using System.Security.Cryptography;
using System.Web;

using System.Web.Security;

using Microsoft.AspNet.Identity;
using Microsoft.AspNet.Identity.Owin;
using Microsoft.Owin.Security;
using DevExpress.XtraReports.UI;
using System.Security.Policy;
using System.Web.Services;


using System.Text.Json;

using System.Net.Http;
using System.Net.Http.Headers;
using System.Runtime.Remoting.Contexts;

using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;


using static dortenor.reports.report_mangers;

using DevExpress.XtraReports.UI;


using System.Data.OleDb;

using DevExpress.XtraReports.Web.WebDocumentViewer;
using DevExpress.XtraReports.Web.ReportDesigner;
using DevExpress.XtraReports.UI;
using static System.Net.Mime.MediaTypeNames;

public partial class pages_print_bill : dortenor.PageBase
{
    /// <summary>
    /// Typed as userControls_bill_print; this class does not read it.
    /// </summary>
    protected userControls_bill_print uc_test;
    protected void Page_Load(object sender, EventArgs e)
    {
        if (!IsPostBack)
        {


            // When tr_type is absent, no VerifyPermission call runs before pageView is read below.
            if (Session["tr_type"] != null)
            {
                // Values map 1 to 15, 2 to 16 and 21 to 28, and any other value, such as 3, falls
                // to 29. The first two match report_bills, and 21 matches report_adj2.
                if (Session["tr_type"].ToString() == "1")
                {
                    VerifyPermission(15);
                }
                else if (Session["tr_type"].ToString() == "2")
                {
                    VerifyPermission(16);
                }
                else if (Session["tr_type"].ToString() == "21")
                {
                    VerifyPermission(28);
                }
                else
                {
                    VerifyPermission(29);
                }

            }

           

            if (!pageView)
            {
                // The url parameter holds this page's absolute address, URL-encoded.
                Response.Redirect("../Account/Login.aspx?url=" + Server.UrlEncode(Request.Url.AbsoluteUri));
            }
        }

     

    }
}
