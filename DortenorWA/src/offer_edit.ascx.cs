/*
 * Edits one price offer or purchase request. Its lines are staged per user and session in
 * items_temp, and saving writes the header and lines to bills2 and bill_transactions2 in one exec
 * call. On a first plain load, on_load_page picks the type from the query string or Session, then
 * either copies a saved document's lines into items_temp or clears them. The grid's batch and row
 * events change only items_temp, after which update_doc_total spreads the discount over the staged
 * lines. A parameter sent to ASPxCallbackPanel1 chooses save, delete, total update, print,
 * renumbering or item lookup, and saving reads its totals from the grid's summaries.
 */
using DevExpress.Web;
using DevExpress.Web.Bootstrap;
using DevExpress.Web.Data;
using Npgsql;
using System;
using System.Collections.Specialized;
using System.Data;
using System.Linq;

// Price offer (tr_type 8) and purchase request (tr_type 9): header in bills2, lines in
// bill_transactions2; lines are edited in items_temp like a bill's (bill_edit). No licence gate.
public partial class userControls_offer_edit : doc_editor
{
    // @p0, @p1, ...: the values in order (every statement of one exec takes them all).
    static NpgsqlParameter[] ps(params object[] values) { return values.Select((v, i) => DB.fun.p("p" + i, v)).ToArray(); }
    /// <summary>
    /// Throws when Session tr_type is missing or not an integer. on_load_page sets it to "8" or "9"
    /// on the first load.
    /// </summary>
    int tr_type { get { return int.Parse(Session["tr_type"].ToString()); } }
    int uid { get { return int.Parse(user_id); } }
    string sid { get { return Session["session_id"].ToString(); } }

    /// <summary>
    /// An empty string in offer_tr_id means a new, unsaved document. Only a non-empty id counts as
    /// editing.
    /// </summary>
    bool edited_offer()
    {
        return Session["offer_tr_id"] != null && Session["offer_tr_id"].ToString().Length > 0;
    }
    void add_account_screen(string acc_name_add)
    {
        // JSProperties travel to the client with the callback result, where script can open the
        // add screen. This method itself writes nothing to the database.
        ASPxCallbackPanel1.JSProperties["cp_add_account"] = acc_name_add;
        ASPxCallbackPanel1.JSProperties["cp_comp_id"] = comp_id;
    }
    void add_item_screen(string doc_ref_no_add)
    {
        // An empty code opens nothing.
        if (doc_ref_no_add.Length == 0) return;
        ASPxCallbackPanel1.JSProperties["cp_add_item"] = doc_ref_no_add;
        ASPxCallbackPanel1.JSProperties["cp_comp_id"] = comp_id;
    }
    void add_currency_price()
    {
        // The client receives the currency and the document date so it can ask for a missing rate.
        // The save that triggered this stops.
        ASPxCallbackPanel1.JSProperties["cp_add_curr"] = curr.Text;
        ASPxCallbackPanel1.JSProperties["cp_comp_id"] = comp_id;
        ASPxCallbackPanel1.JSProperties["cp_add_curr_date"] = date_.Text;
    }
    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1);
        // Turned off after the shared setup, which would otherwise decide this setting.
        ASPxGridView1.SettingsBehavior.AllowFocusedRow = false;
    }
    protected void Page_Load(object sender, EventArgs e)
    {
        get_user_info();
        if (!IsPostBack && !this.Page.IsCallback)
        {
            on_load_page();
        }
        // Purchase requests (type 9) need permission 30, and anything else needs 13. The hidden
        // fields hand the type, sys_conf 25 and the default tax to client script on every request.
        if (Session["tr_type"] != null)
        {
            VerifyPermission(Session["tr_type"].ToString() == "9" ? 30 : 13);
            hf_tr_type.Set("cbVal", Session["tr_type"]);
            hf_end_date.Set("cbVal", get_sys_conf("25"));
            hf_tax_id.Set("cbVal", get_def_tax());
        }
    }
    void on_load_page()
    {
        // The query string t overrides the session type. Any value other than 8 or 9 falls back to
        // 8, so t=5 opens an offer.
        if (Request.QueryString["t"] != null) Session["tr_type"] = Request.QueryString["t"];
        if (Session["tr_type"] == null || (Session["tr_type"].ToString() != "8" && Session["tr_type"].ToString() != "9"))
            Session["tr_type"] = "8";
        if (Request.QueryString["id"] != null) Session["offer_tr_id"] = "";
        // An existing document has its saved lines copied into staging before the form binds.
        // reset_fields(false) then keeps the loaded number.
        if (edited_offer())
        {
            tr_id.Text = Session["offer_tr_id"].ToString();
            get_temp_TRS(tr_id.Text);
            ASPxFormLayout1.DataBind();
            reset_fields(false);
        }
        else
        {
            Session["offer_tr_id"] = "";
            reset_table();
            ASPxFormLayout1.DataBind();
            reset_fields(true);
        }
    }
    void update_title()
    {
        string title = tr_type == 9 ? "طلب شراء" : "عرض سعر";
        this.Page.Title = title;
        // Any exception while looking up header or form items is ignored, so the page title set
        // above still stands.
        try
        {
            (this.get_uc_control("header_bill", "bill_title") as ASPxLabel).Text = title;
            ASPxFormLayout1.FindItemOrGroupByName("form_title").Caption = title;
            ASPxFormLayout1.FindItemOrGroupByName("l_cus_name").Caption = tr_type == 9 ? "المورد" : "العميل";
        }
        catch
        {
        }
    }
    /// <summary>
    /// b true means a saved document. btn_add then follows the edit right, while for a new one it
    /// follows the add right. Delete shows only for a saved document with the delete right. hf_opt
    /// "2" makes offer_save update, and "1" makes it insert.
    /// </summary>
    public void hide_controls(bool b)
    {
        try
        {
            (this.get_uc_control("header_bill", "btn_add") as BootstrapButton).ClientVisible = b ? pageEdit : pageAdd;
            (this.get_uc_control("header_bill", "btn_delete") as BootstrapButton).ClientVisible = b && pageDelete;
            (this.get_uc_control("header_bill", "btn_print") as BootstrapButton).ClientVisible = pageView;
            (this.get_uc_control("header_bill", "btn_info") as BootstrapButton).ClientVisible = false;
            (this.get_uc_control("header_bill", "btn_return") as BootstrapButton).ClientVisible = false;
        }
        catch
        {
        }
        hf_opt.Set("cbVal", b ? "2" : "1");
    }
    void reset_table()
    {
        // Clears only this user's staged rows for this session, leaving other sessions' rows in
        // place.
        define_db().exec(new[] { "delete from items_temp where check_user(user_id,@p0) and session_id=@p1" }, ps(uid, sid));
    }
    void get_temp_TRS(string offer_id)
    {
        // Replaces the staged rows with the saved lines. The lines written at save keep no tax_id,
        // so one is recovered by finding a tax whose rate reproduces the stored t_val to six
        // places. For example, qty 2, price 50, u_val 1 and t_val 15 match a 15% tax. With no
        // match the tax id is 0.
        define_db().exec(new[] { "delete from items_temp where check_user(user_id,@p0) and session_id=@p1", @"insert into items_temp(item_id,item_type_id,qty,qty_t,qty_pr,price,curr_id,unit_id,u_val,base_unit,tax_id,t_val,tax_type_id,e_date,session_id,user_id)
select a.item_id,i.item_type_id,a.qty,a.qty,a.qty_pr,a.sls_u_price,b.curr_id,a.unit_id,a.u_val,i.unit_id,
 COALESCE((select id from tax where per>0 and round(per*a.qty*a.sls_u_price*a.u_val/100,6)=round(a.t_val,6) limit 1),0),a.t_val,
 COALESCE((select tax_type_id from tax where per>0 and round(per*a.qty*a.sls_u_price*a.u_val/100,6)=round(a.t_val,6) limit 1),0),a.e_date,@p1,@p0
from bill_transactions2 a join bills2 b on b.id=a.bill_id join items i on i.id=a.item_id where a.bill_id=@p2 order by a.id" },
            ps(uid, sid, int.Parse(offer_id)));
    }
    void set_doc_no()
    {
        // The next number is counted per company, type and branch. The ?? gives "1" whenever
        // scalar returns null, and the branch comes from br_name, with the user's br_id as the
        // fallback passed to to_int.
        doc_ref_no.Text = define_db().scalar("select max(COALESCE(bill_no2,0))+1 from bills2 where comp_id=@p0 and tr_type=@p1 and br_id=@p2",
            ps(int.Parse(comp_id), tr_type, to_int(br_name.Value, int.Parse(br_id)))) ?? "1";
    }
    void reset_fields(bool isNew)
    {
        h_comp_id.Text = comp_id;
        // The fund name is filled only while empty. It first uses the customer whose id is
        // sys_conf 1, then customer -3 of the company.
        if (fund_name.Text.Length == 0)
        {
            fund_name.Text = define_db().scalar("select name from customers where id=(select value_::integer from sys_conf where id=1) and comp_id=@p0", ps(int.Parse(comp_id))) ?? "";
            if (fund_name.Text.Length == 0) fund_name.Text = define_db().scalar("select name from customers where id=-3 and comp_id=@p0", ps(int.Parse(comp_id))) ?? "";
        }
        // For a new document, date, currency, branch and discount type keep any value already
        // chosen. Discount, remarks and customer are cleared, and a fresh number is taken.
        if (isNew)
        {
            Session["offer_tr_id"] = "";
            tr_id.Text = "";
            date_.Value = date_.Value == null ? DateTime.Now.Date : date_.Value;
            curr.Value = curr.Value == null ? 0 : curr.Value;
            br_name.Value = br_name.Value == null ? br_id : br_name.Value;
            discount_type.Value = discount_type.Value == null ? "1" : discount_type.Value;
            discount.Text = "";
            remarks.Text = "";
            cus_name.Value = "";
            set_doc_no();
        }
        this.hide_controls(!isNew);
        update_title();
    }
    int insert_row(OrderedDictionary NewValues)
    {
        // Returns 0 without writing when item, unit, quantity or price is missing. Otherwise it
        // inserts one row, but only if the unit name matches a row in units, since the select
        // joins items and units by id and name.
        if (NewValues["item_id"] == null || NewValues["unit_id"] == null
            || NewValues["qty"] == null || NewValues["item_price"] == null) return 0;
        int tax_id = to_int(NewValues["tax_id"], 0);
        // The quantity fills qty, qty_t and qty_pr alike. The price goes through
        // get_item_base_price with the unit name and the entered price. u_val falls back to 1 when
        // unit_item has no pair, and t_val is computed by get_tax_value from qty times price.
        return define_db().exec(new[] { @"insert into items_temp(item_id,item_type_id,qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,
base_unit,tax_id,t_val,tax_type_id,e_date,user_id,session_id)
select i.id,i.item_type_id,@p2,@p2,@p2,get_item_base_price(i.id,@p1,@p3),@p4,@p5,u.id,
 COALESCE((select u_val from unit_item where item_id=i.id and unit_id=u.id),1),i.unit_id,@p6,
 get_tax_value(@p6,@p2*@p3),(select tax_type_id from tax where id=@p6),@p7,@p8,@p9
from items i, units u where i.id=@p0 and u.name=@p1" },
            ps(int.Parse(NewValues["item_id"].ToString()), NewValues["unit_id"].ToString(), amount(NewValues["qty"]), amount(NewValues["item_price"]),
            to_int(curr.Value, 0), NewValues["remark"] == null ? "" : NewValues["remark"].ToString(),
            tax_id, day(NewValues["e_date"]), uid, sid));
    }
    int update_row(OrderedDictionary NewValues, OrderedDictionary Keys)
    {
        // Same checks and value rules as insert_row. The row is matched by its no_ (the grid key
        // id) together with this session and user, so another session's row with that number is
        // not touched.
        if (NewValues["item_id"] == null || NewValues["unit_id"] == null
            || NewValues["qty"] == null || NewValues["item_price"] == null) return 0;
        int tax_id = to_int(NewValues["tax_id"], 0);
        return define_db().exec(new[] { @"update items_temp set item_id=i.id,item_type_id=i.item_type_id,unit_id=u.id,qty=@p2,qty_t=@p2,qty_pr=@p2,
price=get_item_base_price(i.id,@p1,@p3),remark=@p5,u_val=COALESCE((select u_val from unit_item where item_id=i.id and unit_id=u.id),1),
curr_id=@p4,tax_id=@p6,t_val=get_tax_value(@p6,@p2*@p3),tax_type_id=(select tax_type_id from tax where id=@p6),e_date=@p7
from items i, units u where i.id=@p0 and u.name=@p1 and items_temp.no_=@p10 and items_temp.session_id=@p9 and items_temp.user_id=@p8" },
            ps(int.Parse(NewValues["item_id"].ToString()), NewValues["unit_id"].ToString(), amount(NewValues["qty"]), amount(NewValues["item_price"]),
            to_int(curr.Value, 0), NewValues["remark"] == null ? "" : NewValues["remark"].ToString(),
            tax_id, day(NewValues["e_date"]), uid, sid, int.Parse(Keys["id"].ToString())));
    }
    int delete_row(OrderedDictionary Keys)
    {
        // A row without a key is skipped, and the delete is limited to this session and user.
        if (Keys["id"] == null) return 0;
        return define_db().exec(new[] { "delete from items_temp where no_=@p0 and session_id=@p1 and user_id=@p2" }, ps(int.Parse(Keys["id"].ToString()), sid, uid));
    }
    void refresh_gv()
    {
        ASPxGridView1.DataBind();
    }
    void update_doc_total()
    {
        // Discount type 0 passes the entered value to each line unchanged. Any other type first
        // divides it by the number of staged lines, so 30 over 3 lines gives 10 each.
        // get_disc_value receives the type, that value and the line total qty*price*u_val. An
        // empty type counts as 1.
        int d_type = to_int(discount_type.Value, 1);
        decimal d = amount(discount.Text);
        string sql = d_type == 0
            ? "update items_temp set curr_id=@p0,discount_id=@p1,d_val=get_disc_value(@p1,@p2,(qty*price*u_val)::numeric) where session_id=@p3 and user_id=@p4"
            : "update items_temp set curr_id=@p0,discount_id=@p1,d_val=get_disc_value(@p1,@p2/(select count(*)::numeric from items_temp where session_id=@p3 and user_id=@p4),(qty*price*u_val)::numeric) where session_id=@p3 and user_id=@p4";
        // The grid rebinds only when at least one staged row was updated.
        if (define_db().exec(new[] { sql }, ps(to_int(curr.Value, 0), d_type, d, sid, uid)) > 0) refresh_gv();
    }
    void offer_save()
    {
        // A document with no lines is never saved.
        if (ASPxGridView1.VisibleRowCount == 0) return;
        object cus_id = DBNull.Value;
        string param2 = cus_name.Text;
        // A numeric customer value is saved as cus_id with param2 null. Otherwise cus_id is NULL
        // and the typed name goes to param2.
        if (to_int(cus_name.Value, 0) != 0) { cus_id = to_int(cus_name.Value, 0); param2 = null; }
        int d_type = to_int(discount_type.Value, 1);
        // Positions map to @p0..@p16. @p2 is the net from GetTotalSummaryValue_total, @p4 the
        // discount, @p5 the tax without sign, and @p15 a placeholder 0 replaced by the document id
        // below. @p13 and @p16 are user and session, which the lines statement uses.
        object[] hdr = {
            tr_type, date_.Value == null ? DateTime.Now.Date : Convert.ToDateTime(date_.Value).Date, (decimal)GetTotalSummaryValue_total(), d_type, (decimal)(double)GetTotalSummaryValue3(),
            (decimal)Math.Abs((double)GetTotalSummaryValue2()), cus_id, amount(doc_ref_no.Text), remarks.Text,
            to_int(curr.Value, 0), to_int(br_name.Value, int.Parse(br_id)), fund_name.Text,
            int.Parse(comp_id), uid, param2, 0, sid };
        // Both branches reuse this statement, copying the staged lines in no_ order under bill_id
        // @p15.
        string lines = @"insert into bill_transactions2(bill_id,item_id,qty,qty_pr,sls_u_price,unit_id,u_val,t_val,e_date)
select @p15,item_id,qty,qty_pr,price,unit_id,u_val,t_val,e_date from items_temp where session_id=@p16 and user_id=@p13 order by no_";
        int result;
        int id;
        // The document is updated only when hf_opt says saved (2) and Session holds an id.
        // Otherwise it is inserted as new, and both branches require their own page right first.
        if (hf_opt.Get("cbVal") != null && hf_opt.Get("cbVal").ToString() == "2" && edited_offer())
        {
            if (!this.pageEdit) { redirect_login(); return; }
            id = int.Parse(Session["offer_tr_id"].ToString());
            hdr[15] = id;
            // Header update, old line delete and line insert run in one exec with the same
            // parameters. The header changes only when company, type and check_user on r_user_id
            // match.
            result = define_db().exec(new[] { @"update bills2 set date_=@p1,due_date=@p1,amount=@p2,discount_id=@p3,d_amount=@p4,tax_amount=@p5,cus_id=@p6,
bill_no2=@p7,remarks=@p8,curr_id=@p9,br_id=@p10,cash_id=(select id from customers where name=@p11 and comp_id=@p12 limit 1),param2=@p14
where id=@p15 and tr_type=@p0 and comp_id=@p12 and check_user(r_user_id,@p13)",
                "delete from bill_transactions2 where bill_id=@p15", lines }, ps(hdr));
        }
        else
        {
            if (!this.pageAdd) { redirect_login(); return; }
            // The new id is one more than the largest id in bills2 across all companies and types,
            // so a max of 41 gives 42. The same id is also written to bill_no.
            id = Convert.ToInt32(define_db().scalar("select COALESCE(max(id),0)+1 from bills2"));
            hdr[15] = id;
            result = define_db().exec(new[] { @"insert into bills2(id,tr_type,date_,due_date,amount,discount_id,d_amount,tax_amount,cus_id,bill_type,bill_no2,
remarks,curr_id,br_id,cash_id,is_back,bill_no,comp_id,r_user_id,param2)
values(@p15,@p0,@p1,@p1,@p2,@p3,@p4,@p5,@p6,1,@p7,@p8,@p9,@p10,(select id from customers where name=@p11 and comp_id=@p12 limit 1),0,@p15,@p12,@p13,@p14)", lines }, ps(hdr));
        }
        // After a successful save Session holds the id, so the next save of this page becomes an
        // update.
        if (result > 0)
        {
            ASPxCallbackPanel1.JSProperties["cp_bill_succ"] = true;
            Session["offer_tr_id"] = id.ToString();
            tr_id.Text = id.ToString();
            ASPxFormLayout1.DataBind();
            reset_fields(false);
            refresh_gv();
        }
        else
        {
            ASPxCallbackPanel1.JSProperties["cp_error"] = true;
        }
    }
    void offer_delete()
    {
        if (!edited_offer()) return;
        if (!this.pageDelete) { redirect_login(); return; }
        int id = int.Parse(Session["offer_tr_id"].ToString());
        // Lines are removed only when their header matches company, type and user, and the header
        // is deleted next under the same conditions.
        int result = define_db().exec(new[] { "delete from bill_transactions2 where bill_id=@p0 and exists(select 1 from bills2 where id=@p0 and comp_id=@p1 and tr_type=@p2 and check_user(r_user_id,@p3))",
            "delete from bills2 where id=@p0 and comp_id=@p1 and tr_type=@p2 and check_user(r_user_id,@p3)" }, ps(id, int.Parse(comp_id), tr_type, uid));
        if (result > 0)
        {
            reset_table();
            reset_fields(true);
            refresh_gv();
        }
    }
    void print_offer()
    {
        // Saves first. It then redirects only when an id is in Session, which a failed save of a
        // new document does not leave.
        if (ASPxGridView1.VisibleRowCount == 0) return;
        offer_save();
        if (!edited_offer()) return;
        ASPxCallbackPanel1.JSProperties["cp_redirect"] = true;
        ASPxCallbackPanel1.JSProperties["cp_redirect_url"] = "print_offer.aspx";
    }
    protected void ASPxCallbackPanel1_Callback(object sender, CallbackEventArgsBase e)
    {
        this.get_user_info();
        try
        {
            string p = e.Parameter;
            // Other parameters: -200 shows the saved-document buttons, -300 refreshes fields
            // without a new number, -1 deletes, 2 recomputes totals, 5 prints, 7 renumbers a new
            // document, and 10 commits grid edits. Any other non-numeric text is taken as an item
            // code, and the add screen opens when check_item_exist returns 0.
            if (p.Length == 0) return;
            if (p == "-200") hide_controls(true);
            else if (p == "-300") reset_fields(false);
            else if (p == "1")
            {
                // Currency 0 skips the rate check. Any other currency needs a price on the
                // document date before saving.
                if (curr.Value != null && curr.Value.ToString() != "0" && check_curr_price_exist(curr.Value.ToString(), date_.Text) == 0)
                {
                    add_currency_price();
                    return;
                }
                offer_save();
            }
            else if (p == "-1") offer_delete();
            else if (p == "2") update_doc_total();
            else if (p == "5") print_offer();
            else if (p == "7") { if (!edited_offer()) set_doc_no(); }
            else if (p == "10") ASPxGridView1.UpdateEdit();
            else if (!is_number(p) && check_item_exist(p, comp_id) == 0) add_item_screen(p);
        }
        catch (Exception err)
        {
            // Exceptions are only written to file, so the client receives no cp_error from them.
            DB.fun.WriteErrorToFile(err);
        }
    }
    protected void UserControlChild1_AccountAdded(object sender, EventArgs e)
    {
    }
    protected void ASPxGridView1_RowDeleted(object sender, ASPxDataDeletedEventArgs e)
    {
        refresh_gv();
    }
    protected void ASPxGridView1_BatchUpdate(object sender, ASPxDataBatchUpdateEventArgs e)
    {
        this.get_user_info();
        BootstrapGridView gridView = sender as BootstrapGridView;
        // Deletes run first, then inserts, then updates, all against items_temp. cpHasChnage marks
        // any change and cpNew marks an insert.
        foreach (var args in e.DeleteValues)
        {
            if (delete_row(args.Keys) > 0) gridView.JSProperties["cpHasChnage"] = true;
        }
        foreach (var args in e.InsertValues)
        {
            if (insert_row(args.NewValues) > 0)
            {
                gridView.JSProperties["cpHasChnage"] = true;
                gridView.JSProperties["cpNew"] = true;
            }
        }
        foreach (var args in e.UpdateValues)
        {
            if (update_row(args.NewValues, args.Keys) > 0) gridView.JSProperties["cpHasChnage"] = true;
        }
        // Marked handled so the grid does not send these changes to its own data source. The
        // discount is then spread again over the new line count.
        e.Handled = true;
        update_doc_total();
    }
    protected void ASPxGridView1_CellEditorInitialize(object sender, ASPxGridViewEditorEventArgs e)
    {
    }
    protected void ASPxGridView1_InitNewRow(object sender, ASPxDataInitNewRowEventArgs e)
    {
        // A new row starts with the default tax.
        e.NewValues["tax_id"] = get_def_tax();
    }
    protected void ASPxGridView1_RowUpdating(object sender, ASPxDataUpdatingEventArgs e)
    {
        this.get_user_info();
        // The edit is written to items_temp here. The grid's own update is then cancelled and its
        // edit form closed.
        update_row(e.NewValues, e.Keys);
        e.Cancel = true;
        ASPxGridView1.CancelEdit();
    }
    protected void ASPxGridView1_RowValidating(object sender, ASPxDataValidationEventArgs e)
    {
        // A null item passes. Non-numeric item text is reported as not found in the item column.
        if (e.NewValues["item_id"] == null) return;
        if (!is_number(e.NewValues["item_id"].ToString()))
        {
            e.Errors[ASPxGridView1.Columns["item_id"]] = e.NewValues["item_id"].ToString() + ":Not found";
            ASPxGridView1.JSProperties["cpHasErrors"] = true;
        }
    }
    protected void ASPxGridView1_RowDeleting(object sender, ASPxDataDeletingEventArgs e)
    {
        this.get_user_info();
        // The row is deleted from staging here, and the grid's own delete is cancelled.
        delete_row(e.Keys);
        e.Cancel = true;
    }
    protected void ASPxGridView1_StartRowEditing(object sender, ASPxStartRowEditingEventArgs e)
    {
    }
    protected void ASPxGridView1_CustomButtonInitialize(object sender, ASPxGridViewCustomButtonEventArgs e)
    {
        // The help button is hidden on new rows, whose visible index is negative.
        if (e.ButtonID == "item_help")
            e.Visible = e.VisibleIndex < 0 ? DevExpress.Utils.DefaultBoolean.False : DevExpress.Utils.DefaultBoolean.True;
    }
    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        if (e.Column.FieldName == "item_price" || e.Column.FieldName == "qty" || e.Column.FieldName == "item_total")
            e.DisplayText = format_number(e.Value);
    }
    protected void btnAdd_Load(object sender, EventArgs e)
    {
        (sender as DevExpress.Web.ASPxButton).Visible = !ASPxGridView1.IsEditing;
    }
    protected void btnRefresh_Load(object sender, EventArgs e)
    {
        (sender as DevExpress.Web.ASPxButton).Visible = !ASPxGridView1.IsEditing;
    }
    protected void cusName_CustomFiltering(object sender, ListEditCustomFilteringEventArgs e)
    {
        // Every space-separated word must appear in name, acc_no or gsm. For example, "ali 05"
        // needs "ali" in one of those and "05" in one. Each word is highlighted in all three
        // columns.
        string[] words = e.Filter.Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
        string[] columns = new[] { "name", "acc_no", "gsm" };
        e.FilterExpression = DevExpress.Data.Filtering.CriteriaOperator.And(words.Select(w =>
            DevExpress.Data.Filtering.CriteriaOperator.Or(columns
            .Select(c => new DevExpress.Data.Filtering.FunctionOperator
            (DevExpress.Data.Filtering.FunctionOperatorType.Contains,
            new DevExpress.Data.Filtering.OperandProperty(c), w)))))
            .ToString();
        e.CustomHighlighting = columns.ToDictionary(c => c, c => words);
    }
    protected double GetTotalSummaryValue_total()
    {
        int round_val = get_web_conf("round");
        double sum = (double)GetTotalSummaryValue1(), tax = (double)GetTotalSummaryValue2();
        // The result is (tax < 0 ? sum - |tax| : sum) + |tax| - round(discount, round). For
        // example, sum 100, tax 15 and discount 10 give 105, while sum 115, tax -15 and discount 0
        // give 115.
        return (tax < 0 ? sum - Math.Abs(tax) : sum) + Math.Abs(tax) - Math.Round((double)GetTotalSummaryValue3(), round_val);
    }
    protected object GetTotalSummaryValue()
    {
        // With no rows the summary text is empty. Otherwise each non-zero part gets its own line
        // and the net line is always added.
        if (ASPxGridView1.VisibleRowCount == 0)
            return "";
        int round_val = get_web_conf("round");
        double sum = (double)GetTotalSummaryValue1(), tax = (double)GetTotalSummaryValue2(), disc = (double)GetTotalSummaryValue3();
        object summaryText = Resources.Resource.total;
        if (sum != 0) summaryText += "= " + format_number(tax < 0 ? sum - Math.Abs(tax) : sum);
        if (tax != 0) summaryText += "\n" + Resources.Resource.tax + "=   " + format_number(Math.Abs(tax));
        if (disc != 0) summaryText += "\n" + Resources.Resource.discount + "   =  " + format_number(Math.Round(disc, round_val));
        summaryText += "\n" + Resources.Resource.net + "  =  " + format_number(GetTotalSummaryValue_total());
        return summaryText;
    }
    protected object GetTotalSummaryValue1()
    {
        ASPxSummaryItem summaryItem1 = ASPxGridView1.TotalSummary.First(i => i.Tag == "C1_Sum");
        object v = ASPxGridView1.GetTotalSummaryValue(summaryItem1);
        // The C1_Sum summary is taken without sign, with a null or empty value counting as 0.
        // First throws if no summary carries that tag.
        return Math.Abs(double.Parse(v == null || v.ToString().Length == 0 ? "0" : v.ToString()));
    }
    protected object GetTotalSummaryValue2()
    {
        ASPxSummaryItem summaryItem1 = ASPxGridView1.TotalSummary.First(i => i.Tag == "C2_Sum");
        object v = ASPxGridView1.GetTotalSummaryValue(summaryItem1);
        // The C2_Sum summary keeps its sign, which GetTotalSummaryValue_total relies on.
        return double.Parse(v == null || v.ToString().Length == 0 ? "0" : v.ToString());
    }
    protected object GetTotalSummaryValue3()
    {
        // The entered discount loses its sign.
        double val1 = Math.Abs(double.Parse(this.discount.Text.Length == 0 ? "0" : this.discount.Text));
        if (discount_type.Value != null && discount_type.Value.ToString() == "0")
            val1 = val1 <= 100 ? val1 * (double)GetTotalSummaryValue1() / 100 : 0;
        return val1;
    }
}
