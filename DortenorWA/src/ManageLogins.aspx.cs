using System;
using System.Collections.Generic;
using System.Web;
using System.Web.UI.WebControls;
using Microsoft.AspNet.Identity;
using Microsoft.AspNet.Identity.Owin;

// ~/Account/ManageLogins.aspx: the signed-in user's external logins (list, remove) and the external
// providers to add one with. The users table keeps no external logins and no provider is configured,
// so both lists are empty unless a login store is added.
public partial class ManageLogins : System.Web.UI.Page
{
    protected OpenAuthProviders OpenAuthLogin;

    protected bool CanRemoveExternalLogins { get; private set; }

    CustomUserManager manager => Context.GetOwinContext().GetUserManager<CustomUserManager>();

    protected void Page_Load(object sender, EventArgs e)
    {
        if (!User.Identity.IsAuthenticated)
        {
            Response.Redirect("~/Account/Login.aspx?url=" + Server.UrlEncode(Request.Url.AbsoluteUri));
            return;
        }
        CanRemoveExternalLogins = manager.HasPassword(User.Identity.GetUserId()) || GetLogins().Count > 1;
    }

    protected void loginsList_Load(object sender, EventArgs e)
    {
        var list = (ListView)sender;
        list.DataSource = GetLogins();
        list.DataBind();
    }

    protected void loginsList_ItemDeleting(object sender, ListViewDeleteEventArgs e)
    {
        RemoveLogin(Convert.ToString(e.Keys["LoginProvider"]), Convert.ToString(e.Keys["ProviderKey"]));
        e.Cancel = true;
    }

    public IList<UserLoginInfo> GetLogins()
    {
        if (!manager.SupportsUserLogin) return new List<UserLoginInfo>();
        return manager.GetLoginsAsync(User.Identity.GetUserId()).GetAwaiter().GetResult();
    }

    public void RemoveLogin(string loginProvider, string providerKey)
    {
        if (!manager.SupportsUserLogin) return;
        IdentityResult result = manager.RemoveLoginAsync(User.Identity.GetUserId(), new UserLoginInfo(loginProvider, providerKey)).GetAwaiter().GetResult();
        Response.Redirect("~/Account/ManageLogins.aspx" + (result.Succeeded ? "?m=RemoveLoginSuccess" : ""), false);
        Context.ApplicationInstance.CompleteRequest();
    }
}
