/*
 * Checks permission 3 on the first GET, requiring add rights when an id is in the query string and
 * view rights otherwise. Page methods add accounts and currency prices through DataProvider.
 */
using System;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web;
using System.Web.Security;
using System.Web.Services;
using dortenor;
public partial class pages_add_daily : PageBase
{
    protected global::System.Web.UI.ScriptManager ScriptManager1;
    protected dortenor.ControlBase uc_test;
    protected void Page_Load(object sender, EventArgs e)
    {
        if (!IsPostBack)
        {
            VerifyPermission(3);

            if (Request.QueryString["id"] != null)
            {
                // An id in the query string empties daily_tr_id before the add check, whether or
                // not the check passes.
                Session["daily_tr_id"] = "";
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
        // Each call builds its own DB.fun through ControlBase.define_db2 and hands it to
        // DataProvider.
        DB.fun dbo2 = ControlBase.define_db2();

        return DataProvider.add_account(item_name_, item_type_, dbo2);

    }
    [WebMethod]
    public static string[] ProcessRequest_add_curr_price(string curr_name_, string curr_price_date_, string curr_price_value)
    {
        DB.fun dbo2 = ControlBase.define_db2();

        return DataProvider.add_curr_price(curr_name_, curr_price_date_, curr_price_value, dbo2);

    }
}
