using System;
using System.Data;
using System.Linq;
using System.Text;
using System.Web;
using System.Web.Services;
using System.Web.UI;
using Newtonsoft.Json;

// ~/Default.aspx: the application shell (Main.master in Root.master). Its content is the frame the
// top menu targets (ifMainContent), opening on the dashboard; the item search of Default.aspx calls
// the WebMethods LoadApp (the company's items) and ItemDetails (one item).
public partial class _Default : dortenor.PageBase
{
    // Root.master registers the backup prompt through ScriptManager, which under Mono registers
    // nothing on a page without one.
    protected override void OnInit(EventArgs e)
    {
        base.OnInit(e);
        Form.Controls.Add(new ScriptManager());
    }

    protected void Page_Load(object sender, EventArgs e)
    {
        if (Session["user_id"] == null || !User.Identity.IsAuthenticated)
            Response.Redirect("~/Account/Login.aspx?url=" + Server.UrlEncode(Request.Url.AbsoluteUri));
    }

    // The page content stood in the compiled markup that is not in the first commit: its plainest
    // working form is the frame the menus load pages into.
    protected new LiteralControl CreateResourceBasedLiteralControl(int offset, int size, bool fAsciiOnly)
    {
        return new LiteralControl("<iframe id=\"ifMainContent\" name=\"ifMainContent\" src=\"Default2.aspx\" style=\"border:0;width:100%;height:100vh\"></iframe>"
            + "<script>function menu_item_click2(url) { window.frames['ifMainContent'].location = url; }\n"
            // Root.master asks users holding the backup page (23) for a backup before logging out.
            + "function startBackup() { if (confirm('نسخة إحتياطية قبل الخروج؟')) window.open('/api/session/backup');"
            + " var x = new XMLHttpRequest(); x.open('POST', '/Default.aspx/LogOut'); x.setRequestHeader('Content-Type', 'application/json; charset=utf-8');"
            + " x.onloadend = function () { window.location = '/Account/Login.aspx'; }; x.send('{}'); }</script>");
    }

    // Log out after the backup prompt (startBackup): session cleared, OWIN signed out.
    [WebMethod(EnableSession = true)]
    public static string LogOut()
    {
        return RootMaster.LogOut_fn();
    }

    [WebMethod(EnableSession = true)]
    public static string LoadApp()
    {
        DataTable dt = get_data("select id, name from items where comp_id=@comp_id::int and coalesce(is_active,1)=1 order by name");
        return JsonConvert.SerializeObject(dt.Rows.Cast<DataRow>().Select(r => new { Text = r["name"].ToString(), Value = r["id"] }));
    }

    [WebMethod(EnableSession = true)]
    public static string ItemDetails(int ItmId)
    {
        DataTable dt = get_data(@"select a.name, a.barcode, t.name type_name, u.name unit_name, ui.u_val
            from items a left join item_type t on t.id=a.item_type_id left join unit_item ui on ui.item_id=a.id left join units u on u.id=ui.unit_id
            where a.id=@id and a.comp_id=@comp_id::int order by ui.u_val", ItmId);
        if (dt.Rows.Count == 0) return JsonConvert.SerializeObject("");
        DataRow r0 = dt.Rows[0];
        var html = new StringBuilder();
        html.AppendFormat("<h3>{0}</h3><p>{1}</p><p>{2}</p><ul>", HttpUtility.HtmlEncode(r0["name"]), HttpUtility.HtmlEncode(r0["barcode"]), HttpUtility.HtmlEncode(r0["type_name"]));
        foreach (DataRow r in dt.Rows)
            if (r["unit_name"] != DBNull.Value) html.AppendFormat("<li>{0} ({1})</li>", HttpUtility.HtmlEncode(r["unit_name"]), r["u_val"]);
        return JsonConvert.SerializeObject(html.Append("</ul>").ToString());
    }

    // Runs a query of the signed-in user's company (Session comp_id); nothing without a session.
    static DataTable get_data(string sql, int id = 0)
    {
        object comp_id = HttpContext.Current.Session["comp_id"];
        if (comp_id == null) return new DataTable();
        return new DB.fun().query(sql, DB.fun.p("comp_id", comp_id.ToString()), DB.fun.p("id", id));
    }
}
