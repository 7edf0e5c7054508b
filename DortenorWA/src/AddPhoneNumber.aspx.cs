using System;
using System.Web;
using System.Web.UI.WebControls;
using DevExpress.Web;
using Microsoft.AspNet.Identity;
using Microsoft.AspNet.Identity.Owin;

// ~/Account/AddPhoneNumber.aspx: sends (records, stubs/Messaging) a security code to the phone number
// given, then VerifyPhoneNumber takes the code and stores the number as the signed-in user's phone.
public partial class AddPhoneNumber : System.Web.UI.Page
{
    protected Literal ErrorMessage;
    protected ASPxTextBox PhoneNumber;
    protected ASPxButton btnSubmit;

    protected void Page_Load(object sender, EventArgs e)
    {
        if (!User.Identity.IsAuthenticated)
            Response.Redirect("~/Account/Login.aspx?url=" + Server.UrlEncode(Request.Url.AbsoluteUri));
    }

    protected void PhoneNumber_Click(object sender, EventArgs e)
    {
        if (!IsValid) return;
        string phone = (PhoneNumber.Text ?? "").Trim();
        var manager = Context.GetOwinContext().GetUserManager<CustomUserManager>();
        string code = manager.GenerateChangePhoneNumberTokenAsync(User.Identity.GetUserId(), phone).GetAwaiter().GetResult();
        manager.SmsService.SendAsync(new IdentityMessage { Destination = phone, Body = "Your security code is " + code }).GetAwaiter().GetResult();
        Response.Redirect("~/Account/VerifyPhoneNumber.aspx?PhoneNumber=" + Server.UrlEncode(phone), false);
        Context.ApplicationInstance.CompleteRequest();
    }
}
