/*
 * Test page guarded by permission 2. On first load VerifyPermission sets pageView, and a user
 * without view rights is signed out of the "ApplicationCookie" scheme and redirected to login with
 * the current URL to return to.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using DevExpress.Web;
using dortenor;
using DortenorWA.OLD_App_Code;
using Microsoft.AspNet.Identity.Owin;
using Microsoft.AspNet.Identity;
using System.Web.Configuration;
using DevExpress.Xpo;
using System.Security.Cryptography;

public partial class _Test : PageBase
{
    protected userControls_users uc_test;

    protected void Page_Load(object sender, EventArgs e)
    {
        if (!IsPostBack)
        {
            VerifyPermission(2);
            if (!pageView)
            {
                HttpContext.Current.Request.GetOwinContext().Authentication.SignOut("ApplicationCookie");
                Response.Redirect("../Account/Login.aspx?url=" + Server.UrlEncode(Request.Url.AbsoluteUri));

            }

        }




    }
    protected void ASPxButton1_Click(object sender, EventArgs e)
    {

    }
}
