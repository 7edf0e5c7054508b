/*
 * Looks up the account by the trimmed e-mail, asks the user manager for a reset token, mails an
 * absolute link carrying the URL-encoded token, then swaps the form for the confirmation panel.
 * Each identity call is blocked on synchronously.
 */
using System;
using System.Web;
using System.Web.UI.WebControls;
using DevExpress.Web;
using Microsoft.AspNet.Identity;
using Microsoft.AspNet.Identity.Owin;

// ~/Account/ForgotPassword.aspx: e-mails (records, stubs/Messaging) a link to ResetPassword with a
// reset code for the user of that e-mail address.
public partial class ForgotPassword : System.Web.UI.Page
{
    protected Literal FailureText;
    protected ASPxTextBox Email;
    protected ASPxButton btnSubmit;
    protected PlaceHolder loginForm;
    protected PlaceHolder DisplayEmail;

    protected void Forgot(object sender, EventArgs e)
    {
        // Stops when the page validators failed, leaving the form as it is.
        if (!IsValid) return;
        var manager = Context.GetOwinContext().GetUserManager<CustomUserManager>();
        CustomUser user = manager.FindByEmailAsync((Email.Text ?? "").Trim()).GetAwaiter().GetResult();
        if (user == null)
        {
            FailureText.Text = "The user either does not exist or is not confirmed.";
            return;
        }
        string code = manager.GeneratePasswordResetTokenAsync(user.Id).GetAwaiter().GetResult();
        // Resolving against Request.Url makes the link absolute, which a link opened from an
        // e-mail needs.
        string url = new Uri(Request.Url, ResolveUrl("~/Account/ResetPassword.aspx?code=" + HttpUtility.UrlEncode(code))).AbsoluteUri;
        manager.SendEmailAsync(user.Id, "Reset Password", "Please reset your password by clicking <a href=\"" + url + "\">here</a>.").GetAwaiter().GetResult();
        loginForm.Visible = false;
        DisplayEmail.Visible = true;
    }
}
