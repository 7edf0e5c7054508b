/*
 * Edits the currency prices of temporary transaction rows in tr_p_temps from a popup grid. The
 * bill id is the hidden field's raw cpVal, used both as the grid's select parameter and in the
 * updates. A callback with parameter "-1" rebinds the grid and shows the popup only when rows
 * exist. Each edit runs two updates in one transaction: one for the main currency columns and one
 * for the p_ currency columns, each limited to the current user and session.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using DevExpress.Web;

public partial class userControls_add_curr_price_tr : dortenor.ControlBase
{
    string comp_id = "0";
    string user_id = "1";
    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
        comp_id = Session["comp_id"].ToString();
        user_id = Session["user_id"].ToString();
       
        if (!IsPostBack)
        {
            reset_sessions_info();
            comp_id = Session["comp_id"].ToString();
            user_id = Session["user_id"].ToString();
            
        }
        
    }

    protected void Page_Init(Object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView_curr_list);

    }
    void refresh_gv()
    {
        // The hidden field value is passed unchanged as bill_id; it must be set before DataBind so
        // the select uses it.
        SqlDataSource1.SelectParameters["bill_id"].DefaultValue = hf_bill_id.Get("cpVal").ToString();
        ASPxGridView_curr_list.DataBind();
    }

    /// <summary>
    /// Returns an empty string for null; otherwise each single quote is doubled, so it's becomes
    /// it''s.
    /// </summary>
    private static string sql_str(object value)
    {
        return value == null ? "" : value.ToString().Replace("'", "''");
    }
   
    public event EventHandler AccountAdded;
    protected virtual void OnAccountAdded(EventArgs e)
    {
        if (AccountAdded != null)
        {
            AccountAdded(this, e);
        }
    }
    protected void ASPxCallbackPanel_add_curr_Callback(object sender, CallbackEventArgsBase e)
    {
        
        if (e.Parameter.Length > 0)
        {
            reset_sessions_info();
            comp_id = Session["comp_id"].ToString();
            user_id = Session["user_id"].ToString();
            
           
            // Only "-1" rebinds and toggles the popup; other non-empty parameters just reload the
            // session ids, and an empty parameter does nothing.
            if (e.Parameter == "-1")
            {
                refresh_gv();
                
                // An empty list leaves the popup hidden and skips focusing a row.
                if (ASPxGridView_curr_list.VisibleRowCount == 0)
                {
                    
                    pcMain_curr_list.ShowOnPageLoad = false;
                    return;
                }
                

                pcMain_curr_list.ShowOnPageLoad = true;

                ASPxGridView_curr_list.FocusedRowIndex = 0;
            }
        }

    }

    protected void ASPxGridView_curr_list_RowUpdating(object sender, DevExpress.Web.Data.ASPxDataUpdatingEventArgs e)
    {
        reset_sessions_info();
        DB.fun f = define_db();
        // Matches rows whose curr_id and curr_price equal the edited row's id and old price,
        // within this bill, user and session_id.
        string query_upd_currency ="update tr_p_temps set curr_mod=1,\r\n"+
 $@"curr_price='{sql_str(e.NewValues["price"])}'"+
 $@" where curr_id='{sql_str(e.Keys["id"])}' and curr_price='{sql_str(e.Keys["price"])}' and bill_id='{sql_str(hf_bill_id.Get("cpVal"))}'"+
 $@"
 and user_id={Session["user_id"]} and session_id='{Session["session_id"]}'";

        // Applies the same change to the p_curr_id/p_curr_price pair. Editing id 5 from 1.2 to 1.3
        // sets curr_price to 1.3 where curr_id is 5 at 1.2, and sets p_curr_price to 1.3 where
        // p_curr_id is 5 at 1.2.
        string query_upd_p_currency = "update tr_p_temps set curr_mod=1,\r\n" +
$@"p_curr_price='{sql_str(e.NewValues["price"])}'" +
$@" where p_curr_id='{sql_str(e.Keys["id"])}' and p_curr_price='{sql_str(e.Keys["price"])}' and bill_id='{sql_str(hf_bill_id.Get("cpVal"))}'" +
$@"
 and user_id={Session["user_id"]} and session_id='{Session["session_id"]}'";


        // Both statements go through one ExecuteTransaction call. A positive result cancels the
        // grid's own update, closes the editor, sets cpCurrencyUpdated for the client and rebinds.
        int i = f.ExecuteTransaction(new[] { query_upd_currency, query_upd_p_currency });
        if (i >0)
        {
            ASPxGridView_curr_list.JSProperties["cpCurrencyUpdated"] = true;
            e.Cancel = true;
            ASPxGridView_curr_list.CancelEdit();
            refresh_gv();
            
        }
    }

}
