using System;
using System.Web;
using System.Web.UI.WebControls;
using DevExpress.Web;
using Microsoft.AspNet.Identity;
using Microsoft.AspNet.Identity.Owin;

// ~/Account/Register.aspx: creates a user in the users table (CustomUserStore.CreateAsync, md5 password),
// sends the e-mail confirmation link (recorded, stubs/Messaging) and shows RegisterSuccess.
public partial class Register : System.Web.UI.Page
{
    protected Literal ErrorMessage;
    protected ASPxTextBox tbUserName;
    protected ASPxTextBox tbEmail;
    protected ASPxTextBox tbPassword;
    protected ASPxTextBox tbConfirmPassword;
    protected ASPxButton btnCreateUser;

    // The identity calls complete on this thread (the store reads through HttpContext.Current).
    protected void btnCreateUser_Click(object sender, EventArgs e)
    {
        if (!IsValid) return;
        string name = (tbUserName.Text ?? "").Trim();
        if (tbPassword.Text != tbConfirmPassword.Text)
        {
            ErrorMessage.Text = "The Password and Confirmation Password must match.";
            return;
        }
        // A user name is used once, whatever its case (as the users screen checks).
        if (new DB.fun().scalar("select count(*) from users where lower(username)=lower(@username)", DB.fun.p("username", name)) != "0")
        {
            ErrorMessage.Text = HttpUtility.HtmlEncode("Name " + name + " is already taken.");
            return;
        }
        var manager = Context.GetOwinContext().GetUserManager<CustomUserManager>();
        var user = new CustomUser { UserName = name, Email = (tbEmail.Text ?? "").Trim() };
        IdentityResult result = manager.CreateAsync(user, tbPassword.Text ?? "").GetAwaiter().GetResult();
        if (!result.Succeeded)
        {
            ErrorMessage.Text = HttpUtility.HtmlEncode(string.Join(" ", result.Errors));
            return;
        }
        string code = manager.GenerateEmailConfirmationTokenAsync(user.Id).GetAwaiter().GetResult();
        string url = new Uri(Request.Url, ResolveUrl("~/Account/Confirm.aspx?code=" + HttpUtility.UrlEncode(code) + "&userId=" + user.Id)).AbsoluteUri;
        manager.SendEmailAsync(user.Id, "Confirm your account", "Please confirm your account by clicking <a href=\"" + url + "\">here</a>.").GetAwaiter().GetResult();
        Response.Redirect("~/Account/RegisterSuccess.aspx", false);
        Context.ApplicationInstance.CompleteRequest();
    }
}
