/*
 * Confirms a user's e-mail from the code and userId query values, then shows either the success
 * panel or the error panel.
 */
using System;
using System.Web;
using System.Web.UI.WebControls;
using DevExpress.Web;
using Microsoft.AspNet.Identity;
using Microsoft.AspNet.Identity.Owin;

// ~/Account/Confirm.aspx?code=..&userId=..: the link of Register's confirmation e-mail; marks the
// user's e-mail confirmed (users.email_confirmed) when the code is valid.
public partial class Confirm : System.Web.UI.Page
{
    protected ASPxHyperLink login;
    protected PlaceHolder successPanel;
    protected PlaceHolder errorPanel;

    protected void Page_Load(object sender, EventArgs e)
    {
        string code = Request.QueryString["code"], userId = Request.QueryString["userId"];
        bool ok = false;
        // A missing value, an unknown user or a rejected code all leave ok false; && skips
        // ConfirmEmailAsync when the user lookup returns null.
        if (code != null && userId != null)
        {
            var manager = Context.GetOwinContext().GetUserManager<CustomUserManager>();
            ok = manager.FindByIdAsync(userId).GetAwaiter().GetResult() != null
                && manager.ConfirmEmailAsync(userId, code).GetAwaiter().GetResult().Succeeded;
        }
        successPanel.Visible = ok;
        errorPanel.Visible = !ok;
    }
}
