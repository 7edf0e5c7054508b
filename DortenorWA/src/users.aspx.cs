/*
 * Users page that needs add permission 22 on first load and otherwise redirects to login with a
 * return URL. PreInit clears Session["mobile"] and then sets it to "1" for mobile browsers.
 */
using System;
using System.Web;
using System.Web.DynamicData;
using System.Web.UI;
using System.Web.UI.WebControls;

public partial class pages_users : dortenor.PageBase
{
    protected userControls_user_setting uc_test;

    protected void Page_Load(object sender, EventArgs e)
    {
        if (!IsPostBack)
        {
            VerifyPermission(22);
            if (!pageAdd)
            {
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
}
