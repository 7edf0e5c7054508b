/*
 * Edits currencies in one grid and the exchange rates of a selected currency in a second grid. The
 * selected currency is kept in Session["curr_id_rates"]. It is copied into SqlDataSource2's
 * curr_id parameter on each load, on the first data bind and on each custom callback, so the rates
 * grid, the new-rate defaults and the log entries all refer to the same currency.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Web;
using DevExpress.Web.Data;
using DevExpress.Web.Bootstrap;

// Currencies (SqlDataSource1) and their exchange rates (SqlDataSource2), page 14.
public partial class userControls_currency : dortenor.ControlBase
{
    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
        // Set before any binding, so the rates grid queries the currency chosen on an earlier
        // request.
        SqlDataSource2.SelectParameters["curr_id"].DefaultValue = get_selected_curr_id();
    }

    // The currency whose rates the second grid lists: set by the grid's custom callback (the focused
    // currency), kept in Session; -1 lists none.
    string get_selected_curr_id()
    {
        return Session["curr_id_rates"] != null ? Session["curr_id_rates"].ToString() : "-1";
    }

    protected void ASPxGridView1_CellEditorInitialize(object sender, ASPxGridViewEditorEventArgs e)
    {
        if (e.Column.FieldName.Equals("name"))
            e.Editor.Focus();
    }

    protected void ASPxGridView1_DataBound(object sender, EventArgs e)
    {
        // First load: the rates of the focused (first) currency.
        if (Session["curr_id_rates"] == null && ASPxGridView1.VisibleRowCount > 0)
        {
            // FocusedRowIndex is -1 when no row is focused; Math.Max turns that into row 0, the
            // first currency listed.
            object id = ASPxGridView1.GetRowValues(Math.Max(ASPxGridView1.FocusedRowIndex, 0), "id");
            if (id != null)
            {
                Session["curr_id_rates"] = id.ToString();
                SqlDataSource2.SelectParameters["curr_id"].DefaultValue = id.ToString();
            }
        }
    }

    protected void ASPxGridView2_InitNewRow(object sender, ASPxDataInitNewRowEventArgs e)
    {
        string curr_id = get_selected_curr_id();
        // Neither -1 (no selection) nor 0 is written, which leaves curr_id for the user to fill
        // in.
        if (curr_id != "-1" && curr_id != "0")
            e.NewValues["curr_id"] = int.Parse(curr_id);
        e.NewValues["f_date"] = DateTime.Today;
    }

    protected void ASPxGridView2_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
        int curr_id;
        // A non-numeric parameter changes nothing; a number becomes the selected currency, and the
        // rates grid rebinds with it.
        if (!int.TryParse(e.Parameters, out curr_id))
            return;
        Session["curr_id_rates"] = curr_id.ToString();
        SqlDataSource2.SelectParameters["curr_id"].DefaultValue = curr_id.ToString();
        ASPxGridView2.DataBind();
    }

    protected void ASPxGridView2_CellEditorInitialize(object sender, ASPxGridViewEditorEventArgs e)
    {
        if (e.Column.FieldName.Equals("price"))
            e.Editor.Focus();
    }

    protected void ASPxGridView2_RowDeleted(object sender, ASPxDataDeletedEventArgs e)
    {
        log_rate_change("delete");
    }

    protected void ASPxGridView2_RowInserted(object sender, ASPxDataInsertedEventArgs e)
    {
        log_rate_change("insert");
    }

    protected void ASPxGridView2_RowUpdated(object sender, ASPxDataUpdatedEventArgs e)
    {
        log_rate_change("update");
    }

    // A rate change is written to the logs page.
    void log_rate_change(string action)
    {
        // The logged curr_id is the Session selection, not a value read from the changed row. It
        // is followed by the user id and the local time to the second.
        define_db().insert_log("currency_price " + action + " curr_id=" + get_selected_curr_id()
            + " user_id=" + Session["user_id"] + " " + DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"));
    }
}
