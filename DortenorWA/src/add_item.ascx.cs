/*
 * Adds a new item record from a popup form that has a name box and an item-type combo box.
 * BindDataSync fills the combo box with item types. The callback panel inserts the item for the
 * session's company and closes the popup when the insert affects a row. Company and user ids are
 * reloaded from session on each request and callback before use.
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
using DortenorWA.OLD_App_Code;

public partial class userControls_add_item : dortenor.ControlBase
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
            // Wires the combo box's client KeyDown to the editor_KeyDown script function; this is
            // set only on the first load.
            acc_parent_add.ClientSideEvents.KeyDown = "editor_KeyDown";
        }
        
    }

    /// <summary>
    /// Returns an empty string for null; otherwise each single quote is doubled before the text
    /// goes into a quoted SQL literal.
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
    protected void ASPxCallbackPanel2_Callback(object sender, CallbackEventArgsBase e)
    {
        
        // Any non-empty parameter triggers the insert; an empty one does nothing.
        if (e.Parameter.Length > 0)
        {
            reset_sessions_info();
            comp_id = Session["comp_id"].ToString();
            user_id = Session["user_id"].ToString();
            DB.fun f = define_db();
     
     // The branch column takes the company's lowest non-negative branch id; if the company has no
     // such branch, the subquery yields NULL.
     string insert_item = $@"insert into items(name,item_type_id,comp_id,o_br_id) values('{sql_str(acc_name_add.Text)}','{sql_str(acc_parent_add.Value.ToString())}','{comp_id}'
,(select id from branches where comp_id='{comp_id}' and id>=0 order by id limit 1))";
            int i = f.excute_query_update_del(insert_item);
            // The popup closes only when a row was inserted; otherwise it stays open.
            if (i > 0)
            {
                ASPxPopupControl2.ShowOnPageLoad = false;

            }
        }

    }
    /// <summary>
    /// Loads item types through the data access layer and binds them to the combo box, replacing
    /// the empty table created first.
    /// </summary>
    public async Task BindDataSync()
    {
        DataAccessLayer dataAccess = new DataAccessLayer();
        System.Data.DataTable dataTable = new System.Data.DataTable();

        DataTable dataTable1 = await dataAccess.GetItemType_async();
        
        dataTable = dataTable1;
        acc_parent_add.DataSource = dataTable;
        acc_parent_add.DataBind();

    }
}
