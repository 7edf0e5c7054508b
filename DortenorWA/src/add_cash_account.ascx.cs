using System;
using DevExpress.Web;

// Code-behind of ~/userControls/add_cash_account.ascx (the cash-fund chooser pop-up of the entry
// forms), absent from the first commit; its generated class is 002/add_cash_account.ascx.vb.
public partial class userControls_add_cash_account : dortenor.ControlBase
{
    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
    }

    // An empty parameter refreshes the fund list; "add" first adds the fund typed in account_money
    // (a customers row under 121, the cash funds) with its generated number.
    protected void ASPxCallbackPanel_add_cash_Callback(object sender, CallbackEventArgsBase e)
    {
        string name = (account_money.Text ?? "").Trim();
        if (e.Parameter == "add" && name.Length > 0)
        {
            DB.fun db = define_db();
            if (db.get_account_id(name, Session["comp_id"].ToString()) == null)
                DataProvider.add_account(name, "121", db);
            account_money.Text = "";
            ASPxRadioButtonList1.Value = name;
        }
        ASPxRadioButtonList1.DataBind();
    }
}

public partial class userControls_add_cash_account
{
    protected global::DevExpress.Web.Bootstrap.BootstrapCallbackPanel ASPxCallbackPanel_add_cash;

    protected global::DevExpress.Web.Bootstrap.BootstrapPopupControl ASPxPopupControl_cash;

    protected global::DevExpress.Web.ASPxPanel Panel1;

    protected global::DevExpress.Web.Bootstrap.BootstrapRadioButtonList ASPxRadioButtonList1;

    protected global::DevExpress.Web.Bootstrap.BootstrapButtonEdit account_money;

    protected global::System.Web.UI.WebControls.SqlDataSource SqlDataSource_account_money;
}
