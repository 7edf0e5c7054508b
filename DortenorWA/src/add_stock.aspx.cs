/*
 * Gates a stock page behind permission 35 on first load. Users without view rights are redirected
 * to login with a return URL. Before init, each request records in session whether the browser is
 * mobile.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

public partial class pages_add_stock : dortenor.PageBase
{
    protected void Page_Load(object sender, EventArgs e)
    {
        if (!IsPostBack)
        { 
            VerifyPermission(35);
            if (!pageView)
            {
                Response.Redirect("../Account/Login.aspx?url=" + Server.UrlEncode(Request.Url.AbsoluteUri));
            }
        }
    }

    protected void Page_PreInit(object sender, EventArgs e)
    {
        // The flag is cleared first, so a value left by an earlier mobile request does not carry
        // over to a desktop one.
        Session["mobile"] = null;
        if (Request.Browser.IsMobileDevice)
        {
            Session["mobile"] = "1";            
        }
    }
}
