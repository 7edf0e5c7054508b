/*
 * Code-behind for the add_offer page. The first load checks permission 13, then requires the add
 * flag when the query string has an id and the view flag when it does not, calling re_login if the
 * flag is false. Static page methods let client script look up quantities, item ids, units and end
 * dates, and add items, accounts or currency prices. They do this by forwarding to DataProvider,
 * or to a DB.fun from dortenor.ControlBase.define_db2, and return the results unchanged. The
 * item-id lookup is the only method that reads session state, the company id in comp_id.
 */
using System;
using System.Web.UI;

using System.Collections;
using System.Collections.Generic;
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


using System.Collections.Generic;
using static dortenor.reports.report_mangers;

using DevExpress.XtraReports.UI;


using System.Data.OleDb;

using DevExpress.XtraReports.Web.WebDocumentViewer;
using DevExpress.XtraReports.Web.ReportDesigner;
using DevExpress.XtraReports.UI;
using static System.Net.Mime.MediaTypeNames;
using DevExpress.Richedit.Export.Doc;

public partial class pages_add_offer : dortenor.PageBase
{
    protected dortenor.ControlBase uc_test;
    protected void Page_Load(object sender, EventArgs e)
    {

        if (!IsPostBack)
        {
            VerifyPermission(13);

            if (Request.QueryString["id"] != null)
            {
                // An id in the query string selects the add-flag check, and Session offer_tr_id is
                // reset to an empty string on that first load.
                Session["offer_tr_id"] = "";
                if (!pageAdd)
                {
                    re_login();
                }
            }
            else
            {
                // Without an id the page needs only the view flag.
                if (!pageView)
                {
                    re_login();
                }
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

    /// <summary>
    /// A static page method for client script; every argument is passed on to DataProvider.get_qty
    /// in the same order.
    /// </summary>
    [WebMethod]
    public static string[] ProcessRequest_qty(string item_id_, string unit_name_, string curr_name_, string tr_type_, bool is_back_, string branch_id_, string b_tr_id, string item_date_, bool end_date_flag,string tr_id_)

    {
        return DataProvider.get_qty(item_id_, unit_name_, curr_name_, tr_type_, is_back_, branch_id_, b_tr_id, item_date_, end_date_flag, tr_id_);
    }



    [WebMethod]
    public static string[] ProcessRequest_item_id(string item_name_)
    {
        // A null or empty name returns null at once, before define_db2 is called.
        if (item_name_ == null || item_name_.Length == 0)
           
        {
            return null;
        }

        DB.fun db2 = dortenor.ControlBase.define_db2();
        // Static methods have no page Session property, so the company id is read through
        // HttpContext.Current. If comp_id is missing from the session, ToString throws a
        // NullReferenceException.
        string[] l_items = db2.get_item_id(item_name_, HttpContext.Current.Session["comp_id"].ToString());

        // A null result from get_item_id reaches the caller as null.
        if (l_items == null)
            return null;

        return l_items;
    }


    [WebMethod]
    public static IEnumerable ProcessRequest_units(int item_id_)
    {
        // Hands the item id to DataProvider.GetCities and returns its sequence as is.
        return DataProvider.GetCities(item_id_);
    }

    [WebMethod]
    public static IEnumerable ProcessRequest_end_date(int br_id_,int item_id_)
    {
        return DataProvider.GetEnd_date(br_id_, item_id_);
    }

    [System.Web.Services.WebMethod]
    public static string[] ProcessRequest_add_item(string item_name_, string item_type_)
    {

        // Each call builds its own DB.fun and passes it to DataProvider together with the two
        // arguments.
        DB.fun db = dortenor.ControlBase.define_db2();
        return DataProvider.add_item(item_name_, item_type_, db);
    }


    [System.Web.Services.WebMethod]
    public static string[] ProcessRequest_add_account(string item_name_, string item_type_)
    {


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
