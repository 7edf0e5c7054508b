/*
 * Lists the bills of one type, chosen by the query string, and sends each toolbar action to
 * another page through Session keys. tr_type() turns the t parameter into "1" or "2", which drives
 * the permission check, the captions and the tr_type Session value that every navigating handler
 * sets. The target page gets the bill id from bill_tr_id or p_tr_id. New and Edit redirect on the
 * server, the double-click callback uses RedirectOnCallback, and Print and XML pass cp_redirect
 * and cp_redirect_url to the client through JSProperties.
 */
using System;
using System.Web.UI.WebControls;
using DevExpress.Web;
using dortenor;

// Sales (t=1) or purchase (t=2) bills list of report_bills.aspx: New/Edit open add_bill.aspx,
// Print opens print_bill.aspx, XML downloads the bill's e-invoice file through download_.aspx.
public class userControls_bills_list : ControlBase
{
    protected DevExpress.Web.Bootstrap.BootstrapGridView ASPxGridView1;
    protected ASPxGridViewExporter Exporter;
    protected SqlDataSource SqlDataSource1;

    string tr_type()
    {
        // Only "2" selects purchases; a missing or any other value, such as t=5, falls back to
        // "1".
        return Request.QueryString["t"] == "2" ? "2" : "1";
    }
    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
        // Page 15 guards sales and page 16 guards purchases. The check runs on every request,
        // postbacks included.
        VerifyPermission(tr_type() == "1" ? 15 : 16);
        if (!IsPostBack)
        {
            (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("New") as GridToolbarItem).ClientVisible = pageAdd;
            (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("Edit") as GridToolbarItem).ClientVisible = pageEdit;
            (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("New") as GridToolbarItem).Text = tr_type() == "1" ? "إضافة فاتورة بيع" : "إضافة فاتورة شراء";
            ASPxGridView1.DataBind();
            ASPxGridView1.Columns[0].Caption = get_title();
            (ASPxGridView1.Columns["cus_name"] as GridViewDataColumn).Caption = tr_type() == "1" ? "العميل" : "المورد";
            Page.Title = get_title();
        }
    }
    public string get_title()
    {
        return tr_type() == "1" ? "فواتير المبيعات" : "فواتير المشتريات";
    }
    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, "", true);
    }
    string focused(string field)
    {
        // A null value becomes "", so callers can test Length instead of testing for null.
        object v = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, field);
        return v == null ? "" : v.ToString();
    }
    protected void Grid_ToolbarItemClick(object source, ASPxGridToolbarItemClickEventArgs e)
    {
        switch (e.Item.Name)
        {
            case "ExportToPDF":
                new DB.fun().export_pdf(this, ASPxGridView1, get_title());
                break;
            case "ExportToXLSX":
                new DB.fun().export_xlsx(ASPxGridView1, get_title());
                break;
            case "New":
                // Clears any bill id left by an earlier Edit, so add_bill.aspx does not receive
                // the previous bill's id.
                Session["bill_tr_id"] = "";
                Session["tr_type"] = tr_type();
                Response.Redirect("add_bill.aspx?t=" + tr_type() + "&id=0");
                break;
            case "Edit":
                Session["bill_tr_id"] = focused("id");
                Session["tr_type"] = tr_type();
                Response.Redirect("add_bill.aspx?t=" + tr_type());
                break;
            case "Print":
                Session["p_tr_id"] = focused("id");
                Session["tr_type"] = tr_type();
                ASPxGridView1.JSProperties["cp_redirect"] = true;
                ASPxGridView1.JSProperties["cp_redirect_url"] = "print_bill.aspx";
                break;
            case "XML":
                // A focused row with no stored XML file name produces no redirect, so nothing is
                // downloaded.
                if (focused("xml_file").Length == 0) break;
                ASPxGridView1.JSProperties["cp_redirect"] = true;
                // The file name is URL-encoded because it is placed inside the query string next
                // to id and name=xml.
                ASPxGridView1.JSProperties["cp_redirect_url"] = "download_.aspx?id=" + focused("id") + "&fid=" + Server.UrlEncode(focused("xml_file")) + "&name=xml";
                break;
        }
    }
    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
        // Parameter "1" does the same as the Edit item but runs inside a grid callback, so it
        // redirects with RedirectOnCallback.
        if (e.Parameters == "1")
        {
            Session["bill_tr_id"] = focused("id");
            Session["tr_type"] = tr_type();
            ASPxWebControl.RedirectOnCallback("add_bill.aspx?t=" + tr_type());
        }
    }
    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        // Only these three money columns go through format_number; every other column keeps the
        // grid's default text.
        if (e.Column.FieldName == "amount" || e.Column.FieldName == "d_amount" || e.Column.FieldName == "tax_amount")
            e.DisplayText = format_number(e.Value);
    }
}
