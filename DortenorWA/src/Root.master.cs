/*
 * Sets the page theme and filters the navigation menu by the permission rows in Session["pages"].
 * Page_Init picks the bootstrap stylesheet from a system setting. As the menu binds,
 * ASPxMenu1_ItemDataBound maps each known caption to one or more page ids and hides the item
 * unless get_p_visible finds a matching row. Logging out either hands off to a client-side backup
 * script, when page id 23 is held, or clears the session, cookie and OWIN sign-in and redirects to
 * login with the current URL.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Data;
using DevExpress.Web;
using dortenor;
using DevExpress.Web.Rendering;
using DevExpress.Web.Data;
using DortenorWA.OLD_App_Code;
using DortenorWA.Account;
using Microsoft.AspNet.Identity.Owin;
using Microsoft.AspNet.Identity;
using System.Web.SessionState;
using DortenorWA.WebSite.Default;

public partial class RootMaster : MasterBase
{
    protected System.Web.UI.HtmlControls.HtmlLink themeLink;
    protected System.Web.UI.HtmlControls.HtmlLink themeLink2;
    protected System.Web.UI.HtmlControls.HtmlGenericControl Body;
    protected System.Web.UI.HtmlControls.HtmlForm form1;
    protected System.Web.UI.HtmlControls.HtmlAnchor TitleLink;
    protected System.Web.UI.WebControls.LoginView HeadLoginView;
    protected DevExpress.Web.Bootstrap.BootstrapMenu ASPxMenu1;
    protected System.Web.UI.WebControls.ContentPlaceHolder Content;
    protected System.Web.UI.WebControls.XmlDataSource XmlDataSourceHeader;
    protected System.Web.UI.WebControls.XmlDataSource XmlDataSourceHeader2;
    protected DevExpress.Web.ASPxSiteMapDataSource menuSiteMapDataSource;

    protected void Page_Load(object sender, EventArgs e)
    {
    }
    /// <summary>
    /// Makes cached output vary by every parameter and by user agent, cacheable on server and
    /// client but not shared caches, expiring ten days after the response.
    /// </summary>
    private void activate_cache()
    {
        Response.Cache.VaryByParams["*"] = true;
        Response.Cache.VaryByParams.IgnoreParams = false;
        Response.Cache.VaryByHeaders.UserAgent = true;
        Response.Cache.SetCacheability(HttpCacheability.ServerAndPrivate);
        Response.Cache.SetExpires(DateTime.Now.AddDays(10));
    }
    /// <summary>
    /// Returns a CSS style fragment for an element. It returns a blank when there is no permission
    /// table or no id, so nothing is hidden. Otherwise it defaults to " display:none " and switches
    /// to blanks once a row with that id is found; e.g. "15" with a row id=15 yields "  ".
    /// </summary>
    public string get_visible(string page_id_)
    {
        if (Session["pages"] == null || page_id_.Equals("")) return " ";
        string f = " display:none ";
        DataTable dt = Session["pages"] as DataTable;
        if (dt != null)
        {
            DataRow[] dr = null;
            dr = dt.Select(string.Format("id={0} ", page_id_));
            foreach (DataRow r in dr)
            {
                // Select matches numerically, so this text comparison also requires the same
                // written form; "015" would be selected for id 15 yet not match here.
                if (r["id"].ToString().Equals(page_id_))
                {
                    f = "  ";
                    break;
                }
            }
        }

        return f;

    }
    /// <summary>
    /// Takes a semicolon-separated id list and returns true if any id has a row. It matches column
    /// p_g_id when parent_ is true and id otherwise; e.g. "28;29;6" with only row id=6 gives true
    /// on the third id. The break leaves only the inner loop, but f stays true for the remaining
    /// ids.
    /// </summary>
    public bool get_p_visible(string page_id_, bool parent_ = true)
    {
        // Missing table or empty input shows the item; a session value that isn't a DataTable
        // leaves dt null and returns false.
        if (Session["pages"] == null || page_id_.Equals("")) return true;
        string[] ids = page_id_.Split(';');
        bool f = false;
        DataTable dt = Session["pages"] as DataTable;
        if (dt != null)
        {
            DataRow[] dr = null;
            foreach (string id in ids)
            {
                dr = dt.Select(string.Format(parent_ ? "p_g_id={0} " : "id={0}", id));
                foreach (DataRow r in dr)
                {
                    if (r[parent_ ? "p_g_id" : "id"].ToString().Equals(id))
                    {
                        f = true;
                        break;
                    }
                }
            }
        }

        return f;

    }

    /// <summary>
    /// Roots the nested site-map control's data source at the NavigateUrl of the menu item whose
    /// template holds it, so it lists that item's subtree.
    /// </summary>
    protected void SiteMapDataSource_Init(object sender, EventArgs e)
    {
        ASPxSiteMapControl menu = sender as ASPxSiteMapControl;
        DevExpress.Web.MenuItemTemplateContainer container = menu.NamingContainer as DevExpress.Web.MenuItemTemplateContainer;
        ((menu.DataSource as ASPxSiteMapDataSource)).StartingNodeUrl = container.Item.NavigateUrl;
    }
    /// <summary>
    /// Builds a fresh site-map data source on the same provider as menuSiteMapDataSource, starting
    /// at url_.
    /// </summary>
    public Object GetDataSource(string url_)
    {
        Dictionary<string, SiteMapNode> queryNode = new Dictionary<string, SiteMapNode>();
        ASPxSiteMapDataSource rootSiteMapDataSource = new ASPxSiteMapDataSource();
        rootSiteMapDataSource.SiteMapProvider = menuSiteMapDataSource.SiteMapProvider;
        rootSiteMapDataSource.StartingNodeUrl = url_;
        return rootSiteMapDataSource;
    }
    /// <summary>
    /// Same rooting as SiteMapDataSource_Init, but it uses the item's Name as the starting node
    /// URL.
    /// </summary>
    protected void ASPxSiteMapControl1_DataBinding(object sender, EventArgs e)
    {
        ASPxSiteMapControl menu = sender as ASPxSiteMapControl;
        DevExpress.Web.MenuItemTemplateContainer container = menu.NamingContainer as DevExpress.Web.MenuItemTemplateContainer;
       (menu.DataSource as ASPxSiteMapDataSource).StartingNodeUrl = container.Item.Name;
    }

    /// <summary>
    /// Setting "23" names the theme folder. Null or "Glass" falls back to "purple"; any other
    /// value, e.g. "blue", gives
    /// DX.ashx?cssfile=~/SwitcherResources/Content/blue/bootstrap.min.css.
    /// </summary>
    protected void Page_Init(object sender, EventArgs e)
    {

        DB.fun con_ = define_db();
        string theme_c_ = con_.get_sys_conf("23");
        if (theme_c_ == null || theme_c_ == "Glass") theme_c_ = "purple";
        this.themeLink.Attributes["href"] = string.Format("DX.ashx?cssfile=~/SwitcherResources/Content/{0}/bootstrap.min.css", theme_c_);
    }

    /// <summary>
    /// Returns ver from the app_notif row with action_type 1 and the highest id, read through
    /// ControlBase.define_db2.
    /// </summary>
    public static string get_app_ver() {
        string ssql = "select ver from app_notif where action_type=1 order by id desc limit 1";
        DB.fun con_ = ControlBase.define_db2();
        return con_.excute_query(ssql);
    }
    /// <summary>
    /// For an authenticated user holding page id 23, the logout is cancelled and startBackup() is
    /// registered to run on the client instead; all other cases go straight to LogOut_fn.
    /// </summary>
    protected void HeadLoginStatus_LoggingOut(object sender, LoginCancelEventArgs e)
    {
        DataTable pages_ = Session["pages"] as DataTable;
        if (pages_ != null && Request.IsAuthenticated)
        {
            DataRow[] drr = pages_.Select("id=23");
            if (drr != null && drr.Length > 0)
            {
                ScriptManager.RegisterStartupScript(this, this.GetType(), "startBackup", "startBackup();", true);
                e.Cancel = true;
                return;
            }
        }
        LogOut_fn();

    }
    /// <summary>
    /// Clears and abandons the session and resets the shared WebApiConfig.user_id only when it
    /// equals the current user. It then expires the session cookie by dating it a year back, signs
    /// out of OWIN and redirects to login with the current absolute URL.
    /// </summary>
    public static string LogOut_fn()
    {
        HttpContext.Current.Session.Clear();
        HttpContext.Current.Session.Abandon();
        if (WebApiConfig.user_id == HttpContext.Current.User.Identity.GetUserId()) WebApiConfig.user_id = "";
        HttpCookie sessionCookie = new HttpCookie("ASP.NET_SessionId", "");
        sessionCookie.Expires = DateTime.Now.AddYears(-1);
        HttpContext.Current.Response.Cookies.Add(sessionCookie);
        HttpContext.Current.Request.GetOwinContext().Authentication.SignOut();
        HttpContext.Current.Response.Redirect("~/Account/Login.aspx?url=" + HttpContext.Current.Server.UrlEncode(HttpContext.Current.Request.Url.AbsoluteUri));

        return "";



    }
    protected void ASPxMenu1_ItemClick(object source, MenuItemEventArgs e)
    {

    }
    protected void ASPxMenu1_ItemDataBound(object source, MenuItemEventArgs e)
    {
        // Blanking NavigateUrl removes each bound item's link; captions not matched below keep
        // their Visible state.
        e.Item.NavigateUrl = "";
        string page_id_ = "0";
        if (e.Item.Text.Equals("المبيعات")) {
            page_id_ = "15";
            e.Item.Visible = get_p_visible(page_id_, false);
        }
        else if (e.Item.Text.Equals("المشتريات"))
        {
            page_id_ = "16";
            e.Item.Visible = get_p_visible(page_id_, false);
        }
        else if (e.Item.Text.Equals("عمليات مخزنية"))
        {
            // Composite menus list several ids, and the item shows if any one of them is held.
            page_id_ = "28;29;6;7;8";
            e.Item.Visible = get_p_visible(page_id_, false);
        }
       else  if (e.Item.Text.Equals("الأصناف")) {
            page_id_ = "9;10;11;13;30;18";
            e.Item.Visible = get_p_visible(page_id_, false);
        }
        else  if (e.Item.Text.Equals("الحسابات")) {
            page_id_ = "1;4;3;27;14;31;32;5";
            e.Item.Visible = get_p_visible(page_id_, false);
        }
    else  if (e.Item.Text.Equals("قبض/صرف")) {
            page_id_ = "2";
            e.Item.Visible = get_p_visible(page_id_, false);
        }
    else  if (e.Item.Text.Equals("التقارير")) {
            page_id_ = "4";
            // Only this caption and the next one match by parent group p_g_id rather than by page
            // id.
            e.Item.Visible = get_p_visible(page_id_, true);
        }
    else  if (e.Item.Text.Equals("إعدادات النظام")) {
            page_id_ = "5";
            e.Item.Visible = get_p_visible(page_id_, true);
        }
    else  if (e.Item.Text.Equals("نسخة إحتياطية")) {
            page_id_ = "23";
            e.Item.Visible = get_p_visible(page_id_, false);
        }
    }

    protected void MainMenu_MenuItemDataBound(object sender, MenuEventArgs e)
    {
    }
}
