/*
 * Manages which page privileges each role holds. The radio list ASPxComboBox1 holds the selected
 * role. Its value is copied into the role_id parameter of the shared SqlDataSource_priv before the
 * master grid or the nested per-page grids are bound, so the list needs a selection before any
 * callback runs. Checkbox edits in the nested grid come in as batch or single-record updates, and
 * update_item turns each one into statements on role_privilege. A callback panel adds new roles
 * and rebinds the list and the grid. GetData is a separate static query over customers and
 * account_tree that this class never calls.
 */
using System;
using System.Configuration;
using System.Data;
using System.Linq;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.Optimization;
using DevExpress.Data;
using DevExpress.Data.Filtering;
using DevExpress.Data.Linq;
using DevExpress.Data.Linq.Helpers;
using DevExpress.Web;
using DevExpress.Web.Data;
using System.Web.Services;
using System.Globalization;

    public partial class userControls_roles : dortenor.ControlBase
    {
        #region visitor3
        /// <summary>
        /// Lists the children of account node reportsTo: customers of company comp_id filed under
        /// it, plus its child account_tree nodes. Both sets come back as one DataView ordered by
        /// acc_id. Customer ids are shifted by 1000000, so customer 5 appears as 1000005. Each row
        /// carries a fixed type label, and account rows have empty contact columns. UNION drops
        /// rows that are identical in every column.
        /// </summary>
        public static System.Data.DataView GetData(int reportsTo, object comp_id)
        {
            System.Web.UI.WebControls.SqlDataSource ds = new System.Web.UI.WebControls.SqlDataSource();
                    // The DSN name follows the request port: port 80 uses the "postgres" DSN, and
                    // port 8080 would use "Dsn=8080".
                    String connStr = "Dsn=postgres";
            int currentPort = System.Web.HttpContext.Current.Request.Url.Port;
            if (currentPort != 80)
            {
                connStr = "Dsn=" + currentPort.ToString();
            }
            ds.ConnectionString = connStr;
            // Only the provider name is read from the "connectionString" configuration entry; the
            // connection itself comes from the DSN built above.
            ds.ProviderName = ConfigurationManager.ConnectionStrings["connectionString"].ProviderName;
            // reportsTo fills both {0} and {2}, filtering the customers by acc_p_id and the
            // accounts by parent_id against the same node.
            ds.SelectCommand = String.Format(@"select a.id+1000000 acc_id,name acc_name,acc_p_id::text parent_id,
(select b.name from account_tree b where b.id = a.acc_p_id ) acc_parent, 'فرعي' acc_type,gsm phone,a.email,a.address address
from customers a where a.acc_p_id={0} and a.comp_id={1}

union
select 
id as acc_id, name as acc_name, parent_id::text,
(select b.name from account_tree b where b.id = a.parent_id ) acc_parent,'رئيسي' acc_type,'' phone,'' email,'' address
  from account_tree a where a.parent_id={2}  order by  acc_id ", reportsTo, comp_id, reportsTo);

            // With SqlDataSource's default DataSet mode, Select returns a DataView; in any other
            // mode the as-cast yields null.
            DataView view = ds.Select(DataSourceSelectArguments.Empty) as DataView;
            return view;
        }
        #endregion
        protected void Page_Load(object sender, EventArgs e)
        {
            // The list is bound and its first role selected only on the first request; after that
            // the selection comes back in view state, and every handler below reads
            // ASPxComboBox1.Value.
            if (!IsPostBack)
            {
                ASPxComboBox1.DataBind();
                this.ASPxComboBox1.SelectedIndex = 0;
            }
        }
        protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
        {
            
        
            // The grid must be rebound after the role parameter changes so the rows reflect the
            // newly chosen role.
            SqlDataSource_priv.SelectParameters["role_id"].DefaultValue = ASPxComboBox1.Value.ToString();
            ASPxGridView1.DataBind();

        }

        

        protected void ASPxGridView1_HtmlRowPrepared(object sender, ASPxGridViewTableRowEventArgs e)
        {
        }
        /// <summary>
        /// Applies each edited row of a nested grid as a separate update_item call for the
        /// currently selected role. Setting Handled tells the grid the changes were saved here, so
        /// the data source's own update is not run.
        /// </summary>
        protected void ASPxGridView2_BatchUpdate(object sender, ASPxDataBatchUpdateEventArgs e)
        {
            var gv = sender as ASPxGridView;
            string role_id = this.ASPxComboBox1.Value.ToString();
            foreach (var args in e.UpdateValues)
            {
                string page_priv_id = args.Keys[0].ToString();
                // A direct cast, so enable_ must hold a boxed int; any other type throws
                // InvalidCastException.
                int status = (int)args.NewValues["enable_"];
                update_item(role_id, page_priv_id, gv, status);
            }
            e.Handled = true;
        }

        protected void ASPxGridView2_RowUpdating(object sender, ASPxDataUpdatingEventArgs e)
        {
            
        }
               /// <summary>
               /// Sets one privilege for one role. It always deletes the role_privilege row first,
               /// and when status is 1 it inserts it again, which leaves exactly that grant in
               /// place. Both statements go through a single ExecuteTransaction call.
               /// </summary>
               private void update_item(String role_id,String page_priv_id,ASPxGridView gv,int status)
        {
            String[] x = new String[2];
            // Both ids are parsed to long before being formatted into the SQL, so a non-numeric
            // value throws a FormatException before any statement is built.
            long roleId = Convert.ToInt64(role_id, CultureInfo.InvariantCulture);
            long pagePrivId = Convert.ToInt64(page_priv_id, CultureInfo.InvariantCulture);

            // The role_id<>0 condition means rows for role 0 are never removed by this delete.
            x[0] = String.Format(CultureInfo.InvariantCulture, @"delete from role_privilege where role_id={0} and page_priv_id={1} and role_id<>0", roleId, pagePrivId);
            if (status == 1)
            {
                x[1] = String.Format(CultureInfo.InvariantCulture, @"insert into role_privilege(role_id,page_priv_id)
                values({0} ,{1})", roleId, pagePrivId);
            }
            else
            {
                // For any status other than 1, the second statement repeats the delete, so the
                // transaction still gets two statements.
                x[1] = x[0];

            }
            DB.fun db = define_db();
            int result = db.ExecuteTransaction(x);
            return ;
        }

        protected void ASPxGridView1_DataBinding(object sender, EventArgs e)
        {
        }

        protected void ASPxGridView2_RowUpdating1(object sender, ASPxDataUpdatingEventArgs e)
        {
        }

        protected void ASPxGridView2_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
        {
            var gv = sender as ASPxGridView;
        }

        /// <summary>
        /// Binds the nested privilege grid inside each master row's priv_det cell. The shared data
        /// source's page_id and role_id parameters are overwritten with that row's key before each
        /// bind, so every nested grid selects only its own page's privileges. The parameters must
        /// be set before chart.DataBind.
        /// </summary>
        protected void ASPxGridView1_HtmlDataCellPrepared(object sender, ASPxGridViewTableDataCellEventArgs e)
        {
            // Check if the processed column is the unbound column 
            int page_id = Convert.ToInt32(e.GetValue("id"));
            if (e.DataColumn.Name != "priv_det") return;
            var gv = sender as ASPxGridView;
            var chart = (ASPxGridView)gv.FindRowCellTemplateControlByKey(e.KeyValue, (GridViewDataColumn)gv.Columns["priv_det"], "ASPxGridView2");
              SqlDataSource_priv.SelectParameters["page_id"].DefaultValue = e.KeyValue.ToString();
              SqlDataSource_priv.SelectParameters["role_id"].DefaultValue = this.ASPxComboBox1.Value.ToString();
              chart.DataBind();

        }

        /// <summary>
        /// Records the detail row's page key in Session["page_id"] and points the privilege data
        /// source at the selected role before the detail grid selects its data.
        /// </summary>
        protected void detailGrid_DataSelect(object sender, EventArgs e)
        {
            var gv = sender as ASPxVerticalGrid;
             Session["page_id"] = ASPxGridView.GetDetailRowKeyValue(gv).ToString();
             SqlDataSource_priv.SelectParameters["role_id"].DefaultValue = this.ASPxComboBox1.Value.ToString();


        }

        /// <summary>
        /// Saves a single edited record through update_item, then cancels the grid's default update
        /// so the data source does not write it a second time.
        /// </summary>
        protected void ASPxGridView2_RecordUpdating(object sender, ASPxDataUpdatingEventArgs e)
        {
            string role_id= this.ASPxComboBox1.Value.ToString();
            string page_priv_id = e.Keys[0].ToString();
            var gv = sender as ASPxGridView;
            int status = (int)e.NewValues["enable_"];
            update_item(role_id, page_priv_id, gv, status);
            e.Cancel = true;
        }

        protected void btOK_Click(object sender, EventArgs e)
        {
            pcLogin.ShowOnPageLoad = false;  
        }

        /// <summary>
        /// The client sends one of three parameters. "customsave" inserts a role named from
        /// tbLogin, doubling any single quotes, then rebinds the list and grid, closes the popup
        /// and sets cpRefresh for the client script to read. "0" rebinds the grid for the selected
        /// role. "refresh" also rebinds the role list and collapses the grid.
        /// </summary>
        protected void ASPxCallbackPanel1_Callback(object sender, CallbackEventArgsBase e)
        {
            if (e.Parameter == "customsave")
            {
                string name = this.tbLogin.Text;
                DB.fun db = define_db();
                string x = "insert into roles(name) values('" + (name ?? "").Replace("'", "''") + "')";

                db.excute_query_update_del(x);
                ASPxComboBox1.DataBind();
                ASPxGridView1.DataBind();
                Session["role_tab_active"] = 1;
                pcLogin.ShowOnPageLoad = false;
                ASPxCallbackPanel1.JSProperties["cpRefresh"] = true;
            }
            else if (e.Parameter == "0")
            {


                this.SqlDataSource_priv.SelectParameters["role_id"].DefaultValue = this.ASPxComboBox1.Value.ToString();
                ASPxGridView1.DataBind();
            }
            else if (e.Parameter == "refresh")
            {
                ASPxComboBox1.DataBind();
                this.SqlDataSource_priv.SelectParameters["role_id"].DefaultValue = this.ASPxComboBox1.Value.ToString();
                ASPxGridView1.DataBind();
                ASPxGridView1.CollapseAll();
                ASPxGridView1.CollapseAll();
            }


        }

        /// <summary>
        /// Expands the detail row of every row as it is created, which makes
        /// DetailRowExpandedChanged bind each nested grid.
        /// </summary>
        protected void ASPxGridView1_HtmlRowCreated(object sender, ASPxGridViewTableRowEventArgs e)
        {
            ASPxGridView1.DetailRows.ExpandRowByKey(e.KeyValue);
        }

        protected void ASPxGridView1_DetailRowExpandedChanged(object sender, ASPxGridViewDetailRowEventArgs e)
        {
            // Returns null when the template has no ASPxGridView named ASPxGridView2, and the bind
            // is then skipped.
            var x = ASPxGridView1.FindDetailRowTemplateControl(e.VisibleIndex, "ASPxGridView2") as ASPxGridView;

            if (x != null) x.DataBind();
        }
    }
