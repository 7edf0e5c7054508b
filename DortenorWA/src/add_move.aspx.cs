/*
 * Checks permission 6 on the first GET, requiring add rights when an id is given and view rights
 * otherwise. Page methods forward quantity, item id, unit, end date and new-item requests to
 * DataProvider or DB.fun.
 */
using System;
using System.Collections.Generic;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web;
using System.Web.Security;
using System.Collections;
using System.Web.Services;
using dortenor;


public partial class pages_add_move : PageBase
{
    protected userControls_move_edit uc_test;
    protected void Page_Load(object sender, EventArgs e)
    {
        if (!IsPostBack)
        {
            VerifyPermission(6);
            if (Request.QueryString["id"] != null)
            {
                // Empties move_tr_id whenever an id is in the query string, even if re_login
                // follows.
                Session["move_tr_id"] = "";
                if (!pageAdd)
                {
                    re_login();
                    return;
                }
            }
            else if (!pageView)
                Response.Redirect("../Account/Login.aspx?url=" + Server.UrlEncode(Request.Url.AbsoluteUri));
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
    [WebMethod]
    public static string[] ProcessRequest_qty(string item_id_, string unit_name_, string curr_name_, string tr_type_, bool is_back_, string branch_id_, string b_tr_id, string item_date_, bool end_date_flag, string tr_id_)
    {
        // All ten arguments are forwarded unchanged, including tr_type_ and tr_id_.
        return DataProvider.get_qty(item_id_, unit_name_, curr_name_, tr_type_, is_back_, branch_id_, b_tr_id, item_date_, end_date_flag, tr_id_);
    }
    [WebMethod]
    public static string[] ProcessRequest_item_id(string item_name_)
    {
        // A null or empty name returns null before Session["comp_id"] is read.
        if (item_name_ == null || item_name_.Length == 0)
            return null;

        DB.fun dbo2 = ControlBase.define_db2();

        string[] a = dbo2.get_item_id(item_name_, HttpContext.Current.Session["comp_id"].ToString());
        if (a == null)
            return null;


        return a;
    }
    [WebMethod]
    public static System.Collections.IEnumerable ProcessRequest_units(int item_id_)
    {
        return DataProvider.GetCities(item_id_);
    }
    [WebMethod]
    public static System.Collections.IEnumerable ProcessRequest_end_date(int br_id_, int item_id_)
    {
        // Branch and item ids pass straight to DataProvider.GetEnd_date.
        return DataProvider.GetEnd_date(br_id_, item_id_);
    }
    [WebMethod]
    public static string[] ProcessRequest_add_item(string item_name_, string item_type_)
    {
        // A new DB.fun is created per call and handed to DataProvider.add_item.
        DB.fun dbo2 = ControlBase.define_db2();

        return DataProvider.add_item(item_name_, item_type_, dbo2);

    }
}
