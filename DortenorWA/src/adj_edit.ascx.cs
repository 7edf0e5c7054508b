/*
 * Configures the shared stock document editor for stock adjustments: table names, session key,
 * page ids, print page, and the SQL that copies a saved document's lines into items_temp and
 * writes them back. The adjustment type in ASPxRadioButtonList2 sets the direction through adds().
 * adds() also decides which date column is visible and whether a line's quantity is checked
 * against stock. RowValidating compares the entered quantity, converted to the line's unit, with
 * the branch balance from update_item_qty_balance, and stock_changed rebuilds items_calc.
 */
using DevExpress.Web;
using System;
using System.Data;
using DevExpress.Web.Data;
using DevExpress.Web.Bootstrap;

// Stock adjustment (bills tr_type 4, adj_id from adj_type: 2 and 4 add to the store, 1 and 3 take
// from it). Lines go through the grid into items_temp; the save writes bills and bill_transactions.
public class userControls_adj_edit : stock_doc_edit
{
    protected BootstrapSpinEdit ASPxFormLayout1_E1;
    protected BootstrapRadioButtonList ASPxRadioButtonList2;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_adj_type;
    protected BootstrapSpinEdit amount;
    protected ASPxHint ASPxHint1;

    protected override int tr_type { get { return 4; } }
    protected override int page_id { get { return 7; } }
    protected override string title { get { return "تسوية مخزنية"; } }
    protected override string session_key { get { return "adj_tr_id"; } }
    protected override string bills { get { return "bills"; } }
    protected override string lines { get { return "bill_transactions"; } }
    protected override string print_page { get { return "print_adj.aspx"; } }
    protected override string temp_sql
    {
        get
        {
            return @"insert into items_temp(item_id,item_type_id,qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,
base_unit,tax_id,t_val,discount_id,d_val,e_date,session_id,user_id)
select item_id,item_type_id,qty,qty_t,qty_pr,cost_price,curr_id,remark,unit_id,u_val,
base_unit,tax_id,t_val,discount_id,d_val,e_date,@s,@u from bill_transactions where bill_id=@id";
        }
    }

    /// <summary>
    /// On edit, the header update, the line delete and the line reinsert each require the bill to
    /// belong to the company, to have this tr_type and to pass check_user on r_user_id, so a bill
    /// that fails the check is left whole. Old lines are deleted before the new copy is inserted. A
    /// new bill gets tran_status 2, bill_type 0, curr_id 0, and the current user as both user_id
    /// and r_user_id.
    /// </summary>
    protected override string[] save_sql(bool edit)
    {
        string lines = @"insert into bill_transactions(bill_id,item_id,item_type_id,qty,qty_t,qty_pr,cost_price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val,e_date)
select @id,item_id,item_type_id,qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val,e_date
from items_temp where session_id=@s and user_id=@u";
        return edit
            ? new[] {
                "update bills set date_=@date,amount=@amount,tran_status=2,bill_no2=@no,remarks=@remarks,br_id=@br,adj_id=@adj,user_id=@u where id=@id and comp_id=@c and tr_type=@t and check_user(r_user_id,@u)",
                "delete from bill_transactions where bill_id=@id and exists(select 1 from bills where id=@id and comp_id=@c and tr_type=@t and check_user(r_user_id,@u))",
                lines + " and exists(select 1 from bills where id=@id and comp_id=@c and tr_type=@t and check_user(r_user_id,@u))" }
            : new[] {
                @"insert into bills(id,tr_type,date_,amount,tran_status,bill_type,bill_no2,remarks,curr_id,br_id,adj_id,comp_id,user_id,r_user_id)
values(@id,@t,@date,@amount,2,0,@no,@remarks,0,@br,@adj,@c,@u,@u)", lines };
    }

    // adj_type 2 (increase) and 4 (return) add to the store; the others take from it.
    protected override bool adds()
    {
        // The value is compared as text, so no selection (an empty string) counts as taking from
        // stock.
        string t = Convert.ToString(ASPxRadioButtonList2.Value);
        return t == "2" || t == "4";
    }

    protected override void date_columns()
    {
        // Both flags come from adds(), so exactly one of e_date (incoming) or item_date (outgoing)
        // is shown.
        ASPxGridView1.Columns["e_date"].Visible = adds();
        ASPxGridView1.Columns["item_date"].Visible = !adds();
    }

    /// <summary>
    /// The header is also invalid unless the adjustment type converts to an int.
    /// </summary>
    protected override bool header_valid() { return base.header_valid() && integer(ASPxRadioButtonList2.Value) is int; }
    protected override object adj_id() { return integer(ASPxRadioButtonList2.Value); }
    protected override void stock_changed() { define_db().recreate_items_calc(); }

    protected override void reset_fields(bool isNew)
    {
        base.reset_fields(isNew);
        // A new document defaults to the first adjustment type when none is chosen and the list
        // has items.
        if (isNew && ASPxRadioButtonList2.Value == null && ASPxRadioButtonList2.Items.Count > 0)
            ASPxRadioButtonList2.SelectedIndex = 0;
    }

    // -400: the adjustment type changed.
    protected override void callback(string p)
    {
        // A type change re-evaluates the date columns only when sys_conf 25 is "1"; every other
        // parameter goes to the base handler.
        if (p == "-400") { if (get_sys_conf("25") == "1") date_columns(); }
        else base.callback(p);
    }

    // A decrease may not take more than the store holds (balance of the branch without this
    // document, less the lines already entered).
    protected void ASPxGridView1_RowValidating(object sender, ASPxDataValidationEventArgs e)
    {
        // Errors on unit and on both date columns are cleared, so those editors never block the
        // row here.
        e.EditorPropertiesErrors.Remove(ASPxGridView1.Columns["unit_id"]);
        e.EditorPropertiesErrors.Remove(ASPxGridView1.Columns["item_date"]);
        e.EditorPropertiesErrors.Remove(ASPxGridView1.Columns["e_date"]);
        // Rows missing an item, a unit or a quantity pass without the stock check.
        if (e.NewValues["item_id"] == null || e.NewValues["unit_id"] == null || e.NewValues["qty"] == null)
            return;
        if (!(integer(e.NewValues["item_id"]) is int item))
        {
            e.Errors[ASPxGridView1.Columns["item_id"]] = e.NewValues["item_id"] + ":Not found";
            ASPxGridView1.JSProperties["cpHasErrors"] = true;
            return;
        }
        // Incoming types, and rows whose branch is not numeric, skip the stock check.
        if (adds() || !(integer(br_name.Value) is int br))
            return;
        DB.fun db_ = define_db();
        bool by_date = get_sys_conf("25") == "1";
        // A new document has no adj_tr_id, so 0 is passed; by_date from sys_conf 25 makes the
        // balance rows date-specific.
        DataTable dt = db_.update_item_qty_balance(integer(Session["adj_tr_id"]) is int t ? t : 0, item, br, tr_type, false, false, user_id, Convert.ToString(Session["session_id"]), by_date);
        double u_val = db_.get_item_u_val(item.ToString(), e.NewValues["unit_id"].ToString(), comp_id);
        double qty_max = 0;
        if (dt != null)
            foreach (DataRow r in dt.Rows)
                if (!by_date || Convert.ToString(day(r["item_date"])) == Convert.ToString(day(e.NewValues["item_date"])))
                    qty_max += Convert.ToDouble(r["item_qty"]) / (u_val == 0 ? 1 : u_val);
        // A quantity that does not parse counts as 0; with qty_max 2, entering 3 fails and the
        // message shows 2.
        if (Convert.ToDouble(num(e.NewValues["qty"]) is decimal q ? q : 0) > qty_max)
        {
            e.Errors[ASPxGridView1.Columns["qty"]] = "الكمية المتاحة : " + qty_max;
            ASPxGridView1.JSProperties["cpHasErrors"] = true;
        }
    }

    protected void ASPxGridView1_CustomButtonInitialize(object sender, ASPxGridViewCustomButtonEventArgs e)
    {
        // The item_help button is shown only on the new-row editor, whose visible index is
        // negative.
        if (e.ButtonID == "item_help")
            e.Visible = e.VisibleIndex < 0 ? DevExpress.Utils.DefaultBoolean.True : DevExpress.Utils.DefaultBoolean.False;
    }
}
