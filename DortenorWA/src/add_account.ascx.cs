using System;
using System.Web.UI;
using DevExpress.Web;

// Code-behind of ~/userControls/add_account.ascx (the quick "add account" pop-up of the entry
// forms); its generated class is ASP.usercontrols_add_account_ascx in 002/add_account.ascx.vb.
public partial class userControls_add_account : dortenor.ControlBase
{
    string comp_id = "0";
    string user_id = "1";
    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
        comp_id = Session["comp_id"].ToString();
        user_id = Session["user_id"].ToString();
    }

    public event EventHandler AccountAdded;
    protected virtual void OnAccountAdded(EventArgs e)
    {
        if (AccountAdded != null)
        {
            AccountAdded(this, e);
        }
    }

    // A callback with a parameter adds the account named in acc_name_add under the parent chosen
    // in acc_parent_add (customers row with its generated number), closes the pop-up and tells the
    // hosting form through AccountAdded.
    protected void ASPxCallbackPanel2_Callback(object sender, CallbackEventArgsBase e)
    {
        if (e.Parameter == null || e.Parameter.Length == 0)
            return;
        reset_sessions_info();
        string name = acc_name_add.Text;
        string parent = acc_parent_add.Value == null ? "" : acc_parent_add.Value.ToString();
        string[] added = DataProvider.add_account(name, parent, define_db());
        if (added != null)
        {
            ASPxPopupControl2.ShowOnPageLoad = false;
            ASPxCallbackPanel2.JSProperties["cp_account_added"] = name;
            OnAccountAdded(EventArgs.Empty);
        }
    }
}

public partial class userControls_add_account
{
    protected global::DevExpress.Web.Bootstrap.BootstrapCallbackPanel ASPxCallbackPanel2;

    protected global::DevExpress.Web.Bootstrap.BootstrapPopupControl ASPxPopupControl2;

    protected global::DevExpress.Web.ASPxPanel ASPxPanel1;

    protected global::DevExpress.Web.ASPxHiddenField hf_comp_id;

    protected global::DevExpress.Web.Bootstrap.BootstrapTextBox acc_name_add;

    protected global::DevExpress.Web.Bootstrap.BootstrapComboBox acc_parent_add;

    protected global::DevExpress.Web.Bootstrap.BootstrapButton btn_add;

    protected global::System.Web.UI.WebControls.SqlDataSource SqlDataSource_main_accounts;
}
