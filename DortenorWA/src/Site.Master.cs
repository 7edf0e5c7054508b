/*
 * Provides four master pages, of which two plain ones do nothing on load. MainMaster runs a
 * Bootstrap tree-view menu: it styles nodes, marks the top-level node whose URL holds the current
 * page's file name, lets one top-level node stay open at a time, and clears Session["tr_id"] on
 * every click. MainMaster2, on its first load only, binds the top menu and shows or hides its
 * ninth item by comparing the newest version in app_notif with DB.fun.app_ver. Item-bound handlers
 * in both classes point items with certain names at "add" pages opened with id=0.
 */
using System;
using System.IO;
using System.Web.Routing;
using System.Net.NetworkInformation;
using System.Web;
using DevExpress.Web;
using DevExpress.Data.Linq;
using System.Linq;
using DevExpress.Xpo;
using DevExpress.Data.Filtering;
using DevExpress.Data.Linq.Helpers;
using DevExpress.Web.Bootstrap;
using dortenor;
using Dortenor.classes;
using System.Data.SqlClient;
using System.Management;
using System.Web.UI;

public partial class LightMaster : System.Web.UI.MasterPage
{
    protected void Page_Load(object sender, EventArgs e)
    {
    }
}

public partial class LightMaster2 : System.Web.UI.MasterPage
{
    protected void Page_Load(object sender, EventArgs e)
    {
    }
}

public partial class MainMaster : MasterBase
{
    /// <summary>
    /// Only the first top-level node is expanded; the others keep their current state. Top-level
    /// nodes that have children, and those children, get compact Bootstrap classes; leaf top-level
    /// nodes keep their own classes.
    /// </summary>
    public void expand_all()
    {
        for (int i = 0; i < ASPxNavBar2.Nodes.Count; i++)
        {
            if (i == 0)
                ASPxNavBar2.Nodes[i].Expanded = true;
            if (ASPxNavBar2.Nodes[i].Nodes.Count > 0)
            {
                ASPxNavBar2.Nodes[i].CssClass = "p-0 m-0";
                ASPxNavBar2.Nodes[i].TextCssClass = "text-bg-secondary px-0 mx-0 fw-bold";
                foreach (BootstrapTreeViewNode item in ASPxNavBar2.Nodes[i].Nodes)
                {
                    item.CssClass = "btn p-0 m-0 border-bottom border-dark";
                    item.TextCssClass = "m-0 py-0 pl-0";
                }
            }
        }
    }

    protected void Page_Load(object sender, EventArgs e)
    {

    }

    protected void ASPxNavBar2_ItemClick(object source, NavBarItemEventArgs e)
    {
        // Any menu click drops the session's tr_id value, so a value stored there earlier does not
        // carry over into the page being opened.
        Session["tr_id"] = null;
    }

    protected void ASPxNavBar1_ItemDataBound(object source, NavBarItemEventArgs e)
    {
        // Items are matched by their string Name, and each match gets a fresh "add" URL with id=0.
        // For example, Name "5" becomes add_doc.aspx?t=5&id=0. Names with no match keep the URL
        // they were bound with.
        if (e.Item.Name == "3")
            e.Item.NavigateUrl = "pages/add_move.aspx?id=0";
        else if (e.Item.Name == "4")//adjustment
            e.Item.NavigateUrl = "pages/add_adj.aspx?id=0";
        else if (e.Item.Name == "7")
            e.Item.NavigateUrl = "pages/add_inv.aspx?id=0";
        else if (e.Item.Name == "5")
            e.Item.NavigateUrl = "pages/add_doc.aspx?t=5&id=0";
        else if (e.Item.Name == "6")
            e.Item.NavigateUrl = "pages/add_doc.aspx?t=6&id=0";
    }

    protected void ASPxNavBar2_DataBound(object sender, EventArgs e)
    {
        // Takes the text after the last "/", for example "/app/pages/list.aspx" gives "list.aspx".
        // With no "/" in the path, LastIndexOf returns -1 and the whole path is used.
        string u = Request.Path.Substring(Request.Path.LastIndexOf("/") + 1);
        BootstrapTreeView NavBar2 = ((BootstrapTreeView)sender);
        for (int i = 0; i < NavBar2.Nodes.Count; i++)
        {
            // Only top-level nodes are checked, and the first one whose URL contains the file name
            // is selected. A path ending in "/" gives an empty u, which every URL contains, so the
            // first node is selected.
            if (NavBar2.Nodes[i].NavigateUrl.Contains(u))
            {
                NavBar2.SelectedNode = NavBar2.Nodes[i];

                return;
            }

        }
    }

    protected void ASPxNavBar2_VirtualModeCreateChildren(object source, DevExpress.Web.Bootstrap.BootstrapTreeViewVirtualModeCreateChildrenEventArgs e)
    {

    }

    protected void ASPxNavBar2_ExpandedChanged(object source, DevExpress.Web.Bootstrap.BootstrapTreeViewNodeEventArgs e)
    {
        // Collapses every other top-level node, so at most one stays expanded. Child nodes are not
        // touched.
        foreach (BootstrapTreeViewNode item in ASPxNavBar2.Nodes)
        {
            if (item != e.Node)
                item.Expanded = false;
        }

    }
}

public partial class MainMaster2 : System.Web.UI.MasterPage
{
    protected void Page_Load(object sender, EventArgs e)
    {
        // Runs only on the first request. Any failure, including a missing ninth item or a failed
        // query, is swallowed and leaves the menu as bound.
        if (!IsPostBack)
            try
            {
                ASPxMenu1.DataBind();
                string v_new = get_app_ver();
                // Items[8] is the ninth menu item. It is hidden when no version comes back or when
                // the version equals the running one. Otherwise it is underlined and bolded to
                // draw attention.
                if (v_new == null || v_new == DB.fun.app_ver)
                {
                    ASPxMenu1.Items[8].Visible = false;
                }
                else
                {
                    ASPxMenu1.Items[8].ItemStyle.Font.Underline = true;
                    ASPxMenu1.Items[8].ItemStyle.Font.Bold = true;
                }

            }
            catch (Exception)
            {

            }
    }

    public static string get_app_ver()
    {
        // Takes the version from the app_notif row with action_type 1 that has the highest id.
        string s1 = "select ver from app_notif where action_type=1 order by id desc limit 1";
        DB.fun fu = ControlBase.define_db2();

        return fu.excute_query(s1);
    }


    protected void ASPxNavBar2_ItemClick(object source, BootstrapMenuItemEventArgs e)
    {
        Session["tr_id"] = null;
    }

    protected void ASPxNavBar2_ItemDataBound(object source, BootstrapMenuItemEventArgs e)
    {
        // Same name-to-URL mapping as MainMaster, but without the "5" and "6" document pages.
        if (e.Item.Name == "3")
            e.Item.NavigateUrl = "pages/add_move.aspx?id=0";
        else if (e.Item.Name == "4")//adjustment            
            e.Item.NavigateUrl = "pages/add_adj.aspx?id=0";
        else if (e.Item.Name == "7")
            e.Item.NavigateUrl = "pages/add_inv.aspx?id=0";
    }

    protected void ASPxMenu1_ItemDataBound(object source, MenuItemEventArgs e)
    {
        // Names "1" and "2" open the same bill page with t=1 or t=2, each with id=0.
        if (e.Item.Name == "1")
            e.Item.NavigateUrl = "pages/add_bill.aspx?t=1&id=0";
        else if (e.Item.Name == "2")
            e.Item.NavigateUrl = "pages/add_bill.aspx?t=2&id=0";
    }
}
