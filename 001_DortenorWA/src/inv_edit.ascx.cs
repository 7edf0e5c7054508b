using DevExpress.Web;
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Data;
using System.Linq;
using System.Web.UI;
using DevExpress.Web.Data;
using DevExpress.Web.Bootstrap;

// Stocktake (bills2 tr_type 7): the counted quantities per item go through the grid into items_temp;
// the save writes bills2 and bill_transactions2 (the count does not move stock; matching compares it).
public class userControls_inv_edit : dortenor.ControlBase
{
    protected System.Web.UI.ScriptManager ScriptManager1;
    protected BootstrapTextBox h_comp_id;
    protected DortenorWA.userControls.header_bill header_bill;
    protected ASPxSpinEdit ASPxFormLayout1_E1;
    protected BootstrapComboBox br_name;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_branches;
    protected BootstrapDateEdit date_;
    protected BootstrapSpinEdit doc_ref_no;
    protected BootstrapTextBox remarks;
    protected BootstrapTextBox tr_id;
    protected ASPxHiddenField h_item_id;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_tax;
    protected BootstrapGridViewCommandColumnCustomButton item_help;
    protected BootstrapGridView ASPxGridView1;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_accounts;
    protected BootstrapFormLayout ASPxFormLayout1;
    protected userControls_add_cash_account add_cash_account;
    protected userControls_add_account add_account;
    protected userControls_add_item add_item;
    protected BootstrapCallbackPanel ASPxCallbackPanel1;
    protected ASPxHiddenField hf;
    protected ASPxHiddenField hf_opt;
    protected ASPxHiddenField hf_tr_type;
    protected ASPxHiddenField hf_end_date;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_gv;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_items;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_units;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource1;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_end_date;

    const int tr_type = 7;
    string comp_id = "0", user_id = "1", br_id = "0";

    void get_user_info()
    {
        reset_sessions_info();
        comp_id = Session["comp_id"].ToString();
        user_id = Session["user_id"].ToString();
        br_id = Session["br_id"].ToString();
    }

    static object num(object v)
    {
        double d;
        return v != null && double.TryParse(v.ToString(), System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, out d) ? (object)d : DBNull.Value;
    }
    static object integer(object v)
    {
        long d;
        return v != null && long.TryParse(v.ToString(), out d) ? (object)(int)d : DBNull.Value;
    }
    static object day(object v)
    {
        DateTime d;
        return v != null && v.ToString().Length > 0 && DateTime.TryParse(v.ToString(), out d) ? (object)d.Date : DBNull.Value;
    }

    bool edited_bill()
    {
        return Session["inv_tr_id"] != null && Session["inv_tr_id"].ToString().Length > 0;
    }

    protected void Page_Load(object sender, EventArgs e)
    {
        get_user_info();
        VerifyPermission(8);
        if (!IsPostBack && !Page.IsCallback)
            on_load_page();
        hf_tr_type.Set("cbVal", tr_type);
        hf_end_date.Set("cbVal", get_sys_conf("25"));
    }

    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, "", false);
        ASPxGridView1.SettingsBehavior.AllowFocusedRow = false;
    }

    void on_load_page()
    {
        (get_uc_control("header_bill", "bill_title") as ASPxLabel).Text = "جرد";
        (get_uc_control("header_bill", "btn_info") as BootstrapButton).ClientVisible = false;
        Session["tr_type"] = tr_type;
        if (edited_bill())
        {
            tr_id.Text = Session["inv_tr_id"].ToString();
            get_temp_TRS(tr_id.Text);
            SqlDataSource1.SelectParameters["tr_id"].DefaultValue = tr_id.Text;
            SqlDataSource1.SelectParameters["tr_type"].DefaultValue = tr_type.ToString();
            ASPxFormLayout1.DataBind();
            reset_fields(false);
        }
        else
        {
            reset_table();
            ASPxFormLayout1.DataBind();
            reset_fields(true);
        }
        Page.Title = "جرد";
        if (get_sys_conf("25") == "1")
            ASPxGridView1.Columns["item_date"].Visible = true;
    }

    public void hide_controls(bool b)
    {
        try
        {
            (get_uc_control("header_bill", "btn_add") as BootstrapButton).ClientVisible = b ? pageEdit : pageAdd;
            (get_uc_control("header_bill", "btn_delete") as BootstrapButton).ClientVisible = b && pageDelete;
            (get_uc_control("header_bill", "btn_print") as BootstrapButton).ClientVisible = b && pageView;
        }
        catch { }
        hf_opt.Set("cbVal", b ? "2" : "1");
    }

    void reset_table()
    {
        define_db().exec(new[] { "delete from items_temp where check_user(user_id,@u) and session_id=@s" },
            DB.fun.p("u", integer(user_id)), DB.fun.p("s", Convert.ToString(Session["session_id"])));
    }

    void get_temp_TRS(string bill_id)
    {
        reset_table();
        define_db().exec(new[] { @"insert into items_temp(item_id,item_type_id,qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,
base_unit,tax_id,t_val,discount_id,d_val,e_date,session_id,user_id)
select a.item_id,b.item_type_id,a.qty,a.qty,a.qty_pr,a.sls_u_price,0,null,a.unit_id,a.u_val,
b.unit_id,null,a.t_val,null,0,a.e_date,@s,@u from bill_transactions2 a left join items b on b.id=a.item_id where a.bill_id=@id" },
            DB.fun.p("id", integer(bill_id)), DB.fun.p("u", integer(user_id)), DB.fun.p("s", Convert.ToString(Session["session_id"])));
    }

    void reset_fields(bool isNew)
    {
        if (isNew)
        {
            Session["inv_tr_id"] = "";
            reset_table();
        }
        hide_controls(!isNew);
        h_comp_id.Text = comp_id;
        if (isNew)
        {
            date_.Value = date_.Value ?? DateTime.Now.Date;
            tr_id.Text = "";
            remarks.Text = "";
            br_name.Value = br_name.Value ?? br_id;
            set_doc_no();
        }
    }

    void set_doc_no()
    {
        string max_no = define_db().scalar("select max(COALESCE(bill_no2,0)::numeric)+1 from bills2 where comp_id=@c and tr_type=@t",
            DB.fun.p("c", integer(comp_id)), DB.fun.p("t", tr_type));
        doc_ref_no.Text = string.IsNullOrEmpty(max_no) ? "1" : max_no;
    }

    // The line's values as parameters: item, unit name, counted quantity, unit price, remark, batch date.
    Npgsql.NpgsqlParameter[] line(OrderedDictionary v, object key)
    {
        object date = v["item_date"];
        return new[] {
            DB.fun.p("item", integer(v["item_id"])), DB.fun.p("unit", Convert.ToString(v["unit_id"])),
            DB.fun.p("qty", Math.Abs(Convert.ToDouble(num(v["qty"]) is double q ? q : 0))),
            DB.fun.p("price", Math.Abs(num(v["item_price"]) is double pr ? pr : 0)),
            DB.fun.p("remark", Convert.ToString(v["remark"])), DB.fun.p("edate", day(date)),
            DB.fun.p("u", integer(user_id)), DB.fun.p("s", Convert.ToString(Session["session_id"])), DB.fun.p("no", integer(key)) };
    }

    bool valid_line(OrderedDictionary v)
    {
        return v["item_id"] != null && v["unit_id"] != null && v["qty"] != null && integer(v["item_id"]) is int;
    }

    int insert_row(OrderedDictionary v)
    {
        if (!valid_line(v)) return 0;
        return define_db().exec(new[] { @"insert into items_temp(item_id,item_type_id,qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,base_unit,e_date,user_id,session_id)
values(@item,(select item_type_id from items where id=@item),@qty,@qty,@qty,get_item_base_price(@item,@unit,@price::numeric),0,@remark,
(select id from units where name=@unit),(select u_val from unit_item where item_id=@item and unit_id=(select id from units where name=@unit)),
(select unit_id from items where id=@item),@edate,@u,@s)" }, line(v, null));
    }

    int update_row(OrderedDictionary v, OrderedDictionary keys)
    {
        if (!valid_line(v)) return 0;
        return define_db().exec(new[] { @"update items_temp set item_id=@item,item_type_id=(select item_type_id from items where id=@item),
qty=@qty,qty_t=@qty,qty_pr=@qty,price=get_item_base_price(@item,@unit,@price::numeric),remark=@remark,unit_id=(select id from units where name=@unit),
u_val=(select u_val from unit_item where item_id=@item and unit_id=(select id from units where name=@unit)),e_date=@edate
where no_=@no and session_id=@s and user_id=@u" }, line(v, keys["id"]));
    }

    int delete_row(OrderedDictionary keys)
    {
        if (keys["id"] == null) return 0;
        return define_db().exec(new[] { "delete from items_temp where no_=@no and session_id=@s and user_id=@u" },
            DB.fun.p("no", integer(keys["id"])), DB.fun.p("u", integer(user_id)), DB.fun.p("s", Convert.ToString(Session["session_id"])));
    }

    void refresh_gv()
    {
        ASPxGridView1.DataBind();
    }

    void bill_save()
    {
        if (ASPxGridView1.VisibleRowCount == 0)
            return;
        if (!(integer(br_name.Value) is int))
        {
            ASPxCallbackPanel1.JSProperties["cp_error"] = true;
            return;
        }
        bool edit = hf_opt.Get("cbVal")?.ToString() == "2" && edited_bill();
        if (edit ? !pageEdit : !pageAdd)
        {
            redirect_login();
            return;
        }
        DB.fun c = define_db();
        object id = edit ? integer(Session["inv_tr_id"]) : integer(c.scalar("select COALESCE(max(id),0)+1 from bills2"));
        var ps = new[] {
            DB.fun.p("id", id), DB.fun.p("t", tr_type), DB.fun.p("date", day(date_.Value) is DateTime d ? d : DateTime.Now.Date),
            DB.fun.p("amount", Convert.ToDouble(GetTotalSummaryValue1())), DB.fun.p("no", num(doc_ref_no.Text)),
            DB.fun.p("remarks", remarks.Text ?? ""), DB.fun.p("br", integer(br_name.Value)),
            DB.fun.p("c", integer(comp_id)), DB.fun.p("u", integer(user_id)), DB.fun.p("s", Convert.ToString(Session["session_id"])) };
        string mine = " and exists(select 1 from bills2 where id=@id and comp_id=@c and tr_type=@t and check_user(r_user_id,@u))";
        string lines = @"insert into bill_transactions2(bill_id,item_id,qty,qty_pr,sls_u_price,unit_id,u_val,t_val,e_date)
select @id,item_id,qty,qty_pr,price,unit_id,u_val,t_val,e_date from items_temp where session_id=@s and user_id=@u";
        int records = edit
            ? c.exec(new[] {
                "update bills2 set date_=@date,amount=@amount,bill_no2=@no,remarks=@remarks,br_id=@br where id=@id and comp_id=@c and tr_type=@t and check_user(r_user_id,@u)",
                "delete from bill_transactions2 where bill_id=@id" + mine, lines + mine }, ps)
            : c.exec(new[] {
                @"insert into bills2(id,tr_type,date_,amount,bill_type,bill_no2,remarks,curr_id,br_id,comp_id,r_user_id)
values(@id,@t,@date,@amount,0,@no,@remarks,0,@br,@c,@u)", lines }, ps);
        if (records > 0)
        {
            ASPxCallbackPanel1.JSProperties["cp_bill_succ"] = true;
            tr_id.Text = "";
            ASPxFormLayout1.DataBind();
            reset_fields(true);
            refresh_gv();
        }
        else
            ASPxCallbackPanel1.JSProperties["cp_error"] = true;
    }

    void bill_delete()
    {
        if (!pageDelete)
        {
            redirect_login();
            return;
        }
        if (stock_docs.delete_doc(define_db(), "bills2", "bill_transactions2", tr_id.Text, new[] { tr_type }, comp_id, user_id) > 0)
        {
            tr_id.Text = "";
            reset_fields(true);
            refresh_gv();
        }
    }

    protected void ASPxCallbackPanel1_Callback(object sender, CallbackEventArgsBase e)
    {
        get_user_info();
        string p = e.Parameter ?? "";
        if (p == "-200") hide_controls(true);
        else if (p == "-300") reset_fields(false);
        else if (p == "1") bill_save();
        else if (p == "-1") bill_delete();
        else if (p == "2" || p == "7") refresh_gv();
        else if (p == "5")
        {
            Session["inv_tr_id"] = integer(tr_id.Text) is int id ? id.ToString() : "";
            ASPxCallbackPanel1.JSProperties["cp_redirect"] = true;
            ASPxCallbackPanel1.JSProperties["cp_redirect_url"] = "print_inv.aspx";
        }
        else if (p.Length > 0 && !is_number(p) && check_item_exist(p, comp_id) == 0)
        {
            ASPxCallbackPanel1.JSProperties["cp_add_item"] = p;
            ASPxCallbackPanel1.JSProperties["cp_comp_id"] = comp_id;
        }
    }

    protected void UserControlChild1_AccountAdded(object sender, EventArgs e)
    {
    }

    protected void ASPxGridView1_BatchUpdate(object sender, ASPxDataBatchUpdateEventArgs e)
    {
        get_user_info();
        foreach (ASPxDataDeleteValues args in e.DeleteValues)
            delete_row(args.Keys);
        foreach (ASPxDataInsertValues args in e.InsertValues)
        {
            insert_row(args.NewValues);
            ASPxGridView1.JSProperties["cpNew"] = true;
        }
        foreach (ASPxDataUpdateValues args in e.UpdateValues)
            update_row(args.NewValues, args.Keys);
        ASPxGridView1.JSProperties["cpHasChnage"] = true;
        e.Handled = true;
    }

    protected void ASPxGridView1_InitNewRow(object sender, ASPxDataInitNewRowEventArgs e)
    {
    }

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

    protected void ASPxGridView1_RowDeleting(object sender, ASPxDataDeletingEventArgs e)
    {
        delete_row(e.Keys);
    }

    protected void ASPxGridView1_RowDeleted(object sender, ASPxDataDeletedEventArgs e)
    {
        refresh_gv();
    }

    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        if (e.Column.FieldName == "qty")
            e.DisplayText = format_number(e.Value);
    }

    protected object GetTotalSummaryValue1()
    {
        ASPxSummaryItem item = ASPxGridView1.TotalSummary.First(i => i.Tag == "C1_Sum");
        return Math.Abs(Convert.ToDouble(ASPxGridView1.GetTotalSummaryValue(item) ?? 0));
    }

    protected object GetTotalSummaryValue()
    {
        return Resources.Resource.total + "= " + format_number(GetTotalSummaryValue1());
    }

    protected void btnAdd_Load(object sender, EventArgs e)
    {
        ((ASPxButton)sender).Visible = !ASPxGridView1.IsEditing;
    }

    protected void btnRefresh_Load(object sender, EventArgs e)
    {
        ((ASPxButton)sender).Visible = !ASPxGridView1.IsEditing;
    }

    protected void ASPxFormLayout1_DataBinding(object sender, EventArgs e)
    {
    }

    protected void ASPxFormLayout1_LayoutItemDataBound(object sender, LayoutItemDataBoundEventArgs e)
    {
        read_only_gv_formLayout(ASPxFormLayout1, ASPxGridView1, true);
    }
}
