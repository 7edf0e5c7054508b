/*
 * Works in two posts, switching which placeholder is visible: the first sends a code by the
 * provider picked from the list, and the second signs in with that provider and the typed code.
 * Every request, post-backs included, first needs the user id kept by the two-factor cookie and
 * otherwise goes back to Login.
 */
using System;
using System.Web;
using System.Web.UI.WebControls;
using DevExpress.Web;
using Microsoft.AspNet.Identity;
using Microsoft.AspNet.Identity.Owin;

// ~/Account/TwoFactorAuthenticationSignIn.aspx: the second step of a two-factor sign-in (the user
// verified by the two-factor cookie): sends a code by the chosen provider (phone or e-mail, recorded,
// stubs/Messaging), then signs in with that code.
public partial class TwoFactorAuthenticationSignIn : System.Web.UI.Page
{
    protected ASPxComboBox Providers;
    protected ASPxButton SelectProvider;
    protected PlaceHolder sendcode;
    protected ASPxHiddenField HiddenField;
    protected ASPxTextBox Code;
    protected ASPxCheckBox RememberBrowser;
    protected ASPxButton CodeSubmit;
    protected PlaceHolder verifycode;

    CustomSignInManager signInManager => Context.GetOwinContext().Get<CustomSignInManager>();

    protected void Page_Load(object sender, EventArgs e)
    {
        string userId = signInManager.GetVerifiedUserIdAsync().GetAwaiter().GetResult();
        if (userId == null)
        {
            Response.Redirect("~/Account/Login.aspx", false);
            Context.ApplicationInstance.CompleteRequest();
            return;
        }
        if (!IsPostBack)
        {
            Providers.DataSource = Context.GetOwinContext().GetUserManager<CustomUserManager>().GetValidTwoFactorProvidersAsync(userId).GetAwaiter().GetResult();
            Providers.DataBind();
        }
    }

    protected void ProviderSubmit_Click(object sender, EventArgs e)
    {
        string provider = Convert.ToString(Providers.Value);
        // A failed send, as with an empty choice, ends the attempt at Login instead of showing the
        // code panel.
        if (string.IsNullOrEmpty(provider) || !signInManager.SendTwoFactorCodeAsync(provider).GetAwaiter().GetResult())
        {
            Response.Redirect("~/Account/Login.aspx", false);
            Context.ApplicationInstance.CompleteRequest();
            return;
        }
        // The code post is a separate request, so the provider is carried in the hidden field for
        // TwoFactorSignInAsync to name the same one.
        HiddenField["Provider"] = provider;
        sendcode.Visible = false;
        verifycode.Visible = true;
    }

    protected void CodeSubmit_Click(object sender, EventArgs e)
    {
        if (!IsValid) return;
        // false keeps the sign-in cookie from persisting; RememberBrowser decides whether this
        // browser skips the second step next time.
        SignInStatus status = signInManager.TwoFactorSignInAsync(Convert.ToString(HiddenField["Provider"]), (Code.Text ?? "").Trim(), false, RememberBrowser.Checked).GetAwaiter().GetResult();
        if (status == SignInStatus.Success)
        {
            Response.Redirect("~/", false);
            Context.ApplicationInstance.CompleteRequest();
            return;
        }
        if (status == SignInStatus.LockedOut)
        {
            Response.Redirect("~/Account/Lockout.aspx", false);
            Context.ApplicationInstance.CompleteRequest();
            return;
        }
        // Any other status, such as a wrong code, keeps the code panel shown so that another code
        // can be tried with the stored provider.
        Code.IsValid = false;
        Code.ErrorText = "Invalid code";
        sendcode.Visible = false;
        verifycode.Visible = true;
    }
}
