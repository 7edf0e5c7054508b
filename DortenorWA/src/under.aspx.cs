/*
 * Gates the under page on the first load with VerifyPermission(2) and a pageView test that
 * redirects to login, and PreInit stores a mobile-browser flag in the session.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

using System.Data.OleDb;



using DevExpress.XtraTreeList;
using DevExpress.XtraTreeList.Nodes;
using DevExpress.Data.TreeList;
using DevExpress.XtraPrinting.Native.LayoutAdjustment;

using static System.Net.Mime.MediaTypeNames;

public partial class pages_under : dortenor.PageBase
{
    protected void Page_Load(object sender, EventArgs e)
    {
        // Postbacks are not rechecked.
        if (!IsPostBack)
        {
            VerifyPermission(2);

            if (!pageView)
            {
                Response.Redirect("../Account/Login.aspx?url=" + Server.UrlEncode(Request.Url.AbsoluteUri));
            }
        }

       
    }

    protected void Page_PreInit(object sender, EventArgs e)
    {
        // Reset each request so the flag follows the current browser.
        Session["mobile"] = null;

        if (Request.Browser.IsMobileDevice)
        {
            Session["mobile"] = "1";
        }
    }
}
