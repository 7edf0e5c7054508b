/*
 * Binds a production-movement grid and exports it to PDF, XLS or XLSX. Numeric columns are
 * formatted for display. A deleted grid row removes a bill header and its lines in one
 * transaction, guarded by the session's user, company and transaction type. The grid's behaviour
 * is set up in Init, permissions are checked on every load, and data is bound only on the first
 * request.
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

public partial class userControls_manu_report : ControlBase
{
    protected void Page_Load(object sender, EventArgs e)
    {
        // These run on every request, postbacks included, so session info and permission are
        // refreshed before any grid event handler uses them.
        reset_sessions_info();
        check_permissions();
        if (!IsPostBack)
        {
            reset_sessions_info();
            check_permissions();
            ASPxGridView1.DataBind();
            Page.Title = "تقرير- حركة الإنتاج";
        }
    }
    protected void Page_Init(object sender, EventArgs e)
    {

        // This is done in Init so the shared grid behaviour is in place before view state and
        // events are processed.
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, "", true);
    }
    protected void Grid_ToolbarItemClick(object source, ASPxGridToolbarItemClickEventArgs e)
    {
        string title = "تقرير-تكلفة الإنتاج";
        switch (e.Item.Name)
        {
            case "ExportToPDF":
                DB.fun fs = new DB.fun();
                fs.export_pdf(this, Exporter, title);

                break;
            case "ExportToXLS":
                this.Exporter.WriteXlsToResponse(title);
                break;
            case "ExportToXLSX":
                this.Exporter.WriteXlsxToResponse(title);
                break;
            case "New":
                // New only blanks the two session ids for the bill being edited. Nothing else is
                // opened here.
                Session["bill3_tr_id"] = "";
                Session["bill4_tr_id"] = "";
                break;
            case "Edit":
                break;
            case "Print":
                break;
        }
    }
    private void check_permissions()
    {
        VerifyPermission(34);

    }
    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
        if (e.Parameters.Length > 0)
        {
            if (e.Parameters == "1")
            {
            }
        }
    }
    protected void ASPxGridView1_RowDeleting(object sender, DevExpress.Web.Data.ASPxDataDeletingEventArgs e)
    {
        DB.fun f = define_db();


        // Lines are removed only when their bill header matches the same user, company and type guards.
        string sql = string.Format(@"delete from bill_transactions3 
where bill_id={0} and exists (select 1 from bills3 where id={0} and comp_id='{2}' and tr_type={3} and check_user(r_user_id,{1}))
", sql_number(e.Keys["id"])
            , sql_number(Session["user_id"]), Session["comp_id"], sql_number(Session["tr_type"]));

        // Only placeholders {0}, {6}, {9} and {10} appear in the text, so the null arguments just
        // fill unused positions. The header must match the same guards as the lines deleted in the
        // first statement.
        string sql1 = string.Format(@"delete from bills3 
where id={0} and comp_id='{10}'  and tr_type={6} and check_user(r_user_id,{9})
", sql_number(e.Keys["id"]), null, null, null, null, null, sql_number(Session["tr_type"]), null, null, sql_number(Session["user_id"]), Session["comp_id"]);

        // The lines statement comes before the header statement, so child rows are gone before
        // their header is deleted. Both run as one transaction.
        int cnt = f.ExecuteTransaction(new[] { sql, sql1 });
        // A positive count cancels the grid's own delete, so the bound data source does not run a
        // second delete for the same key.
        if (cnt > 0) (e as System.ComponentModel.CancelEventArgs).Cancel = true;
    }

    /// <summary>
    /// Turns a value into an invariant-culture number literal for SQL, or "" when it is null,
    /// DBNull or not numeric. Parsing uses the current culture. For example, 12.5 gives "12.5" and
    /// "abc" gives "".
    /// </summary>
    private static string sql_number(object value)
    {
        if (value == null || value == DBNull.Value) return "";
        decimal d;
        return decimal.TryParse(Convert.ToString(value), out d) ? d.ToString(System.Globalization.CultureInfo.InvariantCulture) : "";
    }

    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        // Only these five quantity and amount columns go through format_number. Every other column
        // keeps its default text.
        if (e.Column.FieldName == "in_qty" || e.Column.FieldName == "m_qty" || e.Column.FieldName == "amount_no_cost" || e.Column.FieldName == "amount_t_cost" || e.Column.FieldName == "amount_total")
        {
            e.DisplayText = format_number(e.Value);

        }
    }
}
