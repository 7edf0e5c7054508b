using System;
using System.Web;
using DevExpress.Web;
using Microsoft.AspNet.Identity;
using Microsoft.AspNet.Identity.Owin;
using Microsoft.Owin.Security;

// ~/Account/RegisterExternalLogin.aspx?ProviderName=..: where an external provider returns after
// sign-in; an account is made for the e-mail given and the external login added to it. No provider is
// configured, so there is no external sign-in to read and the page goes back to Login.
public partial class RegisterExternalLogin : System.Web.UI.Page
{
    protected ASPxTextBox email;
    protected ASPxButton LogIn;

    protected string ProviderName => Request.QueryString["ProviderName"] ?? "";

    CustomUserManager manager => Context.GetOwinContext().GetUserManager<CustomUserManager>();

    protected void Page_Load(object sender, EventArgs e)
    {
        ExternalLoginInfo info = Context.GetOwinContext().Authentication.GetExternalLoginInfoAsync().GetAwaiter().GetResult();
        if (info == null)
        {
            Response.Redirect("~/Account/Login.aspx", false);
            Context.ApplicationInstance.CompleteRequest();
            return;
        }
        if (!IsPostBack && string.IsNullOrEmpty(email.Text)) email.Text = info.Email;
    }

    protected void LogIn_Click(object sender, EventArgs e)
    {
        if (!IsValid) return;
        ExternalLoginInfo info = Context.GetOwinContext().Authentication.GetExternalLoginInfoAsync().GetAwaiter().GetResult();
        if (info == null || !manager.SupportsUserLogin)
        {
            email.IsValid = false;
            email.ErrorText = "External logins are not kept for this site.";
            return;
        }
        var user = new CustomUser { UserName = email.Text, Email = email.Text };
        IdentityResult result = manager.CreateAsync(user).GetAwaiter().GetResult();
        if (result.Succeeded) result = manager.AddLoginAsync(user.Id, info.Login).GetAwaiter().GetResult();
        if (!result.Succeeded)
        {
            email.IsValid = false;
            email.ErrorText = string.Join(" ", result.Errors);
            return;
        }
        Context.GetOwinContext().Get<CustomSignInManager>().SignInAsync(user, false, false).GetAwaiter().GetResult();
        Response.Redirect("~/", false);
        Context.ApplicationInstance.CompleteRequest();
    }
}
