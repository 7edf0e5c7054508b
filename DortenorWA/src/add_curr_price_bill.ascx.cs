/*
 * Lets the user edit the currency prices stored on a bill, inside a popup grid. get_bill_id picks
 * the bill id from one of two session keys, depending on the hidden field's cpVal. refresh_gv and
 * BindDataSync both load the grid with that id, and the row-updating handler uses it to limit its
 * update. A callback with parameter "-1" reloads the grid and shows the popup only when rows
 * exist. Each edit is written straight to the bills table, and the grid's own update is cancelled.
 */
using System;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using DevExpress.Web;
using System.Threading.Tasks;

public partial class userControls_add_curr_price_bill : dortenor.ControlBase
{
    /// <summary>
    /// Company and user ids; the literals only hold until Page_Load or a callback reloads them from
    /// session.
    /// </summary>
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
        // The SqlDataSource reads bill_id from this default, so it has to be set before DataBind
        // or the select runs with whatever value the parameter held before.
        SqlDataSource1.SelectParameters["bill_id"].DefaultValue = get_bill_id();
        ASPxGridView_curr_list.DataBind();
    }

    /// <summary>
    /// Maps the hidden field's cpVal to a bill id: "1" or "2" reads Session["bill_tr_id"], "11" or
    /// "21" reads Session["adj2_tr_id"], and any other value gives "0". For example, cpVal "21"
    /// returns the adj2_tr_id held in session.
    /// </summary>
    private string get_bill_id()
    {
        string bill_id = "0";
        if (hf_bill_id.Get("cpVal").ToString() == "1" || hf_bill_id.Get("cpVal").ToString() == "2")
        {
            bill_id = Session["bill_tr_id"].ToString();
        }

        else if (hf_bill_id.Get("cpVal").ToString() == "11" || hf_bill_id.Get("cpVal").ToString() == "21")
        {
            bill_id = Session["adj2_tr_id"].ToString();
        }
        return bill_id;

    }

    /// <summary>
    /// Returns an empty string for null; otherwise returns the text with each single quote doubled,
    /// so it's becomes it''s inside a quoted SQL literal.
    /// </summary>
    private static string sql_str(object value)
    {
        return value == null ? "" : value.ToString().Replace("'", "''");
    }
   
    public event EventHandler AccountAdded;
    /// <summary>
    /// Raises AccountAdded only when at least one handler is attached.
    /// </summary>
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
            
           
            // Only "-1" reloads the grid; any other non-empty parameter just refreshes the
            // session-derived ids.
            if (e.Parameter == "-1")
            {
                refresh_gv();
                
                // With no currency rows there is nothing to edit, so the popup is kept hidden and
                // the method stops here.
                if (ASPxGridView_curr_list.VisibleRowCount == 0)
                {
                    
                    pcMain_curr_list.ShowOnPageLoad = false;
                    return;
                }
                

                pcMain_curr_list.ShowOnPageLoad = true;

                // Puts focus on the first row of the freshly bound list.
                ASPxGridView_curr_list.FocusedRowIndex = 0;
            }
        }

    }

    protected void ASPxGridView_curr_list_RowUpdating(object sender, DevExpress.Web.Data.ASPxDataUpdatingEventArgs e)
    {
        reset_sessions_info();
        DB.fun f = define_db();
        // Sets the new price and marks curr_mod only on rows of this bill and this session user
        // whose curr_id and current price match the edited row's keys, so rows with the same
        // currency at another price are left alone.
        string query_upd_currency ="update bills set curr_mod=1,\r\n"+
 $@"curr_price='{sql_str(e.NewValues["price"])}'"+
 $@" where curr_id='{sql_str(e.Keys["id"])}' and curr_price='{sql_str(e.Keys["price"])}' and id={get_bill_id()}"+
 $@"
 and user_id={Session["user_id"]} ";

 

 
        int i = f.ExecuteTransaction(new[] { query_upd_currency});
        // On a positive result the grid's own update is cancelled and the editor closed, because
        // the row was already written here, and cpCurrencyUpdated tells client script about the
        // change. On zero or less the editor stays open.
        if (i >0)
        {
            ASPxGridView_curr_list.JSProperties["cpCurrencyUpdated"] = true;
            e.Cancel = true;
            ASPxGridView_curr_list.CancelEdit();
            refresh_gv();
            
        }
    }

    /// <summary>
    /// Loads the bill's currency rows through the data access layer for the same get_bill_id value
    /// and binds them as the grid's DataSource, without going through SqlDataSource1.
    /// </summary>
    public async Task BindDataSync()
    {
        DortenorWA.OLD_App_Code.DataAccessLayer dataAccess = new DortenorWA.OLD_App_Code.DataAccessLayer();
        System.Data.DataTable dataTable = new System.Data.DataTable();
        DataTable dataTable1 = await dataAccess.GetBillCurr_async(get_bill_id());
        dataTable = dataTable1;
        ASPxGridView_curr_list.DataSource = dataTable;
        ASPxGridView_curr_list.DataBind();

    }
    
}
