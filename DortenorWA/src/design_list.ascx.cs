/*
 * Lists product designs or production orders, chosen by the t query value: 41 means designs, any
 * other value means orders. The value selects the permission, the captions, the edit page
 * (add_design.aspx or add_manu.aspx) and the Session key that carries the id (bill3_tr_id or
 * bill4_tr_id). It is also stored in Session["tr_type"], which RowDeleting reads. A delete removes
 * a row's lines and its header in one transaction.
 */
using System;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Data;
using DevExpress.Export;
using DevExpress.Web;
using Newtonsoft.Json;
using dortenor;


public class userControls_design_list : ControlBase
{
    protected DevExpress.Web.Bootstrap.BootstrapGridView ASPxGridView1;
    protected ASPxGridViewExporter Exporter;
    protected SqlDataSource SqlDataSource1;

    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
        check_permissions();
        if(!IsPostBack)
        {
            reset_sessions_info();
            check_permissions();

            (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("New")as GridToolbarItem).ClientVisible = pageAdd;
            (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("Edit") as GridToolbarItem).ClientVisible = pageEdit;
            (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("Delete") as GridToolbarItem).ClientVisible = pageDelete;
            
            // Set on first load only; RowDeleting later reads this copy, not the query string.
            Session["tr_type"] = Request.QueryString["t"];

            (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("New") as DevExpress.Web.MenuItem).Text = Request.QueryString["t"]== "41" ? "إضافة تصميم منتج": "إضافة أمر إنتاج";


            ASPxGridView1.DataBind();
            ASPxGridView1.Columns[0].Caption = Request.QueryString["t"] == "41"?"تصميم منتج": "أوامر إنتاج";
            if (Request.QueryString["t"] != null && Request.QueryString["t"] == "41")
            {
                Page.Title = "تصميم منتج";
                // The status column is hidden for t=41 only.
                ASPxGridView1.Columns["status_name"].Visible = false;
            }
            else if (Request.QueryString["t"] != null && Request.QueryString["t"] == "42")
            {
                // Only t=42 sets this title; a missing or other value keeps the page's existing
                // title.
                Page.Title = "أمر إنتاج";
            }
            

        }
    }

    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, "", true);
    }

    protected void Grid_ToolbarItemClick(object source, ASPxGridToolbarItemClickEventArgs e)
    {
        
            // The export file name; it stays empty when t is neither 41 nor 42.
            string type = "";

            if (Request.QueryString["t"] != null && Request.QueryString["t"] == "41")
            {
                type = "تصميم منتج";
            }
            else if (Request.QueryString["t"] != null && Request.QueryString["t"] == "42")
            {
                type = "أمر إنتاج";
            }

            switch (e.Item.Name)
            {
                case "ExportToPDF":
                    DB.fun db = new DB.fun();
                    db.export_pdf(this, Exporter, type);
                    break;
                case "ExportToXLS":
                    Exporter.WriteXlsToResponse(type);
                 break;
            case "ExportToXLSX":
                    Exporter.WriteXlsxToResponse(type);

                break;
                case "New":

                // Both id keys are cleared, so neither form receives an id left from an earlier
                // edit.
                Session["bill3_tr_id"] = "";
                Session["bill4_tr_id"] = "";

                if (Request.QueryString["t"].ToString().Equals("41"))
                    Response.Redirect("add_design.aspx?t="+Request.QueryString["t"].ToString());
                else 
                 Response.Redirect("add_manu.aspx?t="+Request.QueryString["t"].ToString());
                break;
            case "Edit":
                if (Request.QueryString["t"].ToString().Equals("41"))
                {
                    Session["bill3_tr_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, new string[] { "id" }).ToString();
                    Response.Redirect("add_design.aspx?t="+Request.QueryString["t"].ToString());

                }
                else
                {
                    Session["bill4_tr_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, new string[] { "id" }).ToString();
                    Response.Redirect("add_manu.aspx?t="+Request.QueryString["t"].ToString());

                }
                break;
            case "Print":
                    Session["p_tr_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, new string[] { "id" }).ToString();
                    // Print passes the id as p_tr_id and the type from the query string, then lets
                    // the client redirect to print_bill.aspx.
                    Session["tr_type"] =Request.QueryString["t"].ToString();
                    ASPxGridView1.JSProperties["cp_redirect"] = true;
                    ASPxGridView1.JSProperties["cp_redirect_url"] = "print_bill.aspx";

                break;
        }
    }
    
    void check_permissions()
    {
        if (Request.QueryString["t"] != null)
        {
            // Example: t=41 checks page 33, t=42 or any other value checks page 34, and a missing
            // t checks page 33.
            if (Request.QueryString["t"].ToString() == "41") VerifyPermission(33); else VerifyPermission(34);
        }
        else VerifyPermission(33);
    }
    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
        // Parameter "1" opens the focused row like Edit does, but from inside a grid callback,
        // hence RedirectOnCallback.
        if (e.Parameters.Length > 0 && e.Parameters == "1")
        {
            if (Request.QueryString["t"].ToString().Equals("41"))
            {
                Session["bill3_tr_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, new string[] { "id" }).ToString();
                ASPxWebControl.RedirectOnCallback("add_design.aspx?t=" + Request.QueryString["t"].ToString());

            }
            else
            {
                Session["bill4_tr_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, new string[] { "id" }).ToString();
                ASPxWebControl.RedirectOnCallback("add_manu.aspx?t="+Request.QueryString["t"].ToString());

            }
        }
    }
    protected void ASPxGridView1_RowDeleting(object sender, DevExpress.Web.Data.ASPxDataDeletingEventArgs e)
    {
        int trType;
        // A missing or non-numeric Session type cancels the delete, so no rows are touched.
        if (!int.TryParse(Convert.ToString(Session["tr_type"]), out trType))
        {
            e.Cancel = true;
            return;
        }
        DB.fun db = define_db();
        // The format arguments fill only {0} (row key), {6} (type), {9} (user id) and {10}
        // (company id); the nulls occupy the unused positions. Lines are removed only for a header
        // matching the same company, type and check_user condition.
        string query = string.Format(@"delete from bill_transactions3 
where bill_id in (select id from bills3 where id={0} and comp_id='{10}'  and tr_type={6} and check_user(r_user_id,{9}))
", e.Keys["id"], null, null, null, null, null, trType, null, null, Session["user_id"], Session["comp_id"]);
     
        string query1 = string.Format(@"delete from bills3 
where id={0} and comp_id='{10}'  and tr_type={6} and check_user(r_user_id,{9})
", e.Keys["id"], null, null, null, null, null, trType, null, null, Session["user_id"], Session["comp_id"]);

        // Only the header delete statement is logged.
        db.insert_log("query=" + query1);
        int s = db.ExecuteTransaction(new string[] { query, query1
        });

        // A positive result from ExecuteTransaction cancels the grid's own delete through
        // SqlDataSource1, since the rows were removed here; otherwise the data source's delete
        // goes ahead.
        if (s > 0)
            e.Cancel = true;




    }
    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        // amount is the only column formatted as money.
        if (e.Column.FieldName == "amount")
           e.DisplayText = format_number(e.Value);

    }
}
