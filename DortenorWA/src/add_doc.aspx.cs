/*
 * Checks permission 2 on the first GET, demanding add rights when an id is supplied and view
 * rights otherwise. Page methods add accounts and currency prices, read the current doc_tr_id back
 * from session, and forward document total updates to DataProvider.
 */
using System;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web;
using System.Web.Security;
using System.Web.Services;
using dortenor;
using DevExpress.Web;
using DevExpress.Xpo;
public partial class pages_add_doc : PageBase
{
    protected global::System.Web.UI.ScriptManager ScriptManager1;
    protected userControls_transactions_doc_in uc_test;
    protected void Page_Load(object sender, EventArgs e)
    {
        if (!IsPostBack)
        {
            VerifyPermission(2);

            if (Request.QueryString["id"] != null)
            {
                // Empties doc_tr_id so ProcessRequest_bill_info returns null until the value is
                // set again.
                Session["doc_tr_id"] = "";
                if (!pageAdd)
                {
                    re_login();
                    return;
                }
            }
            else if (!pageView)
            {
                re_login();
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

    [WebMethod]
    public static string[] ProcessRequest_add_account(string item_name_, string item_type_)
    {
        DB.fun dbo2 = ControlBase.define_db2();

        return DataProvider.add_account(item_name_, item_type_, dbo2);

    }
    [WebMethod]
    public static string[] ProcessRequest_add_curr_price(string curr_name_, string curr_price_date_, string curr_price_value)
    {
        DB.fun dbo2 = ControlBase.define_db2();

        return DataProvider.add_curr_price(curr_name_, curr_price_date_, curr_price_value, dbo2);

    }
    [WebMethod]
    public static string ProcessRequest_bill_info()
    {
        HttpContext.Current.Session["bill_gv_info"] = null;
        if (HttpContext.Current.Session["doc_tr_id"] != null && HttpContext.Current.Session["doc_tr_id"].ToString().Length > 0)
        {
            HttpContext.Current.Session["bill_gv_info"] = HttpContext.Current.Session["doc_tr_id"];
            return HttpContext.Current.Session["bill_gv_info"].ToString();
        }
        return null;
    }
    [WebMethod]
    public static string[] ProcessRequest_update_doc_total(bool new_p_id,string _tr_type, string _date, string _curr, string _fund_name, string _tr_id)
    {
        return DataProvider.update_doc_total(new_p_id,_tr_type, _date, _curr, _fund_name, _tr_id);        
    }    
}
