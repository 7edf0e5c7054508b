using System;
using System.Web;
using System.Web.UI;
using DevExpress.Web;
using DevExpress.Web.Bootstrap;

// Users, role privileges (roles2) and companies/branches tabs of /pages/users.aspx.
public partial class userControls_user_setting : dortenor.ControlBase
{
    protected void Page_Load(object sender, EventArgs e)
    {
        // roles2 keeps its tab (1) open after saving privileges.
        if (!IsPostBack && Session["role_tab_active"] != null)
        {
            int tab;
            if (int.TryParse(Session["role_tab_active"].ToString(), out tab))
                ASPxPageControl1.ActiveTabIndex = tab;
        }
    }

    protected void ASPxPageControl1_ActiveTabChanging1(object source, TabControlCancelEventArgs e)
    {
        Session["role_tab_active"] = null;
    }
}
