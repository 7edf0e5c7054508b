/*
 * Lists price offers or purchase requests in a DevExpress grid, chosen by the t query value: "8"
 * for offers, anything else for requests. The first load checks permissions, shows toolbar buttons
 * according to the add, edit and delete flags, and labels and binds the grid. Edit and Print store
 * the focused row id and t in session for add_offer.aspx or print_offer.aspx. Deletes remove an
 * offer's lines and header in one transaction.
 */
using System;
using System.Linq;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

using DevExpress.Data;
using DevExpress.Data.Filtering;
using DevExpress.Web;
using DevExpress.Web.Data;
using DevExpress.Web.Bootstrap;
using dortenor;

public class userControls_offer_list : ControlBase
{
    protected BootstrapGridView ASPxGridView1;
    protected ASPxGridViewExporter Exporter;
    protected SqlDataSource SqlDataSource1;

   protected void Page_Load(object sender, EventArgs e)
    {
        this.reset_sessions_info();

        if (!IsPostBack)
        {
            this.reset_sessions_info();
            // The t query value must be present on a first load; without it, ToString throws
            // before check_permissions runs.
            Session["tr_type"] = Request.QueryString["t"].ToString();
            check_permissions();
            
           (this.ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("New") as GridToolbarItem).ClientVisible = pageAdd;
           (this.ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("Edit") as GridToolbarItem).ClientVisible = pageEdit;
           (this.ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("Delete") as GridToolbarItem).ClientVisible = pageDelete;

           (this.ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("New") as DevExpress.Web.MenuItem).Text = Request.QueryString["t"] == "8" ? "إضافة عرض سعر" : "إضافة طلب شراء";
        
            this.ASPxGridView1.DataBind();
            // This title stays for every t except "9", which the check below replaces. The column
            // caption and the New button text follow the same split of "8" against all other
            // values.
            this.Page.Title = "عرض سعر";
           (this.ASPxGridView1.Columns[0]).Caption = Request.QueryString["t"] == "8" ? "عروض الأسعار" : "طلبات الشراء";

            if (Request.QueryString["t"] != null && Request.QueryString["t"] == "8")
            {
                this.Page.Title = "عرض سعر";
                return;
            }
            if (Request.QueryString["t"] != null && Request.QueryString["t"] == "9")
            {
                this.Page.Title = "طلب شراء";
                return;
            }

        }
    }
    private void check_permissions()
    {
        // Permission 13 applies when t is "8" or missing, and permission 30 applies to any other
        // value, so t="9" checks 30.
        if (Request.QueryString["t"] != null)
        {
            if (Request.QueryString["t"].ToString() == "8")
            {
                VerifyPermission(13);
                return;
            }
            else
            {
                VerifyPermission(30);
                return;
            }

        }
        else
        {
            VerifyPermission(13);
        }

    }
    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, String.Empty, true);
    }
   protected void Grid_ToolbarItemClick(object source, ASPxGridToolbarItemClickEventArgs e)
    {
        // Exports use the first column's caption, which Page_Load set according to t, as the
        // document heading.
        string p_head_name= this.ASPxGridView1.Columns[0].Caption;
        
        switch (e.Item.Name)
        {
            case "ExportToPDF":
                DB.fun ex_pdf = new DB.fun();
                ex_pdf.export_pdf(this, ASPxGridView1, p_head_name);
                break;
            case "ExportToXLS":
                new DB.fun().export_xls(this.ASPxGridView1, p_head_name);

                break;
            case "ExportToXLSX":
                new DB.fun().export_xlsx(this.ASPxGridView1, p_head_name);
                break;
            case "New":
                // An empty offer id marks a new record; offer_print also skips printing when this
                // id is empty.
                Session["offer_tr_id"] = "";
                Session["tr_type"] =Request.QueryString["t"].ToString();
                Response.Redirect("add_offer.aspx?t=" + Request.QueryString["t"].ToString());
                break;
            case "Edit":
                // Edit and Print read the id of the focused row, so a row must have focus before
                // the click.
                Session["offer_tr_id"] = this.ASPxGridView1.GetRowValues(this.ASPxGridView1.FocusedRowIndex, "id").ToString();
                Session["tr_type"] = Request.QueryString["t"].ToString();
                Response.Redirect("add_offer.aspx?t=" + Request.QueryString["t"].ToString());
                break;
            case "Print":
                Session["offer_tr_id"] = this.ASPxGridView1.GetRowValues(this.ASPxGridView1.FocusedRowIndex, "id").ToString();
                Session["tr_type"] = Request.QueryString["t"].ToString();
                // Print does not redirect on the server. Instead it returns cp_redirect and
                // cp_redirect_url as grid JS properties, which reach client script after the
                // request.
                ASPxGridView1.JSProperties["cp_redirect"] = true;
                ASPxGridView1.JSProperties["cp_redirect_url"] = "print_offer.aspx";

                break;

        }
    }
    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
        if (e.Parameters.Length > 0)
        {
            // Parameter "1" follows the Edit path, but inside a callback it has to use
            // RedirectOnCallback, because Response.Redirect does not work during a DevExpress
            // callback.
            if (e.Parameters == "1")
            {
                Session["offer_tr_id"] = this.ASPxGridView1.GetRowValues(this.ASPxGridView1.FocusedRowIndex, "id").ToString();
                Session["tr_type"] = Request.QueryString["t"].ToString();
                ASPxWebControl.RedirectOnCallback("add_offer.aspx?t=" + Request.QueryString["t"].ToString());
            }
        }
    }
    protected void ASPxGridView1_RowDeleting(object sender, DevExpress.Web.Data.ASPxDataDeletingEventArgs e)
    {
        // Permissions are checked again because a delete can arrive on any postback; without the
        // delete flag, the row deletion is cancelled.
        check_permissions();
        if (!pageDelete)
        {
            e.Cancel = true;
            return;
        }
        DB.fun fn = this.define_db();
        int tr_type = int.Parse(Session["tr_type"].ToString(), System.Globalization.CultureInfo.InvariantCulture);

        // Only placeholders 0, 6, 9 and 10 occur, so the nulls just fill slots 1 to 5, 7 and 8.
        // For id 15, type 8, user 2 and company 1, it deletes bill 15's lines only if bills2 holds
        // id 15 with comp_id '1', tr_type 8 and check_user(r_user_id,2).
        string sql = string.Format("delete from bill_transactions2 \r\nwhere bill_id={0} and bill_id in (select id from bills2 where id={0} and comp_id='{10}' and tr_type={6} and check_user(r_user_id,{9}))\r\n"
                                     , e.Keys["id"]
                                     , null
                                     , null
                                     , null
                                     , null
                                     , null
                                     , tr_type
                                     , null
                                     , null
                                     , Session["user_id"]
                                     , Session["comp_id"]
                                     );


        // Removes the offer header using the same filters.
        string sql1 = string.Format("delete from bills2 \r\nwhere id={0} and comp_id='{10}'  and tr_type={6} and check_user(r_user_id,{9})\r\n"
                                     , e.Keys["id"]
                                     , null
                                     , null
                                     , null
                                     , null
                                     , null
                                     , tr_type
                                     , null
                                     , null
                                     , Session["user_id"]
                                     , Session["comp_id"]
                                     );
        // The lines are deleted first, then the header. A positive result from ExecuteTransaction
        // cancels the grid's own delete, since the rows were already removed here.
        int count = fn.ExecuteTransaction(new string[] { sql, sql1 });
        if (count > 0)
            e.Cancel = true;


    }

    protected void ASPxGridView1_CustomColumnDisplayText(object sender, DevExpress.Web.ASPxGridViewColumnDisplayTextEventArgs e)
    {
        // Only the amount column gets number formatting; all other columns keep their default
        // text.
        if (e.Column.FieldName == "amount")
            e.DisplayText = this.format_number(e.Value);

    }

}
