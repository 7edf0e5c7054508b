/*
 * Sets up the shared stock document editor for stocktakes. The overrides give the document type,
 * the permission page, the title, the session key, the tables and the print page. temp_sql loads
 * an existing count into items_temp for editing, and save_sql returns the statements that write it
 * back.
 */
using DevExpress.Web;
using DevExpress.Web.Data;

// Stocktake (bills2 tr_type 7): the counted quantities per item go through the grid into items_temp;
// the save writes bills2 and bill_transactions2 (the count does not move stock; matching compares it).
public class userControls_inv_edit : stock_doc_edit
{
    protected ASPxSpinEdit ASPxFormLayout1_E1;

    protected override int tr_type { get { return 7; } }
    protected override int page_id { get { return 8; } }
    protected override string title { get { return "جرد"; } }
    protected override string session_key { get { return "inv_tr_id"; } }
    protected override string bills { get { return "bills2"; } }
    protected override string lines { get { return "bill_transactions2"; } }
    protected override string print_page { get { return "print_inv.aspx"; } }
    protected override string temp_sql
    {
        get
        {
            // Both qty and qty_t take the counted qty, the price comes from sls_u_price, and the
            // currency is set to 0.
            return @"insert into items_temp(item_id,item_type_id,qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,
base_unit,tax_id,t_val,discount_id,d_val,e_date,session_id,user_id)
select a.item_id,b.item_type_id,a.qty,a.qty,a.qty_pr,a.sls_u_price,0,null,a.unit_id,a.u_val,
b.unit_id,null,a.t_val,null,0,a.e_date,@s,@u from bill_transactions2 a left join items b on b.id=a.item_id where a.bill_id=@id";
        }
    }

    protected override string[] save_sql(bool edit)
    {
        // The line statements of an edit run only when the bill is of this company and type and
        // check_user accepts the user. So when the header update is refused, the lines stay as
        // they were.
        string mine = " and exists(select 1 from bills2 where id=@id and comp_id=@c and tr_type=@t and check_user(r_user_id,@u))";
        string lines = @"insert into bill_transactions2(bill_id,item_id,qty,qty_pr,sls_u_price,unit_id,u_val,t_val,e_date)
select @id,item_id,qty,qty_pr,price,unit_id,u_val,t_val,e_date from items_temp where session_id=@s and user_id=@u";
        // A new count inserts the header and then the lines. An edit updates the header, deletes
        // the old lines and reinserts every line of items_temp for this session and user.
        return edit
            ? new[] {
                "update bills2 set date_=@date,amount=@amount,bill_no2=@no,remarks=@remarks,br_id=@br where id=@id and comp_id=@c and tr_type=@t and check_user(r_user_id,@u)",
                "delete from bill_transactions2 where bill_id=@id" + mine, lines + mine }
            : new[] {
                @"insert into bills2(id,tr_type,date_,amount,bill_type,bill_no2,remarks,curr_id,br_id,comp_id,r_user_id)
values(@id,@t,@date,@amount,0,@no,@remarks,0,@br,@c,@u)", lines };
    }

    protected override void date_columns()
    {
        ASPxGridView1.Columns["item_date"].Visible = true;
    }

    /// <summary>
    /// Unit and date editor errors are dropped, so a row can be saved without them. An item id that
    /// integer() rejects is marked not found and flagged to the client.
    /// </summary>
    protected void ASPxGridView1_RowValidating(object sender, ASPxDataValidationEventArgs e)
    {
        e.EditorPropertiesErrors.Remove(ASPxGridView1.Columns["unit_id"]);
        e.EditorPropertiesErrors.Remove(ASPxGridView1.Columns["item_date"]);
        if (e.NewValues["item_id"] != null && !(integer(e.NewValues["item_id"]) is int))
        {
            e.Errors[ASPxGridView1.Columns["item_id"]] = e.NewValues["item_id"] + ":Not found";
            ASPxGridView1.JSProperties["cpHasErrors"] = true;
        }
    }
}
