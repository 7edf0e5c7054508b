/*
 * Compares the counts of a range of stocktakes of one store with that store's stock, and can post
 * the differences as adjustments. Page_Load sets the defaults of the combos and sets the grid's
 * source on each request. The callback parameter picks the action: 7 recomputes, 1 posts, and 5
 * recomputes and opens the print page. compare rebuilds the user's table and sets
 * Session["p_table"], which bind_gv needs before it reads anything. Posting and printing both call
 * compare first, so they work from fresh figures.
 */
using DevExpress.Web;
using System;
using System.Data;
using System.Web.UI;
using DevExpress.Web.Data;
using DevExpress.Web.Bootstrap;

// Stock matching: the counted quantities of the stocktakes (bills2 tr_type 7) of a store, from one
// stocktake number to another, against the store's stock at the date. The comparison is kept in the
// user's table inv_check_<user id> (the p_table print_inv_check.aspx reads); "post the differences"
// saves them as stock adjustments (bills tr_type 4: increase for a surplus, shortage for a deficit).
public class userControls_inv_check_edit : doc_editor
{
    protected System.Web.UI.ScriptManager ScriptManager1;
    protected BootstrapTextBox h_comp_id;
    protected DortenorWA.userControls.header_bill_inv_check header_bill;
    protected BootstrapComboBox br_name;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_branches_inv;
    protected BootstrapDateEdit date_;
    protected BootstrapComboBox f_bill_no;
    protected BootstrapComboBox t_bill_no;
    protected ASPxLabel error_label;
    protected ASPxHiddenField h_item_id;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_inv_no;
    protected BootstrapGridView ASPxGridView1;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_accounts;
    protected BootstrapTextBox tr_id;
    protected ASPxSpinEdit ASPxFormLayout1_E1;
    protected BootstrapFormLayout ASPxFormLayout1;
    protected BootstrapCallbackPanel ASPxCallbackPanel1;
    protected ASPxHiddenField hf;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_gv;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_items;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_units;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource1;

    // The user's matching table (a name made of digits only).
    string table() { return "inv_check_" + (integer(user_id) is int u ? u : 0).ToString().Replace("-", "m"); }

    /// <summary>
    /// The chosen date without its time part, or today when no date is chosen.
    /// </summary>
    DateTime date() { return date_.Value is DateTime d ? d.Date : DateTime.Now.Date; }

    protected void Page_Load(object sender, EventArgs e)
    {
        get_user_info();
        VerifyPermission(8);
        // Defaults are set only on the first request, so postbacks and callbacks keep the user's
        // choices.
        if (!IsPostBack && !Page.IsCallback)
        {
            (get_uc_control("header_bill", "bill_title") as ASPxLabel).Text = "مطابقة الجرد";
            Page.Title = "مطابقة الجرد";
            h_comp_id.Text = comp_id;
            date_.Value = date_.Value ?? DateTime.Now.Date;
            br_name.DataBind();
            if (br_name.Value == null && br_name.Items.Count > 0) br_name.SelectedIndex = 0;
            f_bill_no.DataBind();
            t_bill_no.DataBind();
            // The from-number takes the list's last entry and the to-number its first. compare
            // uses least/greatest of the two, so their order does not matter.
            if (f_bill_no.Items.Count > 0)
            {
                f_bill_no.SelectedIndex = f_bill_no.Items.Count - 1;
                t_bill_no.SelectedIndex = 0;
            }
        }
        // This sets only the data source, and it does so on every request, so the grid can rebind
        // on its own callbacks. Before any comparison exists, the source is null.
        bind_gv(false);
    }

    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, "", false);
        ASPxGridView1.SettingsBehavior.AllowFocusedRow = false;
    }

    void bind_gv(bool bind)
    {
        // The table name comes from table() and is concatenated into the query, because an
        // identifier cannot be a parameter. Only the current store's rows are read.
        ASPxGridView1.DataSource = Session["p_table"] != null && integer(br_name.Value) is int br
            ? define_db().query("select * from " + table() + " where br_id=@br order by item_name,e_date", DB.fun.p("br", br))
            : null;
        if (bind) ASPxGridView1.DataBind();
    }

    // Count (stocktake lines, in base units) against stock (movements up to the date) per item
    // counted, with the average purchase cost.
    void compare()
    {
        error_label.Text = "";
        // A store or either number that integer() rejects stops the method with a message, leaving
        // the table and the session unchanged.
        if (!(integer(br_name.Value) is int) || !(integer(f_bill_no.Value) is int) || !(integer(t_bill_no.Value) is int))
        {
            error_label.Text = "اختر الفرع وأرقام الجرد";
            return;
        }
        // With system setting 25 equal to 1, the count and the stock are split by e_date.
        // Otherwise e_date is null on both sides and each item has one row.
        bool by_date = get_sys_conf("25") == "1";
        string t = table();
        // The delete empties the whole table, including other stores' rows. The count is qty times
        // u_val (0 or null taken as 1) over the store's stocktakes whose ids lie between the two
        // numbers. The stock sums the moves up to the date, and its cost is the quantity-weighted
        // average of the incoming moves. A counted item with no moves gets stock 0 and cost 0; an
        // item that was never counted is left out. For example, counted 12 against stock 10 gives
        // diff 2.
        define_db().exec(new[] {
            "create table if not exists " + t + @"(_id text,br_id integer,br_name text,item_id integer,item_name text,unit_item text,
inv_qty numeric,br_qty numeric,diff_qty numeric,item_cost numeric,e_date date)",
            "delete from " + t,
            "insert into " + t + @" select i.item_id::text,@br,br.name,i.item_id,it.name,u.name,i.q,COALESCE(s.q,0),i.q-COALESCE(s.q,0),COALESCE(s.cost,0),i.e_date
from (select l.item_id,case when @by_date then l.e_date end e_date,sum(COALESCE(l.qty,0)*COALESCE(nullif(l.u_val,0),1)) q
      from bills2 b join bill_transactions2 l on l.bill_id=b.id
      where b.comp_id=@c and b.tr_type=7 and b.br_id=@br and b.id between least(@f,@t) and greatest(@f,@t) group by 1,2) i
left join (select m.item_id,case when @by_date then m.e_date end e_date,sum(m.qty) q,
      COALESCE(sum(case when m.qty>0 then m.qty*m.cost end)/nullif(sum(case when m.qty>0 then m.qty end),0),0) cost
      from item_moves(@c) m where m.br_id=@br and m.date_<=@date group by 1,2) s
  on s.item_id=i.item_id and s.e_date is not distinct from i.e_date
join items it on it.id=i.item_id left join units u on u.id=it.unit_id left join branches br on br.id=@br" },
            DB.fun.p("br", integer(br_name.Value)), DB.fun.p("f", integer(f_bill_no.Value)), DB.fun.p("t", integer(t_bill_no.Value)),
            DB.fun.p("c", integer(comp_id)), DB.fun.p("date", date()), DB.fun.p("by_date", by_date));
        // Marks that the table now holds a comparison, which bind_gv and the print check for.
        Session["p_table"] = t;
        bind_gv(true);
    }

    // The differences become two adjustments of the store: adj_type 2 (increase) for the surplus,
    // 3 (shortage) for the deficit, at the matching date and the average cost.
    void post_differences()
    {
        compare();
        // Nothing is posted when compare failed or when pageAdd is false.
        if (Session["p_table"] == null || !pageAdd) return;
        DB.fun c = define_db();
        int records = 0;
        // Pass 2 takes the rows with a surplus and pass 3 the rows with a deficit. A pass with no
        // such rows writes no bill.
        foreach (int adj in new[] { 2, 3 })
        {
            string rows = "from " + table() + " where br_id=@br and " + (adj == 2 ? "diff_qty>0" : "diff_qty<0");
            if (c.scalar("select count(*) " + rows, DB.fun.p("br", integer(br_name.Value))) == "0") continue;
            // The new bill id is the largest existing id plus one, read before the insert.
            object id = integer(c.scalar("select COALESCE(max(id),0)+1 from bills"));
            // The amount is the sum of |diff| × cost, and bill_no2 is the next number among the
            // company's tr_type 4 bills. Each line takes |diff| as its qty. For example, diff −3
            // at cost 5 gives a shortage line of 3 and adds 15 to the amount. The lines statement
            // reuses the row filter with the table aliased as a and joined to items.
            records += c.exec(new[] {
                @"insert into bills(id,tr_type,date_,amount,tran_status,bill_type,bill_no2,remarks,curr_id,br_id,adj_id,comp_id,user_id,r_user_id)
select @id,4,@date,COALESCE((select sum(abs(diff_qty)*item_cost) " + rows + @"),0),2,0,
(select COALESCE(max(bill_no2::numeric),0)+1 from bills where comp_id=@c and tr_type=4),'مطابقة الجرد',0,@br,@adj,@c,@u,@u",
                @"insert into bill_transactions(bill_id,item_id,item_type_id,qty,qty_t,qty_pr,cost_price,curr_id,unit_id,u_val,base_unit,e_date)
select @id,a.item_id,i.item_type_id,abs(a.diff_qty),abs(a.diff_qty),abs(a.diff_qty),a.item_cost,0,i.unit_id,1,i.unit_id,a.e_date
" + rows.Replace("from " + table(), "from " + table() + " a join items i on i.id=a.item_id").Replace(" br_id=", " a.br_id=") },
                DB.fun.p("id", id), DB.fun.p("date", date()), DB.fun.p("br", integer(br_name.Value)), DB.fun.p("adj", adj),
                DB.fun.p("c", integer(comp_id)), DB.fun.p("u", integer(user_id)));
        }
        // Once anything is written, the item calculations are rebuilt, the client is told of
        // success, and the comparison is recomputed and rebound.
        if (records > 0)
        {
            define_db().recreate_items_calc();
            ASPxCallbackPanel1.JSProperties["cp_bill_succ"] = true;
            compare();
        }
    }

    protected void ASPxCallbackPanel1_Callback(object sender, CallbackEventArgsBase e)
    {
        get_user_info();
        string p = e.Parameter ?? "";
        if (p == "7") compare();
        else if (p == "1") post_differences();
        else if (p == "5")
        {
            compare();
            if (Session["p_table"] == null) return;
            // the print leaves out the rows without a difference and needs one row at least
            if (define_db().scalar("select count(*) from " + table() + " where br_id=@br and round(diff_qty,7)<>0",
                DB.fun.p("br", integer(br_name.Value))) == "0")
            {
                error_label.Text = "لا توجد فروقات للطباعة";
                return;
            }
            // The store, the date and the two stocktake numbers go to the session for the print
            // page; the client redirects when it sees cp_redirect.
            Session["p_br_id"] = integer(br_name.Value).ToString();
            Session["p_date"] = date().ToString("yyyy-MM-dd");
            Session["p_f_bill_no"] = f_bill_no.Text;
            Session["p_t_bill_no"] = t_bill_no.Text;
            ASPxCallbackPanel1.JSProperties["cp_redirect"] = true;
            ASPxCallbackPanel1.JSProperties["cp_redirect_url"] = "print_inv_check.aspx";
        }
    }

    // The comparison is computed, not entered: the grid's edits change nothing.
    protected void ASPxGridView1_BatchUpdate(object sender, ASPxDataBatchUpdateEventArgs e)
    {
        // Marking the batch handled skips the grid's own save.
        e.Handled = true;
    }

    protected void ASPxGridView1_RowUpdating(object sender, ASPxDataUpdatingEventArgs e)
    {
        e.Cancel = true;
    }

    protected void ASPxGridView1_RowDeleting(object sender, ASPxDataDeletingEventArgs e)
    {
        e.Cancel = true;
    }

    protected void ASPxGridView1_StartRowEditing(object sender, ASPxStartRowEditingEventArgs e)
    {
        e.Cancel = true;
    }

    protected void ASPxGridView1_RowDeleted(object sender, ASPxDataDeletedEventArgs e)
    {
    }

    protected void ASPxGridView1_InitNewRow(object sender, ASPxDataInitNewRowEventArgs e)
    {
    }

    protected void ASPxGridView1_RowValidating(object sender, ASPxDataValidationEventArgs e)
    {
    }

    protected void ASPxGridView1_CellEditorInitialize(object sender, ASPxGridViewEditorEventArgs e)
    {
    }

    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        // Only the three quantity columns go through format_number.
        if (e.Column.FieldName == "inv_qty" || e.Column.FieldName == "br_qty" || e.Column.FieldName == "diff_qty")
            e.DisplayText = format_number(e.Value);
    }

    protected void ASPxFormLayout1_DataBinding(object sender, EventArgs e)
    {
    }

    protected void ASPxFormLayout1_LayoutItemDataBound(object sender, LayoutItemDataBoundEventArgs e)
    {
    }
}
