/*
 * Manages a stock grid tied to company and branch values from session. Item sell prices are
 * written per unit by deleting the item/unit price row and inserting a new one in a single
 * transaction. The grid can be exported or sent to an import page. During editing, the unit combo
 * is refilled through its own callback from the row's item.
 */
using System;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Web;
using DevExpress.Web.Data;
using System.Data.SqlClient;
using dortenor;

public partial class userControls_stock_list : ControlBase
{
    /// <summary>
    /// These defaults are overwritten with session values by get_user_info on each load.
    /// </summary>
    string comp_id = "0";
    string user_id = "1";
    string br_id = "0";
    protected void Page_Load(object sender, EventArgs e)
    {
        // This runs on postbacks too, so the fields and permission are current before grid events
        // fire.
        get_user_info();
        VerifyPermission(35);
        if (!IsPostBack)
        {
            get_user_info();
            VerifyPermission(35);
            ASPxComboBox1.DataBind();
            // The first company in the combo is selected before the grid is bound.
            ASPxComboBox1.SelectedIndex = 0;


            ASPxGridView1.DataBind();
        }

    }

    void get_user_info()
    {
        reset_sessions_info();
        // Requires comp_id, user_id and br_id in session; if one is missing, ToString throws.
        comp_id = Session["comp_id"].ToString();
        user_id = Session["user_id"].ToString();
        br_id = Session["br_id"].ToString();
    }
    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, "", true);
    }




    protected void ASPxGridView1_CellEditorInitialize(object sender, ASPxGridViewEditorEventArgs e)
    {
        if (e.Column.FieldName.Equals("br_id"))
            e.Editor.Focus();
    }
    protected void ASPxGridView1_InitNewRow(object sender, DevExpress.Web.Data.ASPxDataInitNewRowEventArgs e)
    {
        // New rows start as active (1).
        e.NewValues["is_active"] = 1;
    }

    protected void ASPxGridView1_RowValidating(object sender, ASPxDataValidationEventArgs e)
    {
        // The error count goes to the client as cpError and is set to null when validation passes,
        // so an earlier count does not remain.
        if (e.Errors.Count > 0)
        {
            ASPxGridView1.JSProperties["cpError"] = e.Errors.Count.ToString();
        }
        else
        { ASPxGridView1.JSProperties["cpError"] = null; }
    }


    protected void ASPxButton1_Click(object sender, EventArgs e)
    {
    }





    protected void ASPxButton1_Click1(object sender, EventArgs e)
    {
    }
    protected void ASPxCallbackPanel1_Callback(object sender, CallbackEventArgsBase e)
    {
    }
    protected void Grid_ToolbarItemClick(object source, ASPxGridToolbarItemClickEventArgs e)
    {
        string title = "المخازن";
        switch (e.Item.Name)
        {
            case "ExportToPDF":
                DB.fun fs = new DB.fun();
                fs.export_pdf(this, ASPxGridView1, title);

                break;
            case "ExportToXLS":
                DB.fun f = new DB.fun();
                f.export_xls(ASPxGridView1, title);
                break;
            case "ExportToXLSX":
                DB.fun f1 = new DB.fun();
                f1.export_xlsx(ASPxGridView1, title);

                break;
            case "Import":
                Response.Redirect("excel_import.aspx");
                break;
        }
    }
    protected void callbackPanel_Callback(object sender, CallbackEventArgsBase e)
    {
        string cm = e.Parameter;
        int l = cm.Length;

    }
    //-------------price list sell----------------
    protected void ASPxGridView4_InitNewRow(object sender, DevExpress.Web.Data.ASPxDataInitNewRowEventArgs e)
    {
        // The focused row of ASPxGridView1 supplies the item name for the new price row.
        object[] row = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "name", "unit") as object[];
        if (row.Length != 0)
        {
            e.NewValues["item_name"] = row[0];
        }

    }
    protected void ASPxGridView1_RowInserting(object sender, ASPxDataInsertingEventArgs e)
    {
        DB.fun f = define_db();

        // The delete uses only {0} and {4}. The date is still parsed, so an unparsable date_
        // throws before anything runs.
        string sql = string.Format(@"delete from item_price where item_id={0} and unit_id={4}", sql_number(e.NewValues["item_id"]), sql_number(e.NewValues["sls_u_price"]), sql_number(e.NewValues["curr_id"]), DateTime.Parse(e.NewValues["date_"].ToString()).ToString("yyyy-MM-dd"), sql_number(e.NewValues["unit_id"]));
        // The entered price is divided by the unit's u_val and stored as an absolute value. For
        // example, price 120 with u_val 12 stores 10.
        string sql1 = string.Format(@"insert into item_price(item_id,unit_id,sls_u_price,date_,curr_id
) values({0},{4},abs({1}/(select u_val from unit_item where item_id={0} and unit_id={4})),date('{3}'),{2})", sql_number(e.NewValues["item_id"]), sql_number(e.NewValues["sls_u_price"]), sql_number(e.NewValues["curr_id"]), DateTime.Parse(e.NewValues["date_"].ToString()).ToString("yyyy-MM-dd"), sql_number(e.NewValues["unit_id"]));

        int cnt = f.ExecuteTransaction(new[] { sql, sql1 });
        // On success, the edit form is closed and the insert is marked handled, so the data source
        // does not insert again.
        if (cnt > 0)
        {
            ASPxGridView1.CancelEdit();
            (e as System.ComponentModel.CancelEventArgs).Cancel = true;
        }
    }
    protected void ASPxGridView1_RowUpdating(object sender, ASPxDataUpdatingEventArgs e)
    {
        DB.fun f = define_db();
        // An update removes the price row of the same item and unit before inserting the new
        // row for that unit.
        string sql = string.Format(@"delete from item_price where item_id={0} and unit_id={4}", sql_number(e.NewValues["item_id"]), sql_number(e.NewValues["sls_u_price"]), sql_number(e.NewValues["curr_id"]), DateTime.Parse(e.NewValues["date_"].ToString()).ToString("yyyy-MM-dd"), sql_number(e.NewValues["unit_id"]));
        // Unlike insert, update stores abs(price) with no unit division. For example, -15 is
        // stored as 15.
        string sql1 = string.Format(@"insert into item_price(item_id,unit_id,sls_u_price,date_,curr_id
) values({0},{4},abs({1}),date('{3}'),{2})", sql_number(e.NewValues["item_id"]), sql_number(e.NewValues["sls_u_price"]), sql_number(e.NewValues["curr_id"]), DateTime.Parse(e.NewValues["date_"].ToString()).ToString("yyyy-MM-dd"), sql_number(e.NewValues["unit_id"]));

        int cnt = f.ExecuteTransaction(new[] { sql, sql1 });
        if (cnt > 0)
        {
            ASPxGridView1.CancelEdit();
            (e as System.ComponentModel.CancelEventArgs).Cancel = true;
        }
    }

    /// <summary>
    /// An empty result leaves a blank spot in the SQL text where the number would go.
    /// </summary>
    private static string sql_number(object value)
    {
        if (value == null || value == DBNull.Value) return "";
        decimal d;
        return decimal.TryParse(Convert.ToString(value), out d) ? d.ToString(System.Globalization.CultureInfo.InvariantCulture) : "";
    }

    /// <summary>
    /// Both are read only in grid_CellEditorInitialize. When hasValidationErrors is true, the unit
    /// combo is filled from lastValidCountry.
    /// </summary>
    private string lastValidCountry;
    private bool hasValidationErrors;
    protected void grid_CellEditorInitialize(object sender, ASPxGridViewEditorEventArgs e)
    {
        if (e.Column.FieldName.Equals("item_id"))
        {
            e.Editor.Focus();
        }

        ASPxGridView grid = sender as ASPxGridView;
        // This applies only to the unit_id editor during editing. Its callback is hooked so the
        // client can refill it for a chosen item.
        if (grid.IsEditing && e.Column.FieldName == "unit_id")
        {
            ASPxComboBox cmbCity = e.Editor as ASPxComboBox;
            cmbCity.Callback += cmbCity_OnCallback;
            object country = grid.GetRowValues(e.VisibleIndex, "item_id");
            if (hasValidationErrors)
            {
                FillCityCombo(cmbCity, lastValidCountry);
            }
            else if (e.KeyValue != null && e.KeyValue != DBNull.Value && country != null && country != DBNull.Value)
                FillCityCombo(cmbCity, country.ToString());
            else
            {
                // New rows, or rows without an item, start with an empty unit list.
                cmbCity.DataSourceID = null;
                cmbCity.Items.Clear();
            }
        }
    }
    protected void FillCityCombo(ASPxComboBox cmb, string country)
    {
        // A null or empty item leaves the combo untouched.
        if (string.IsNullOrEmpty(country))
            return;
        cmb.DataSourceID = null;
        cmb.DataBindItems();
    }
    void cmbCity_OnCallback(object source, CallbackEventArgsBase e)
    {
        // The callback parameter carries the item id used to refill the combo.
        FillCityCombo(source as ASPxComboBox, e.Parameter);
    }

    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {

    }
}
