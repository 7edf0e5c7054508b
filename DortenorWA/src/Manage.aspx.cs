/*
 * Sends anonymous visitors to login with a return URL, then shows exactly one of the two password
 * links, depending on whether the user has a password, and sets the success text when sent back
 * after a change.
 */
using System;
using System.Web;
using DevExpress.Web;
using Microsoft.AspNet.Identity;
using Microsoft.AspNet.Identity.Owin;

// ~/Account/Manage.aspx: the signed-in user's account; links to change (or create) the password.
public partial class Manage : System.Web.UI.Page
{
    protected ASPxHyperLink ChangePassword;
    protected ASPxHyperLink CreatePassword;

    protected string SuccessMessage { get; private set; }

    protected void Page_Load(object sender, EventArgs e)
    {
        if (!User.Identity.IsAuthenticated)
        {
            Response.Redirect("~/Account/Login.aspx?url=" + Server.UrlEncode(Request.Url.AbsoluteUri));
            return;
        }
        bool hasPassword = Context.GetOwinContext().GetUserManager<CustomUserManager>().HasPassword(User.Identity.GetUserId());
        ChangePassword.Visible = hasPassword;
        CreatePassword.Visible = !hasPassword;
        // Any other m value, or none, leaves the message empty.
        SuccessMessage = Request.QueryString["m"] == "ChangePwdSuccess" ? Resources.Resource.success_pw : "";
    }
}
