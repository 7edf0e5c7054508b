/*
 * Runs the form's checks in order and stops at the first failure with a message in ErrorMessage:
 * validators, the code in the query string, matching passwords, then a user for the trimmed
 * e-mail. Only when all pass does the user manager check the code against that user's id and set
 * the password.
 */
using System;
using System.Web;
using System.Web.UI.WebControls;
using DevExpress.Web;
using Microsoft.AspNet.Identity;
using Microsoft.AspNet.Identity.Owin;

// ~/Account/ResetPassword.aspx?code=..: the link of ForgotPassword's e-mail; sets the new password
// (md5) of the user of that e-mail address when the code is valid.
public partial class ResetPassword : System.Web.UI.Page
{
    protected Literal ErrorMessage;
    protected ASPxTextBox Email;
    protected ASPxTextBox Password;
    protected ASPxTextBox ConfirmPassword;
    protected ASPxButton Reset;

    protected void Reset_Click(object sender, EventArgs e)
    {
        if (!IsValid) return;
        string code = Request.QueryString["code"];
        if (code == null)
        {
            ErrorMessage.Text = "An error has occurred";
            return;
        }
        if (Password.Text != ConfirmPassword.Text)
        {
            ErrorMessage.Text = "The Password and Confirmation Password must match.";
            return;
        }
        var manager = Context.GetOwinContext().GetUserManager<CustomUserManager>();
        CustomUser user = manager.FindByEmailAsync((Email.Text ?? "").Trim()).GetAwaiter().GetResult();
        if (user == null)
        {
            ErrorMessage.Text = "No user found";
            return;
        }
        // The code is bound to the user it was made for, so a valid code used with another user's
        // e-mail fails here and its errors are shown.
        IdentityResult result = manager.ResetPasswordAsync(user.Id, code, Password.Text ?? "").GetAwaiter().GetResult();
        if (result.Succeeded)
        {
            Response.Redirect("~/Account/ResetPasswordConfirmation.aspx", false);
            Context.ApplicationInstance.CompleteRequest();
            return;
        }
        ErrorMessage.Text = HttpUtility.HtmlEncode(string.Join(" ", result.Errors));
    }
}
