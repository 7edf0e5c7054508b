using System;
using System.Data;
using System.Web;
using DevExpress.Web.Bootstrap;
using DortenorWA.OLD_App_Code;
using Microsoft.AspNet.Identity;
using Microsoft.AspNet.Identity.Owin;

// ~/Account/Login.aspx: checks the user name and password (md5, as the users screen stores them)
// through the identity classes, signs in with the "ApplicationCookie" cookie and sets the session
// values every page reads.
public partial class Login : System.Web.UI.Page
{
    protected BootstrapTextBox tbUserName;
    protected BootstrapTextBox tbPassword;
    protected BootstrapButton btnLogin;

    protected void btnLogin_Click(object sender, EventArgs e)
    {
        var owin = Context.GetOwinContext();
        // The identity calls complete on this thread (the store reads through HttpContext.Current),
        // so they are awaited here rather than through the extensions that move to another thread.
        CustomUser user = owin.GetUserManager<CustomUserManager>().FindAsync(tbUserName.Text ?? "", tbPassword.Text ?? "").GetAwaiter().GetResult();
        DataTable info = user == null ? null : get_data(
            "select u.id, u.br_id, b.comp_id from users u join branches b on b.id=u.br_id where u.id=@id::int and coalesce(u.is_active,1)=1", user.Id);
        if (info == null || info.Rows.Count == 0)
        {
            tbPassword.IsValid = false;
            tbPassword.ErrorText = "اسم المستخدم أو كلمة المرور غير صحيحة";
            return;
        }
        owin.Get<CustomSignInManager>().SignInAsync(user, false, false).GetAwaiter().GetResult();

        // pages: the pages the user's role may view (privilege 1), with their group.
        DataTable pages = get_data(@"select distinct b.id, b.p_g_id from pages b, page_privilege d, role_privilege e, users f
            where d.page_id=b.id and d.priv_id=1 and e.page_priv_id=d.id and e.role_id=f.role_id and f.id=@id::int", user.Id);
        Session["user_id"] = info.Rows[0]["id"].ToString();
        Session["br_id"] = info.Rows[0]["br_id"].ToString();
        Session["comp_id"] = info.Rows[0]["comp_id"].ToString();
        Session["pages"] = pages;
        Session["round_"] = Session["round"] ?? DB.fun.get_web_conf2("round");
        if (Session["session_id"] == null) Session["session_id"] = Session.SessionID;
        WebApiConfig.user_id = Session["user_id"].ToString();
        WebApiConfig.pages_dt = pages;

        // Back to the page that sent here.
        string url = Request.QueryString["url"];
        Response.Redirect(string.IsNullOrEmpty(url) ? "~/" : url, false);
        Context.ApplicationInstance.CompleteRequest();
    }

    DataTable get_data(string sql, string id)
    {
        return new DB.fun().query(sql, DB.fun.p("id", id));
    }
}
