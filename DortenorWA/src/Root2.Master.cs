/*
 * Master page with no permission filtering. Menu items named "1" and "2" are sent to add_bill.aspx
 * with t=1 or t=2 and id=0. Logout only signs out of the "ApplicationCookie" scheme. get_app_ver
 * reads the newest action_type 1 version from app_notif.
 */
using System;
using System.Web;
using System.Web.UI.WebControls;
using DevExpress.Web;
using DortenorWA.OLD_App_Code;
using DortenorWA.Account;

public partial class RootMaster2 : System.Web.UI.MasterPage
{        public RootMaster2() { }
    protected System.Web.UI.HtmlControls.HtmlGenericControl Body;
    protected System.Web.UI.HtmlControls.HtmlForm form1;
    protected DevExpress.Web.ASPxSplitter ASPxSplitter1;
    protected DevExpress.Web.SplitterContentControl SplitterContentControl1;
    protected System.Web.UI.HtmlControls.HtmlAnchor TitleLink;
    protected System.Web.UI.WebControls.LoginView HeadLoginView;
    protected DevExpress.Web.SplitterContentControl SplitterContentControl3;
    protected System.Web.UI.WebControls.ContentPlaceHolder Content;
    protected System.Web.UI.WebControls.XmlDataSource XmlDataSourceHeader;

    protected void Page_Load(object sender, EventArgs e)
    {
    }
    public static string get_app_ver() {
        string ssql = "select ver from app_notif where action_type=1 order by id desc limit 1";
        DB.fun con_ = dortenor.ControlBase.define_db2();
        return con_.excute_query(ssql);
    }
    protected void HeadLoginStatus_LoggingOut(object sender, LoginCancelEventArgs e)
    {
       // Only the cookie authentication ends here; the session is neither cleared nor abandoned.
       HttpContext.Current.Request.GetOwinContext().Authentication.SignOut("ApplicationCookie");

    }

    protected void ASPxMenu1_ItemClick(object source, MenuItemEventArgs e)
    {

    }

    /// <summary>
    /// Items with any other Name keep the URL they were bound with.
    /// </summary>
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
