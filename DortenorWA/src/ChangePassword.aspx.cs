/*
 * Lets a signed-in user change a password (checking the current one) or set one, through the OWIN
 * user manager. Both buttons go through save_password. It checks that the two new passwords match,
 * runs the given manager call synchronously, and then either redirects to the success page or
 * shows the errors.
 */
using System;
using System.Web;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using DevExpress.Web;
using Microsoft.AspNet.Identity;
using Microsoft.AspNet.Identity.Owin;

// ~/Account/ChangePassword.aspx: the current password is checked and the new one stored as md5
// (CustomUserStore and its md5 hasher).
public partial class ChangePassword : System.Web.UI.Page
{
    protected HtmlGenericControl PageHeader;
    protected HtmlGenericControl PageDescription;
    protected Literal ErrorMessage;
    protected ASPxTextBox tbCurrentPassword;
    protected ASPxTextBox tbPassword;
    protected ASPxTextBox tbConfirmPassword;
    protected ASPxButton btnChangePassword;
    protected ASPxButton btnSetPassword;

    protected void Page_Load(object sender, EventArgs e)
    {
        // Anonymous visitors are sent to the login page with this page's full address URL-encoded
        // as url, so login can return here.
        if (!User.Identity.IsAuthenticated)
            Response.Redirect("~/Account/Login.aspx?url=" + Server.UrlEncode(Request.Url.AbsoluteUri));
    }

    protected void btnChangePassword_Click(object sender, EventArgs e)
    {
        save_password(m => m.ChangePasswordAsync(User.Identity.GetUserId(), tbCurrentPassword.Text ?? "", tbPassword.Text ?? ""));
    }

    protected void btnSetPassword_Click(object sender, EventArgs e)
    {
        save_password(m => m.AddPasswordAsync(User.Identity.GetUserId(), tbPassword.Text ?? ""));
    }

    // The identity calls complete on this thread (the store reads through HttpContext.Current).
    void save_password(Func<CustomUserManager, System.Threading.Tasks.Task<IdentityResult>> change)
    {
        // The match is checked before any manager call, so a mismatch never reaches the user
        // store.
        if (tbPassword.Text != tbConfirmPassword.Text)
        {
            ErrorMessage.Text = "The Password and Confirmation Password must match.";
            return;
        }
        IdentityResult result = change(Context.GetOwinContext().GetUserManager<CustomUserManager>()).GetAwaiter().GetResult();
        if (result.Succeeded)
        {
            // Passing false avoids ThreadAbortException; CompleteRequest then skips the rest of
            // the pipeline, and the return stops the error text from being set.
            Response.Redirect("~/Account/ChangePasswordSuccess.aspx", false);
            Context.ApplicationInstance.CompleteRequest();
            return;
        }
        // The errors are joined with spaces and HTML-encoded because the Literal renders its text
        // as markup.
        ErrorMessage.Text = HttpUtility.HtmlEncode(string.Join(" ", result.Errors));
    }
}
