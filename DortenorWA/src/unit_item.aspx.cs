/*
 * Gates the unit_item page: the first load calls VerifyPermission(12) and redirects to the login
 * page when pageView is false. PreInit sets Session mobile to 1 on mobile browsers.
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
using static pages_account_details;

public partial class pages_unit_item : dortenor.PageBase
{
    protected dortenor.ControlBase uc_test;
    protected void Page_Load(object sender, EventArgs e)
    {
        // Only the first, non-postback request is checked.
        if (!IsPostBack)
        {
            VerifyPermission(12);

            if (!pageView)
            {
                // The url parameter carries this page's absolute address, URL-encoded.
                Response.Redirect("../Account/Login.aspx?url=" + Server.UrlEncode(Request.Url.AbsoluteUri));
            }
        }
        

    }

    protected void Page_PreInit(object sender, EventArgs e)
    {
        // Cleared first so only the current request's browser decides the flag.
        Session["mobile"] = null;

        if (Request.Browser.IsMobileDevice)
        {
            Session["mobile"] = "1";
        }
    }
}
