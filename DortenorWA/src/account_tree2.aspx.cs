/*
 * Checks permission 1 on the page's first GET and redirects visitors without view rights to the
 * login page, with their current URL encoded as the url parameter. On every request it also
 * records in session whether the browser is a mobile device.
 */
using System;
using System.Web;
using System.Web.Services;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using dortenor;

public partial class pages_account_tree2 : PageBase
{ 
    protected dortenor.ControlBase uc_test;
    protected void Page_Load(object sender, EventArgs e)
    {
        if (!IsPostBack)
        {
            VerifyPermission(1);
            if (!pageView) Response.Redirect("../Account/Login.aspx?url=" + Server.UrlEncode(Request.Url.AbsoluteUri));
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
