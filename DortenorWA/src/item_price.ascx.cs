/*
 * Maintains item sale prices per unit. On the first load, Page_Load picks the first company and
 * binds the price grid. Grid inserts and updates both go through save_price, which replaces the
 * item/unit row in item_price and appends to item_price_history. Once rows are written, the grid's
 * own save is cancelled and the edit form closes. A callback carrying an item id rebinds the
 * history grid, which refuses inserts, updates and deletes. The unit editor is refilled from the
 * row's item.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Web;
using DevExpress.Web.Data;
using dortenor;

/// <summary>
/// Item sale prices (~/userControls/item_price.ascx): ASPxGridView1 lists the current price of each
/// item and unit (item_price); a new price replaces the old one and is also written to
/// item_price_history, which the "old prices" pop-up (ASPxGridView4) lists.
/// </summary>
public partial class userControls_item_price : ControlBase
{
    protected DevExpress.Web.Bootstrap.BootstrapCallbackPanel ASPxCallbackPanel1;
    protected DevExpress.Web.Bootstrap.BootstrapPopupControl popup;
    protected DevExpress.Web.Bootstrap.BootstrapCallbackPanel callbackPanel;
    protected ASPxHiddenField hf;
    protected DevExpress.Web.Bootstrap.BootstrapGridView ASPxGridView4;
    protected SqlDataSource SqlDataSource_unit_item;
    protected ASPxGridViewExporter Exporter;
    protected DevExpress.Web.Bootstrap.BootstrapComboBox ASPxComboBox1;
    protected SqlDataSource SqlDataSource_comps;
    protected userControls_fab1 fab1;
    protected DevExpress.Web.Bootstrap.BootstrapGridView ASPxGridView1;
    protected SqlDataSource SqlDataSource_items;
    protected SqlDataSource SqlDataSource1;
    protected SqlDataSource SqlDataSource_currency;
    protected SqlDataSource SqlDataSource_units;

    /// <summary>
    /// Overwritten from the session by get_user_info on each load.
    /// </summary>
    string comp_id = "0";
    string user_id = "1";

    protected void Page_Load(object sender, EventArgs e)
    {
        get_user_info();
        VerifyPermission(10);
        if (!IsPostBack)
        {
            ASPxComboBox1.DataBind();
            ASPxComboBox1.SelectedIndex = 0;
            ASPxGridView1.DataBind();
        }
    }

    /// <summary>
    /// Session comp_id and user_id must both be set; a missing one makes ToString throw.
    /// </summary>
    void get_user_info()
    {
        reset_sessions_info();
        comp_id = Session["comp_id"].ToString();
        user_id = Session["user_id"].ToString();
    }

    protected void ASPxCallbackPanel1_Callback(object sender, CallbackEventArgsBase e)
    {
        ASPxGridView1.DataBind();
    }

    // "item id;" from the old-prices link: the pop-up grid lists that item's price history.
    protected void callbackPanel_Callback(object sender, CallbackEventArgsBase e)
    {
        // Only the text before the first ';' is used. A non-numeric id becomes 0 and is passed to
        // the history query as the item.
        string item_id = e.Parameter.Split(';')[0];
        int id;
        SqlDataSource_unit_item.SelectParameters["item_id"].DefaultValue = int.TryParse(item_id, out id) ? id.ToString() : "0";
        ASPxGridView4.DataBind();
    }

    protected void Grid_ToolbarItemClick(object source, ASPxGridToolbarItemClickEventArgs e)
    {
        string title = "أسعار البيع";
        DB.fun f = define_db();
        switch (e.Item.Name)
        {
            case "ExportToPDF":
                f.export_pdf(this, ASPxGridView1, title);
                break;
            case "ExportToXLSX":
                f.export_xlsx(ASPxGridView1, title);
                break;
        }
    }

    protected void ASPxGridView1_InitNewRow(object sender, ASPxDataInitNewRowEventArgs e)
    {
        e.NewValues["date_"] = DateTime.Today;
        e.NewValues["curr_id"] = 0;
    }

    protected void ASPxGridView1_RowValidating(object sender, ASPxDataValidationEventArgs e)
    {
        // cpError carries the error count to the client, or is cleared when the row is valid.
        if (e.Errors.Count > 0)
            ASPxGridView1.JSProperties["cpError"] = e.Errors.Count.ToString();
        else
            ASPxGridView1.JSProperties["cpError"] = null;
    }

    protected void ASPxGridView1_RowInserting(object sender, ASPxDataInsertingEventArgs e)
    {
        // When rows were written, the form closes and the default insert is cancelled. On a
        // failure (−1), the form stays open with cpError set by execute.
        if (save_price(e.NewValues) > 0)
        {
            ASPxGridView1.CancelEdit();
            (e as System.ComponentModel.CancelEventArgs).Cancel = true;
        }
    }

    protected void ASPxGridView1_RowUpdating(object sender, ASPxDataUpdatingEventArgs e)
    {
        if (save_price(e.NewValues) > 0)
        {
            ASPxGridView1.CancelEdit();
            (e as System.ComponentModel.CancelEventArgs).Cancel = true;
        }
    }

    // The price is entered for the chosen unit and kept per base unit (divided by the unit's u_val),
    // replacing the item/unit's current price; the history keeps every price entered.
    int save_price(System.Collections.Specialized.OrderedDictionary values)
    {
        // A missing or unparsable date becomes today, and any time part is dropped.
        object date = values["date_"];
        DateTime d;
        var args = new Dictionary<string, object>
        {
            { "item_id", values["item_id"] },
            { "unit_id", values["unit_id"] },
            { "price", values["sls_u_price"] },
            { "curr_id", values["curr_id"] ?? 0 },
            { "date_", date != null && DateTime.TryParse(date.ToString(), out d) ? d.Date : DateTime.Today },
        };
        // The u_val of the item's unit, or 1 when unit_item has no row. A price of 30 for a unit
        // of 12 is stored as 2.5, and abs turns a negative entry positive.
        const string u_val = "COALESCE((select u_val from unit_item where item_id=@item_id::integer and unit_id=@unit_id::integer limit 1),1)";
        // The delete runs first, so one current price is kept per item and unit.
        return execute(new[] {
            "delete from item_price where item_id=@item_id::integer and unit_id=@unit_id::integer",
            "insert into item_price(item_id,unit_id,sls_u_price,date_,curr_id) values(@item_id::integer,@unit_id::integer,abs(@price::numeric/" + u_val + "),@date_,@curr_id::integer)",
            "insert into item_price_history(item_id,unit_id,sls_u_price,date_,curr_id) values(@item_id::integer,@unit_id::integer,abs(@price::numeric/" + u_val + "),@date_,@curr_id::integer)",
        }, args);
    }

    int execute(string[] sqls, Dictionary<string, object> args)
    {
        try
        {
            // Empty strings become null parameters, so the ::integer casts get null instead of
            // failing on ''. Any exception is sent to the client as cpError and reported as −1.
            return define_db().exec(sqls,
                args.Select(a => DB.fun.p(a.Key, a.Value == null || a.Value.ToString() == "" ? null : a.Value)).ToArray());
        }
        catch (Exception ex)
        {
            ASPxGridView1.JSProperties["cpError"] = ex.Message;
            return -1;
        }
    }

    // The unit combo lists the units of the row's item.
    protected void grid_CellEditorInitialize(object sender, ASPxGridViewEditorEventArgs e)
    {
        if (e.Column.FieldName.Equals("item_id"))
            e.Editor.Focus();
        ASPxGridView grid = sender as ASPxGridView;
        // Only in edit mode: the unit combo is hooked to refill on its own callback. For an
        // existing row, it is filled at once with that item's units.
        if (grid.IsEditing && e.Column.FieldName == "unit_id")
        {
            ASPxComboBox cmb = e.Editor as ASPxComboBox;
            cmb.Callback += cmb_units_OnCallback;
            object item = grid.GetRowValues(e.VisibleIndex, "item_id");
            if (e.KeyValue != null && e.KeyValue != DBNull.Value && item != null && item != DBNull.Value)
                fill_units(cmb, item.ToString());
        }
    }

    void fill_units(ASPxComboBox cmb, string item_id)
    {
        int id;
        // A non-numeric item id leaves the combo as it is.
        if (!int.TryParse(item_id, out id))
            return;
        SqlDataSource_units.SelectParameters["item_id"].DefaultValue = id.ToString();
        cmb.DataSourceID = "SqlDataSource_units";
        cmb.DataBindItems();
    }

    void cmb_units_OnCallback(object source, CallbackEventArgsBase e)
    {
        fill_units(source as ASPxComboBox, e.Parameter);
    }

    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
    }

    //-------------old prices (read only)----------------
    protected void ASPxGridView4_CellEditorInitialize(object sender, ASPxGridViewEditorEventArgs e)
    {
    }

    protected void ASPxGridView4_InitNewRow(object sender, ASPxDataInitNewRowEventArgs e)
    {
        // Prefills the history row with the name from the price grid's focused row.
        object[] row = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "name", "unit_id") as object[];
        if (row != null && row.Length != 0)
            e.NewValues["item_name"] = row[0];
    }

    /// <summary>
    /// History is read only: the insert is cancelled and the form closed.
    /// </summary>
    protected void ASPxGridView4_RowInserting(object sender, ASPxDataInsertingEventArgs e)
    {
        (e as System.ComponentModel.CancelEventArgs).Cancel = true;
        ASPxGridView4.CancelEdit();
    }

    protected void ASPxGridView4_RowUpdating(object sender, ASPxDataUpdatingEventArgs e)
    {
        (e as System.ComponentModel.CancelEventArgs).Cancel = true;
        ASPxGridView4.CancelEdit();
    }

    protected void ASPxGridView4_RowDeleting(object sender, ASPxDataDeletingEventArgs e)
    {
        (e as System.ComponentModel.CancelEventArgs).Cancel = true;
    }
}
