/*
 * Master page that sets the bootstrap theme stylesheet from system setting "23" during Page_Init.
 * It routes menu items named "1" and "2" to add_bill.aspx with type 1 or 2 and id 0. Logout
 * abandons the session and then signs out of the "ApplicationCookie" scheme, and get_app_ver
 * returns the newest action_type 1 version from app_notif.
 */
using System;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Web;
using DortenorWA.OLD_App_Code;
using DortenorWA.Account;

public partial class RootMaster3 : dortenor.MasterBase
{
    protected System.Web.UI.HtmlControls.HtmlLink themeLink2;
    protected System.Web.UI.HtmlControls.HtmlLink js_jquery;
    protected System.Web.UI.HtmlControls.HtmlLink js_bootstrap;
    protected System.Web.UI.HtmlControls.HtmlLink js_chartjs_min;
    protected System.Web.UI.HtmlControls.HtmlLink js_chartjs_label;
    protected System.Web.UI.HtmlControls.HtmlLink styles;
    protected System.Web.UI.HtmlControls.HtmlLink styles_r3;
    protected System.Web.UI.HtmlControls.HtmlLink styles_r;
    protected System.Web.UI.HtmlControls.HtmlLink themeLink;
    protected System.Web.UI.HtmlControls.HtmlGenericControl Body;
    protected System.Web.UI.HtmlControls.HtmlForm form1;
    protected System.Web.UI.WebControls.ContentPlaceHolder MainContent;

    protected void Page_Load(object sender, EventArgs e)
    {

    }
    /// <summary>
    /// Init runs before rendering, so the link's href is in place when the head is written. Null or
    /// "Glass" becomes "purple"; any other value is used as the folder name in the DX.ashx cssfile
    /// path.
    /// </summary>
    protected void Page_Init(object sender, EventArgs e)
    {

        DB.fun con_ = define_db();
        string theme_c_ = con_.get_sys_conf("23");
        if (theme_c_ == null || theme_c_ == "Glass") theme_c_ = "purple";
        this.themeLink.Attributes["href"] = string.Format("DX.ashx?cssfile=~/SwitcherResources/Content/{0}/bootstrap.min.css", theme_c_);
    }
    /// <summary>
    /// Varies cached output by all parameters and by user agent, cacheable on server and client,
    /// expiring ten days from the response time.
    /// </summary>
    private void activate_cache()
    {
        Response.Cache.VaryByParams["*"] = true;
        Response.Cache.VaryByParams.IgnoreParams = false;
        Response.Cache.VaryByHeaders.UserAgent = true;
        Response.Cache.SetCacheability(HttpCacheability.ServerAndPrivate);
        Response.Cache.SetExpires(DateTime.Now.AddDays(10));
    }

    public static string get_app_ver() {
        string ssql = "select ver from app_notif where action_type=1 order by id desc limit 1";
        DB.fun con_ = dortenor.ControlBase.define_db2();
        return con_.excute_query(ssql);
    }

    protected void HeadLoginStatus_LoggingOut(object sender, LoginCancelEventArgs e)
    {
        // Abandon takes effect at the end of the request, so the sign-out below still runs within
        // this one.
        Session.Abandon();

       HttpContext.Current.Request.GetOwinContext().Authentication.SignOut("ApplicationCookie");

    }

    protected void ASPxMenu1_ItemClick(object source, MenuItemEventArgs e)
    {

    }

    protected void ASPxMenu1_ItemDataBound(object source, MenuItemEventArgs e)
    {
        if (e.Item.Name == "1")
        {
               e.Item.NavigateUrl = "pages/add_bill.aspx?t=1&id=0";
            }
        else if (e.Item.Name == "2")
        {
            e.Item.NavigateUrl = "pages/add_bill.aspx?t=2&id=0";
            }

    }
}
