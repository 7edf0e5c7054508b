/*
 * Lists cost centres with their debit, credit and balance, exports them, and opens the statement
 * of the focused centre. Opening stores the centre's id and name under cost_details_id and
 * cost_details_name, the keys userControls_cost_details_list reads through id_key and name_key.
 */
using System;
using DevExpress.Web;
using DevExpress.Web.Bootstrap;

// Code-behind of ~/userControls/cost_list.ascx (the cost-centre list, page report_costs.aspx), absent
// from the first commit; generated class: 002/cost_list.ascx.vb.
public partial class userControls_cost_list : dortenor.ControlBase
{
    protected ASPxGridViewExporter Exporter;
    protected BootstrapGridView ASPxGridView1;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource1;

    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
        VerifyPermission(32);
        if (!IsPostBack) Page.Title = "مراكز التكلفة";
        // Bound on every request, postbacks included, so exports and callbacks work on current
        // rows.
        ASPxGridView1.DataBind();
    }

    // The focused cost centre's statement.
    void open_statement()
    {
        // With no focused row (index -1), nothing is stored and no redirect happens.
        if (ASPxGridView1.FocusedRowIndex < 0) return;
        Session["cost_details_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "id").ToString();
        Session["cost_details_name"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "name").ToString();
        // RedirectOnCallback is needed because the double-click reaches this method inside a grid
        // callback.
        ASPxWebControl.RedirectOnCallback("report_cost_details.aspx");
    }

    protected void ASPxGridView1_ToolbarItemClick(object source, BootstrapGridViewToolbarItemClickEventArgs e)
    {
        string name_ = "مراكز التكلفة";
        switch (((GridToolbarItem)e.Item).Name)
        {
            case "ExportToPDF":
                new DB.fun().export_pdf(this, ASPxGridView1, name_);
                break;
            case "ExportToXLSX":
                new DB.fun().export_xlsx(ASPxGridView1, name_);
                break;
            case "Edit":
                open_statement();
                break;
        }
    }

    // 1: the double-clicked row.
    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
        if (e.Parameters == "1") open_statement();
    }

    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        // cr_, db_ and balance are money columns, so they are shown through format_number.
        if (e.Column.FieldName == "cr_" || e.Column.FieldName == "db_" || e.Column.FieldName == "balance")
            e.DisplayText = format_number(e.Value);
    }
}
