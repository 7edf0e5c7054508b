using System;
using DevExpress.Web;
using DevExpress.Web.Bootstrap;

// ~/BootstrapThemeSwitcher.ascx: the theme menu; a click on a theme stores its name in sys_conf 23,
// where Root.master, Root3.master and report_other_template read the stylesheet folder
// (~/SwitcherResources/Content/<theme>/bootstrap.min.css), and reloads the window.
public partial class BootstrapThemeSwitcher : System.Web.UI.UserControl
{
    protected BootstrapButton BootstrapButton1;
    protected ASPxHiddenField HiddenLink;
    protected BootstrapMenu themesMenu;

    // The DevExpress bootstrap themes (the masters fall back to purple).
    static readonly string[] themes = { "purple", "office-white", "blazing-berry", "blazing-dark" };

    protected override void OnInit(EventArgs e)
    {
        base.OnInit(e);
        string current = new DB.fun().scalar("select value_ from sys_conf where id=23");
        foreach (string t in themes)
        {
            MenuItem item = themesMenu.Items.Add(t, t);
            if (t == current) themesMenu.SelectedItem = item;
        }
        themesMenu.ItemClick += themesMenu_ItemClick;
    }

    protected void themesMenu_ItemClick(object source, BootstrapMenuItemEventArgs e)
    {
        if (!Page.User.Identity.IsAuthenticated) return;
        new DB.fun().exec(new[] { "insert into sys_conf(id, value_) values (23, @theme) on conflict (id) do update set value_=excluded.value_" },
            DB.fun.p("theme", e.Item.Name));
        Page.ClientScript.RegisterStartupScript(GetType(), "reload", "window.top.location.href = window.top.location.href;", true);
    }
}
