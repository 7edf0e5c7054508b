/*
 * Checks permission from the t query value: 34 for "42", 33 for any other t, and 15 when t is
 * missing. Mobile browsers are switched to the Main2 master page. Its own quantity method combines
 * two price lookups from DB.fun with a stock figure read from a session DataTable, divided into
 * the chosen unit.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web;
using System.Web.Security;
using System.Data;
using System.Collections;
using System.Web.Services;
using dortenor;
using DevExpress.Web;
using DevExpress.Xpo;

public partial class pages_add_manu : PageBase
{
    protected userControls_manu_edit uc_test;
    protected void Page_Load(object sender, EventArgs e)
    {
        if (!IsPostBack && !IsCallback)
        {
            if (Request.QueryString["t"] != null)
            {
                if (Request.QueryString["t"].ToString() == "42")
                {
                    VerifyPermission(34);
                }
                else
                {
                    VerifyPermission(33);
                }
            }
            else
            {
                VerifyPermission(15);
            }
            if (!pageView)
                Response.Redirect("../Account/Login.aspx?url=" + Server.UrlEncode(Request.Url.AbsoluteUri));
        }
    }

    protected void Page_PreInit(object sender, EventArgs e)
    {
        Session["mobile"] = null;
        if (Request.Browser.IsMobileDevice)
        {
            MasterPageFile = "~/Main2.Master";
            Session["mobile"] = "1";
        }
    }

    [WebMethod]
    public static string[] ProcessRequest_qty(string item_id_, string unit_name_, string curr_name_, string tr_type_, bool is_back_, string branch_id_, string b_tr_id)
    {
        DB.fun dbo2 = ControlBase.define_db2();
       
        // Both type arguments take the parsed tr_type_, and b_tr_id is passed only when is_back_
        // is true, "0" otherwise. A non-numeric tr_type_ makes int.Parse throw.
        double p = dbo2.get_item_price(item_id_, curr_name_, int.Parse(tr_type_), is_back_, is_back_ ? b_tr_id : "0", int.Parse(tr_type_), unit_name_);
        double qty=0;
        long itemIdNumber;
        // A non-numeric item id becomes "0", and quotes in the unit name are doubled before both
        // are placed into the SQL text.
        string safeItemId = long.TryParse(item_id_, out itemIdNumber) ? itemIdNumber.ToString() : "0";
        // divid is the u_val of the named unit for this item, used below as the divisor for
        // item_qty.
        double divid = double.Parse(dbo2.excute_query("select a.u_val from unit_item a,units b where a.unit_id=b.id  and a.item_id=" + safeItemId + " and b.name='" + (unit_name_ ?? "").Replace("'", "''") + "' "));
        // Without an item_balance table in session, qty stays 0.
        System.Data.DataTable dt = System.Web.HttpContext.Current.Session["item_balance"] as System.Data.DataTable;
        if (dt != null)
        {
            long branchIdNumber;
            string branchIdText = long.TryParse(branch_id_, out branchIdNumber) ? branchIdNumber.ToString() : "0";
            // The filter matches the item_name column against the numeric item id and br_id
            // against the branch, and only the first match is used. For example, item_qty 24 with
            // u_val 12 gives a qty of 2.
            System.Data.DataRow[] dr=  dt.Select(string.Format("item_name={0} and br_id={1}", safeItemId, branchIdText));
            if (dr.Length>0)
            {
                qty = double.Parse(dr[0]["item_qty"].ToString()) / divid ;
            }
        }

        double price2 = 0;
        // The second price always uses type 2 for both type arguments, whatever tr_type_ is.
        price2=dbo2.get_item_price(item_id_, curr_name_, int.Parse("2"), is_back_, is_back_ ? b_tr_id : "0", int.Parse("2"), unit_name_); 

        // Returns the tr_type_ price, the unit quantity and the type-2 price as strings, in that
        // order.
        return new string[] { p.ToString(),qty.ToString(), price2.ToString() };      
       
    }
    [WebMethod]
    public static string[] ProcessRequest_item_id(string item_name_)
    {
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
}
