/*
 * Code-behind for the add_open_tr page. The first load checks pageView after VerifyPermission(4)
 * and sends users without it to the login page. Two static page methods let client script add an
 * account or a currency price by handing a DB.fun from define_db2 to DataProvider.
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



using System.Data.OleDb;

using DevExpress.XtraReports.Web.WebDocumentViewer;
using DevExpress.XtraReports.Web.ReportDesigner;


using static System.Net.Mime.MediaTypeNames;

public partial class pages_add_open_tr : dortenor.PageBase
{
    protected global::System.Web.UI.ScriptManager ScriptManager1;
    protected dortenor.ControlBase uc_test;
    protected void Page_Load(object sender, EventArgs e)
    {
        
        // Postbacks skip the check, so only the first request of the page is tested.
        if (!IsPostBack)
        {
            VerifyPermission(4);

            if(!pageView)
            {
                // The current absolute address is URL-encoded so its own query string stays inside
                // the one url parameter.
                Response.Redirect("../Account/Login.aspx?url=" + Server.UrlEncode(Request.Url.AbsoluteUri));
            }
        }
    

    }

    protected void Page_PreInit(object sender, EventArgs e)
    {
        Session["mobile"] = null;

        if (Request.Browser.IsMobileDevice)
        {
            Session["mobile"] = "1";
        }
    }

   
    [System.Web.Services.WebMethod]
    public static string[] ProcessRequest_add_account(string item_name_, string item_type_)
    {


        // A new DB.fun is made on every call and passed to DataProvider with the two arguments.
        DB.fun db = dortenor.ControlBase.define_db2();
        return DataProvider.add_account(item_name_, item_type_, db);
    }


    [System.Web.Services.WebMethod]
    public static string[] ProcessRequest_add_curr_price(string curr_name_, string curr_price_date_, string curr_price_value)
    {

        DB.fun db = dortenor.ControlBase.define_db2();
        return DataProvider.add_curr_price(curr_name_, curr_price_date_, curr_price_value, db);
    }


}
