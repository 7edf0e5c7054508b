using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Web.UI.WebControls;
using Microsoft.Owin.Security;

// ~/Account/OpenAuthProviders.ascx: a button per external sign-in provider configured in OWIN (none is,
// so its empty text shows); a click challenges that provider, which returns to RegisterExternalLogin.
public partial class OpenAuthProviders : System.Web.UI.UserControl
{
    protected ListView providerDetails;

    public string ReturnUrl { get; set; }

    protected override void OnInit(EventArgs e)
    {
        base.OnInit(e);
        // Mono's ListView needs a layout holding an item placeholder (the .NET Framework's does without).
        providerDetails.LayoutTemplate = new System.Web.UI.CompiledTemplateBuilder(c => c.Controls.Add(new PlaceHolder { ID = "itemPlaceholder" }));
    }

    protected void Page_Load(object sender, EventArgs e)
    {
        providerDetails.DataSource = GetProviderNames();
        providerDetails.DataBind();
        string provider = IsPostBack ? Request.Form["provider"] : null;
        if (provider == null || !GetProviderNames().Contains(provider)) return;
        string redirectUrl = ResolveUrl("~/Account/RegisterExternalLogin.aspx?ProviderName=" + HttpUtility.UrlEncode(provider)
            + "&ReturnUrl=" + HttpUtility.UrlEncode(ReturnUrl ?? ""));
        Context.GetOwinContext().Authentication.Challenge(new AuthenticationProperties { RedirectUri = redirectUrl }, provider);
        Response.StatusCode = 401;
        Response.End();
    }

    public IEnumerable<string> GetProviderNames()
    {
        return Context.GetOwinContext().Authentication.GetExternalAuthenticationTypes().Select(t => t.AuthenticationType).ToList();
    }
}
