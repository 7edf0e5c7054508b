/*
 * The number comes in the query string and is copied to the hidden field on the first load. The
 * submit passes it and the trimmed code to ChangePhoneNumberAsync for the signed-in user, which
 * accepts the code only for that user and number before storing it.
 */
using System;
using System.Web;
using System.Web.UI.WebControls;
using DevExpress.Web;
using Microsoft.AspNet.Identity;
using Microsoft.AspNet.Identity.Owin;

// ~/Account/VerifyPhoneNumber.aspx?PhoneNumber=..: checks the code AddPhoneNumber sent and stores the
// number (users.phone, confirmed) for the signed-in user.
public partial class VerifyPhoneNumber : System.Web.UI.Page
{
    protected Literal ErrorMessage;
    protected ASPxHiddenField HiddenField;
    protected ASPxTextBox Code;
    protected ASPxButton btnSubmit;

    protected void Page_Load(object sender, EventArgs e)
    {
        if (!User.Identity.IsAuthenticated)
        {
            Response.Redirect("~/Account/Login.aspx?url=" + Server.UrlEncode(Request.Url.AbsoluteUri));
            return;
        }
        // Set only on the first load, so later posts read back the number the page was opened
        // with.
        if (!IsPostBack) HiddenField["PhoneNumber"] = Request.QueryString["PhoneNumber"];
    }

    protected void Code_Click(object sender, EventArgs e)
    {
        if (!IsValid) return;
        var manager = Context.GetOwinContext().GetUserManager<CustomUserManager>();
        IdentityResult result = manager.ChangePhoneNumberAsync(User.Identity.GetUserId(), Convert.ToString(HiddenField["PhoneNumber"]), (Code.Text ?? "").Trim()).GetAwaiter().GetResult();
        if (result.Succeeded)
        {
            Response.Redirect("~/Account/Manage.aspx?m=AddPhoneNumberSuccess", false);
            Context.ApplicationInstance.CompleteRequest();
            return;
        }
        // The manager's own errors are not shown, only this text.
        ErrorMessage.Text = "Failed to verify phone";
    }
}
