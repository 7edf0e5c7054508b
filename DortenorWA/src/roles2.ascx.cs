/*
 * Edits role privileges as a matrix. BootstrapGridView1 lists the roles, and the focused role's id
 * is kept in Session["role_id2"]; get_selected_role_id reads it back, or "-1" when nothing is
 * stored. ASPxGridView1 shows one row per page with four privilege columns, p1 to p4, bound
 * through SqlDataSource_priv with the stored role. Batch edits turn each row's four flags into
 * delete/insert pairs on role_privilege. The callback panel switches roles when the client sends
 * "0" and rebinds the grid on "refresh" or "customsave". The column caption shows the focused
 * role's name.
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
using System.Collections.Specialized;
using System.Collections.Generic;
using DevExpress.Web.Bootstrap;
using System.Globalization;

    public partial class userControls_roles2 : dortenor.ControlBase
    {
        #region visitor3
        /// <summary>
        /// Lists the children of account node reportsTo: customers of company comp_id plus child
        /// account_tree nodes, in one DataView ordered by acc_id. Customer ids are shifted by
        /// 1000000, so customer 5 becomes 1000005. The DSN is "postgres" on port 80 and otherwise
        /// named after the port.
        /// </summary>
        public static System.Data.DataView GetData(int reportsTo, object comp_id)
        {
            System.Web.UI.WebControls.SqlDataSource ds = new System.Web.UI.WebControls.SqlDataSource();
                    String connStr = "Dsn=postgres";
            int currentPort = System.Web.HttpContext.Current.Request.Url.Port;
            if (currentPort != 80)
            {
                connStr = "Dsn=" + currentPort.ToString();
            }
            ds.ConnectionString = connStr;
            ds.ProviderName = ConfigurationManager.ConnectionStrings["connectionString"].ProviderName;
            ds.SelectCommand = String.Format(@"select a.id+1000000 acc_id,name acc_name,acc_p_id::text parent_id,
(select b.name from account_tree b where b.id = a.acc_p_id ) acc_parent, 'فرعي' acc_type,gsm phone,a.email,a.address address
from customers a where a.acc_p_id={0} and a.comp_id={1}

union
select 
id as acc_id, name as acc_name, parent_id::text,
(select b.name from account_tree b where b.id = a.parent_id ) acc_parent,'رئيسي' acc_type,'' phone,'' email,'' address
  from account_tree a where a.parent_id={2}  order by  acc_id ", reportsTo, comp_id, reportsTo);

            DataView view = ds.Select(DataSourceSelectArguments.Empty) as DataView;
            return view;
        }
        #endregion
        /// <summary>
        /// Runs on every request, postbacks included, so the role grid is bound before its focused
        /// row is read for the caption.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            BootstrapGridView1.DataBind();

            ((GridViewColumn)ASPxGridView1.Columns["priv_col"]).Caption ="صلاحيات : "+ BootstrapGridView1.GetRowValues(BootstrapGridView1.FocusedRowIndex, new string[] { "name" }).ToString();

        }
        /// <summary>
        /// Applies the shared grid helpers during Init, which runs before Load and before any
        /// callback handler.
        /// </summary>
        protected void Page_Init(object sender, EventArgs e)
        {
            GridViewFeaturesHelper.SetupGlobalGridViewBehavior(this.ASPxGridView1, "", false);
            GridViewFeaturesHelper.SetupGlobalCommandText(this.ASPxGridView1);
        }
        /// <summary>
        /// Puts focus on the name editor and gives every text-box editor the client-side KeyDown
        /// handler editor_KeyDown. Editors that are not ASPxTextBox get only the focus step, and
        /// only when their field is name.
        /// </summary>
        protected void BootstrapGridView1_CellEditorInitialize(object sender, ASPxGridViewEditorEventArgs e)
        {

            if (e.Column.FieldName.Equals("name"))
                e.Editor.Focus();

            ASPxTextBox textBox = e.Editor as ASPxTextBox;

            if (textBox == null)
                return;

            textBox.ClientSideEvents.KeyDown = "editor_KeyDown";
        }
        /// <summary>
        /// Rebinds the privilege grid for the role stored in session. It sets the role_id
        /// parameter, while the callback panel sets role_id2.
        /// </summary>
        protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
        {



            this.SqlDataSource_priv.SelectParameters["role_id"].DefaultValue = get_selected_role_id();
            ASPxGridView1.DataBind();

        }



        protected void ASPxGridView1_HtmlRowPrepared(object sender, ASPxGridViewTableRowEventArgs e)
        {
        }
        /// <summary>
        /// Returns the role stored by the role grid, or "-1" when the session holds nothing yet.
        /// The session value may be a string or the raw id object, and ToString covers both.
        /// </summary>
        public string get_selected_role_id()
        {
            if (Session["role_id2"] != null)
            {
                return Session["role_id2"].ToString();
            }
            return "-1";
        }
        /// <summary>
        /// Writes each edited page row back for the stored role, then sets Handled so the grid
        /// skips its own data-source update.
        /// </summary>
        protected void ASPxGridView1_BatchUpdate(object sender, ASPxDataBatchUpdateEventArgs e)
        {
            var gv = sender as BootstrapGridView;
            string role_id = get_selected_role_id();
            foreach (var args in e.UpdateValues)
            {
                string page_priv_id = args.Keys[0].ToString();
                update_item(role_id, args.NewValues, args.Keys);
            }
            e.Handled = true;
        }

        protected void ASPxGridView2_RowUpdating(object sender, ASPxDataUpdatingEventArgs e)
        {

        }
        /// <summary>
        /// Saves one page row's four privilege flags. For i from 1 to 4, flag p_i sits at x[i+1]
        /// and maps to priv_id i; for i = 3, x[4] is p3. Each privilege's page_privilege row is
        /// deleted, then inserted again when its flag is 1. Each i runs in its own transaction, so
        /// one row causes four transactions.
        /// </summary>
        private void update_item(String role_id, OrderedDictionary NewValues, OrderedDictionary Keys)
        {
           object[] x = new object[6];
            // The page id comes from the key field "id", not from the first key position.
            x[0] = Convert.ToInt64(Keys["id"], CultureInfo.InvariantCulture);
            x[1] = Convert.ToInt64(role_id, CultureInfo.InvariantCulture);
            x[2] = NewValues["p1"];
            x[3] = NewValues["p2"];
            x[4] = NewValues["p3"];
            x[5] = NewValues["p4"];
            string[] y= new String[2];
            int result = 0;
            for (int i = 1; i <= 4; i++)
            {
                // The page_privilege id is looked up by page and priv_id inside the SQL, so a page
                // without that privilege affects no rows. Rows for role 0 are never deleted.
                y[0] = String.Format(CultureInfo.InvariantCulture, @"delete from role_privilege where role_id={1} 
        and page_priv_id=(select id from page_privilege where page_id={0} and priv_id={2}) 
        and role_id<>0", x[0], x[1], i);
                // Convert.ToInt32 turns a null flag into 0, so a missing value, like -1 or 0,
                // takes the delete-only branch.
                if (Convert.ToInt32(x[i + 1], CultureInfo.InvariantCulture) == 1)
                {
                    y[1] = String.Format(CultureInfo.InvariantCulture, @"insert into role_privilege(role_id,page_priv_id)
                values({1} ,(select id from page_privilege where page_id={0} and priv_id={2}))", x[0], x[1], i);

                }
                else
                {

              
                    y[1] = y[0];

                }
                DB.fun db = define_db();
                result = db.ExecuteTransaction(y);

            }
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
        /// Each of the four privilege columns holding -1 for a row has its cell hidden, disabled
        /// and given the bg-warning class, so that privilege cannot be edited for that page.
        /// </summary>
        protected void ASPxGridView1_HtmlDataCellPrepared(object sender, ASPxGridViewTableDataCellEventArgs e)
        {
            var gv = sender as BootstrapGridView;
            if (e.DataColumn.FieldName == "p1" && Convert.ToInt32(e.GetValue("p1")) == -1)
            {
                e.Cell.Visible = false;
                e.Cell.Enabled = false;
                e.Cell.CssClass = "bg-warning";
            }
            if (e.DataColumn.FieldName == "p2" && Convert.ToInt32(e.GetValue("p2")) == -1)
            {
                e.Cell.Visible = false;
                e.Cell.Enabled = false;
                e.Cell.CssClass = "bg-warning";
            }
            if (e.DataColumn.FieldName == "p3" && Convert.ToInt32(e.GetValue("p3")) == -1)
            {
                e.Cell.Visible = false;
                e.Cell.Enabled = false;
                e.Cell.CssClass = "bg-warning";
            }
            if (e.DataColumn.FieldName == "p4" && Convert.ToInt32(e.GetValue("p4")) == -1)
            {
                e.Cell.Visible = false;
                e.Cell.Enabled = false;
                e.Cell.CssClass = "bg-warning";
            }

        }

        protected void detailGrid_DataSelect(object sender, EventArgs e)
        {
        }

        protected void ASPxGridView2_RecordUpdating(object sender, ASPxDataUpdatingEventArgs e)
        {
            string role_id = get_selected_role_id();
            string page_priv_id = e.Keys[0].ToString();
            var gv = sender as ASPxGridView;
            int status = (int)e.NewValues["enable_"];
            e.Cancel = true;
        }

        protected void btOK_Click(object sender, EventArgs e)
        {
        }

        protected void ASPxCallbackPanel1_Callback(object sender, CallbackEventArgsBase e)
        {
            if (e.Parameter == "customsave")
            {
                DB.fun db = define_db();
                this.ASPxGridView1.DataBind();
                Session["role_tab_active"] = 1;
                ASPxCallbackPanel1.JSProperties["cpRefresh"] = true;
            }
            else if (e.Parameter == "0")
            {


                // GetRowValues with a single field name returns that field's value for the focused
                // role row.
                String row_val = BootstrapGridView1.GetRowValues(BootstrapGridView1.FocusedRowIndex,
                           new string[] { "id" }).ToString();
                Session["role_id2"] = row_val;
                String name= BootstrapGridView1.GetRowValues(BootstrapGridView1.FocusedRowIndex,
                           new string[] { "name" }).ToString();
                
                
                // The selected role goes to both the session and the role_id2 parameter before the
                // rebind, so later refreshes and updates use the same role.
                this.SqlDataSource_priv.SelectParameters["role_id2"].DefaultValue = row_val;
                ASPxGridView1.DataBind();
                ((GridViewColumn)ASPxGridView1.Columns["priv_col"]).Caption = "صلاحيات : " + name;
            }
            else if (e.Parameter == "refresh")
            {

                // On refresh the grid is rebound for the role kept in session.
                this.SqlDataSource_priv.SelectParameters["role_id2"].DefaultValue = get_selected_role_id();
                ASPxGridView1.DataBind();
                ASPxGridView1.CollapseAll();
                ASPxGridView1.CollapseAll();
            }


        }

        protected void ASPxGridView1_HtmlRowCreated(object sender, ASPxGridViewTableRowEventArgs e)
        {
            // Expands the detail row of every row as it is created.
            ASPxGridView1.DetailRows.ExpandRowByKey(e.KeyValue);
        }
        protected void ASPxGridView1_DetailRowExpandedChanged(object sender, ASPxGridViewDetailRowEventArgs e)
        {
            // The detail template control is looked up as an ASPxVerticalGrid, and the cast yields
            // null for any other type.
            var x = ASPxGridView1.FindDetailRowTemplateControl(e.VisibleIndex, "ASPxGridView2") as ASPxVerticalGrid;

            if (x != null) x.DataBind();
        }

        /// <summary>
        /// Overrides merging only for page_group. At visible index 0, all vertically adjacent cells
        /// merge. At index 1, only adjacent pairs starting on an even row merge, so rows 0 and 1
        /// merge but rows 1 and 2 do not. Because Handled is set, page_group cells in any other
        /// position never merge.
        /// </summary>
        protected void ASPxGridView1_CustomCellMerge(object sender, BootstrapGridViewCustomCellMergeEventArgs e)
        {
            if (e.Column.FieldName.Equals("page_group"))
            {
                if (e.Column.VisibleIndex == 0) e.Merge = true;
                else if (e.Column.VisibleIndex == 1 && (e.RowVisibleIndex2 - e.RowVisibleIndex1) == 1 && e.RowVisibleIndex1 % 2 == 0) e.Merge = true;
                e.Handled = true;
            }
        }
        /// <summary>
        /// Stores the focused role's id object in session just before the role grid selects its
        /// data. Other handlers read it back through get_selected_role_id.
        /// </summary>
        protected void BootstrapGridView1_BeforePerformDataSelect(object sender, EventArgs e)
        {
            
            Session["role_id2"] = BootstrapGridView1.GetRowValues(BootstrapGridView1.FocusedRowIndex,
                            new string[] { "id" });
        }
    }
