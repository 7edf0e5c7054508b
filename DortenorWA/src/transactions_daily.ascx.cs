/*
 * Keeps an editable copy of one journal entry's lines in tr_p_temps, scoped by user and session
 * id, and writes that copy into transactions only when the entry is saved. Page_Load either
 * reloads a stored entry named by Session["daily_tr_id"] into the copy or starts a blank entry
 * with fresh p_id and reference numbers. Grid events edit the copied rows one line at a time
 * through save_row and delete_row. The callback panel maps numeric codes to header refresh, save,
 * print and delete. Most queries get their shared @u, @s and @c parameters from ps, and hf_opt
 * tells later callbacks whether an existing entry is being edited.
 */
using DevExpress.Web;
using DevExpress.Web.Bootstrap;
using dortenor;
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Linq;
using System.Web.UI.WebControls;

// Journal entries (bill_id -2): lines go through the grid into tr_p_temps for this user and session,
// and the callback panel saves them into transactions when debits equal credits.
public class userControls_transactions_daily : ControlBase
{
    protected BootstrapTextBox h_comp_id;
    protected DortenorWA.userControls.header_bill header_bill;
    protected BootstrapSpinEdit ASPxFormLayout1_E1;
    protected BootstrapSpinEdit doc_ref_no;
    protected BootstrapDateEdit date_;
    protected BootstrapComboBox curr;
    protected SqlDataSource SqlDataSource_curr;
    protected BootstrapTextBox remarks;
    protected BootstrapTextBox tr_id;
    protected BootstrapGridView ASPxGridView1;
    protected SqlDataSource SqlDataSource_accounts;
    protected ASPxLabel label_error;
    protected BootstrapFormLayout ASPxFormLayout1;
    protected userControls_add_account add_account;
    protected userControls_add_curr_price add_curr_price;
    protected userControls_add_curr_price_tr add_curr_price_tr;
    protected BootstrapCallbackPanel ASPxCallbackPanel1;
    protected ASPxHiddenField hf;
    protected ASPxHiddenField hf_opt;
    protected ASPxHiddenField hf_bill_id_;
    protected SqlDataSource SqlDataSource_cc_cus;
    protected SqlDataSource SqlDataSource_gv;
    protected SqlDataSource SqlDataSource1;
    /// <summary>
    /// Placeholder values; get_user_info replaces them from the session, and the page load and
    /// every data-changing handler call it first.
    /// </summary>
    private string comp_id = "0";
    private string user_id = "1";
    private DB.fun data;
    /// <summary>
    /// Stored in Session["tr_type"] and passed to the currency price checks in the save and batch
    /// paths.
    /// </summary>
    const string tr_type = "-2";
    /// <summary>
    /// Shared FROM/WHERE tail for this user's and session's rows of bill -2; selects append it
    /// whole, and updates cut it at " where" to reuse only the filter after their SET clause.
    /// </summary>
    const string lines = " from tr_p_temps where bill_id=-2 and user_id=@u::int and session_id=@s";

    protected void Page_Load(object sender, EventArgs e)
    {
        get_user_info();
        VerifyPermission(3);
        // Setup runs only on the first plain request, so staged lines and field values survive
        // later postbacks and callbacks.
        if (!IsPostBack && !Page.IsCallback)
        {
            if (Session["mobile"] != null)
                ASPxFormLayout1.SettingsAdaptivity.AdaptivityMode = FormLayoutAdaptivityMode.SingleColumnWindowLimit;
            hf_bill_id_.Set("cbVal", -2);
            Session["tr_type"] = tr_type;
            // Any id in the query string drops the remembered entry, so the page opens a blank
            // one; the id value itself is not read here.
            if (Request.QueryString["id"] != null)
                Session["daily_tr_id"] = null;
            // Reopening copies the stored lines into the staging table, binds the header fields,
            // then switches to edit mode through reset_fields(false).
            if (Session["daily_tr_id"] != null && Session["daily_tr_id"].ToString().Length > 0)
            {
                tr_id.Text = Session["daily_tr_id"].ToString();
                get_temp_TRS(tr_id.Text);
                bind_form();
                reset_fields(false);
                // A missing date after binding means no header row was bound for this id and
                // company, so the page falls back to a blank entry.
                if (date_.Value == null)
                {
                    Session["daily_tr_id"] = null;
                    reset_fields(true);
                }
            }
            else
                reset_fields(true);
            Page.Title = "قيد يومي";
            // The cost-centre column stays hidden unless system setting 21 is "1".
            if (get_sys_conf("21") == "1")
                ASPxGridView1.Columns["cc_cus_id"].Visible = true;
            set_header();
        }
    }

    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, "", false);
    }

    private void get_user_info()
    {
        reset_sessions_info();
        comp_id = Session["comp_id"].ToString();
        user_id = Session["user_id"].ToString();
        data = define_db();
    }

    /// <summary>
    /// Relabels the shared header_bill control: sets its title and replaces one word in the add and
    /// delete button captions. The empty catch leaves the captions unchanged if a control is not
    /// found.
    /// </summary>
    private void set_header()
    {
        try
        {
            ((ASPxLabel)get_uc_control("header_bill", "bill_title")).Text = "قيد يومي";
            foreach (string b in new[] { "btn_add", "btn_delete" })
                ((BootstrapButton)get_uc_control("header_bill", b)).Text = ((BootstrapButton)get_uc_control("header_bill", b)).Text.Replace("الفاتورة", "القيد");
        }
        catch { }
    }

    private Npgsql.NpgsqlParameter[] ps(params Npgsql.NpgsqlParameter[] more)
    {
        return new[] { DB.fun.p("u", user_id), DB.fun.p("s", Session["session_id"].ToString()), DB.fun.p("c", comp_id) }.Concat(more).ToArray();
    }

    /// <summary>
    /// Returns yyyy-MM-dd text for the ::date casts, using today when the editor holds no DateTime.
    /// </summary>
    private string doc_date()
    {
        return (date_.Value is DateTime d ? d : DateTime.Today).ToString("yyyy-MM-dd");
    }

    private void bind_form()
    {
        SqlDataSource1.SelectParameters["comp_id"].DefaultValue = comp_id;
        // An empty id is passed as -1 instead of an empty string.
        SqlDataSource1.SelectParameters["tr_id"].DefaultValue = tr_id.Text.Length == 0 ? "-1" : tr_id.Text;
        ASPxFormLayout1.DataBind();
    }

    /// <summary>
    /// b is true while an existing entry is open: delete shows only with delete permission, and the
    /// add button's visibility follows edit permission instead of add permission.
    /// </summary>
    public void hide_controls(bool b)
    {
        try
        {
            ((BootstrapButton)get_uc_control("header_bill", "btn_delete")).ClientVisible = b && pageDelete;
            ((BootstrapButton)get_uc_control("header_bill", "btn_add")).ClientVisible = b ? pageEdit : pageAdd;
            ((BootstrapButton)get_uc_control("header_bill", "btn_print")).ClientVisible = pageView;
        }
        catch { }
        // "2" marks edit mode and "1" a new entry; bill_save and print_bill read this to pick the
        // permission check and the owner.
        hf_opt.Set("cbVal", b ? "2" : "1");
    }

    private void reset_table()
    {
        // Clears this session's staged rows so lines from an earlier entry cannot leak into the
        // next one.
        data.exec(new[] { "delete from tr_p_temps where check_user(user_id,@u::int) and session_id=@s" }, ps());
    }

    private void get_temp_TRS(string tr_id_)
    {
        reset_table();
        // Copies the stored lines of one entry into staging, stamped with this session and user,
        // in stored id order. "in" is quoted because it is an SQL keyword, and it lands in in_.
        data.exec(new[] { @"insert into tr_p_temps(p_id,p_amount,date_,p_date,p_remarks,p_ref_no,cus_id,t_cus_id,out,in_,
curr_id,p_curr_id,bill_id,remarks,tr_type,cash_id,curr_price,p_curr_price,curr_mod,param1,param2,session_id,user_id,cc_cus_id)
select p_id,p_amount,date_,p_date,p_remarks,p_ref_no,cus_id,t_cus_id,out,""in"",curr_id,p_curr_id,bill_id,remarks,tr_type,cash_id,
curr_price,p_curr_price,curr_mod,param1,param2,@s,@u::int,cc_cus_id
from transactions where bill_id=-2 and p_id=@p::bigint and comp_id=@c::int and check_user(r_user_id,@u::int) order by id" },
            ps(DB.fun.p("p", tr_id_)));
    }

    private void reset_fields(bool isNew)
    {
        if (isNew)
        {
            Session["daily_tr_id"] = null;
            reset_table();
            date_.Value = date_.Value ?? DateTime.Now.Date;
            curr.Value = curr.Value ?? 0;
            remarks.Text = "";
            // The next id is one above the larger maximum p_id of stored and staged rows. For
            // example, 40 stored and 42 staged give 43, so an id already held by another session's
            // staged entry is not reused.
            tr_id.Text = data.scalar(@"select greatest((select COALESCE(max(p_id),0) from transactions),
 (select COALESCE(max(p_id),0) from tr_p_temps))+1");
            // Reference numbers count per company among journal entries only.
            doc_ref_no.Text = data.scalar("select COALESCE(max(p_ref_no),0)+1 from transactions where bill_id=-2 and comp_id=@c::int", ps());
        }
        // A new entry shows add and hides delete; an existing one does the reverse.
        hide_controls(!isNew);
        h_comp_id.Text = comp_id;
        label_error.Text = "";
        curr.Buttons[0].ClientVisible = false;
        refresh_gv();
    }

    private void refresh_gv()
    {
        ASPxGridView1.DataBind();
    }

    /// <summary>
    /// A line is valid only when the account value is numeric and exactly one of credit or debit is
    /// nonzero. A credit gives in_ = 1 and a debit gives in_ = -1, with out_ the absolute amount.
    /// For example, cr 0 and db -250 give in_ = -1 and out_ = 250, while cr 100 and db 100 are
    /// rejected.
    /// </summary>
    private bool line_values(OrderedDictionary v, out int in_, out decimal out_)
    {
        in_ = 0; out_ = 0;
        decimal cr = to_dec(v["cr_amount"]), db = to_dec(v["db_amount"]);
        if (v["cus_name"] == null || !is_number(v["cus_name"].ToString())) return false;
        if ((cr == 0) == (db == 0)) return false;
        in_ = cr != 0 ? 1 : -1;
        out_ = Math.Abs(cr != 0 ? cr : db);
        return true;
    }

    private static decimal to_dec(object o)
    {
        decimal d;
        // Parses with the invariant culture and NumberStyles.Any; null or unparseable text counts
        // as 0.
        return o != null && decimal.TryParse(o.ToString(), System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, out d) ? d : 0;
    }

    /// <summary>
    /// Returns the affected row count, and 0 means the line was rejected. A null key inserts a new
    /// staged row; otherwise the row with that no_ is updated.
    /// </summary>
    private int save_row(OrderedDictionary v, object key)
    {
        int in_; decimal out_;
        if (!line_values(v, out in_, out out_)) return 0;
        // Uses the line's currency, else the header currency, else 0.
        object curr_id = v["curr_name"] ?? curr.Value ?? 0;
        // A nonzero currency with no price for the document date asks the client, through grid
        // properties, to add one; the line is still saved.
        if (curr_id.ToString() != "0" && check_curr_price_exist(curr_id.ToString(), doc_date()) == 0)
            add_currency_price(get_text_by_value("curr_name", curr_id, ASPxGridView1));
        var prm = ps(DB.fun.p("cus", v["cus_name"].ToString()), DB.fun.p("d", doc_date()), DB.fun.p("in", in_.ToString()),
            DB.fun.p("out", out_.ToString(System.Globalization.CultureInfo.InvariantCulture)), DB.fun.p("rem", v["remarks"]?.ToString()),
            DB.fun.p("cur", curr_id.ToString()), DB.fun.p("pcur", (curr.Value ?? 0).ToString()), DB.fun.p("p", tr_id.Text),
            DB.fun.p("prem", remarks.Text), DB.fun.p("ref", doc_ref_no.Text), DB.fun.p("cc", v["cc_cus_id"]?.ToString()),
            DB.fun.p("no", key?.ToString()));
        // The update leaves p_id, p_remarks and p_ref_no alone; update_doc_total and bill_save
        // restamp those later. nullif turns an empty ref or cost centre into SQL null.
        string sql = key == null
            ? @"insert into tr_p_temps(cus_id,date_,p_date,in_,out,remarks,bill_id,curr_id,p_curr_id,tr_type,user_id,session_id,p_id,p_remarks,p_ref_no,cc_cus_id)
values(@cus::int,@d::date,@d::date,@in::int,@out::numeric,@rem,-2,@cur::int,@pcur::int,-2,@u::int,@s,@p::bigint,@prem,nullif(@ref,'')::numeric,nullif(@cc,'')::int)"
            : @"update tr_p_temps set cus_id=@cus::int,date_=@d::date,p_date=@d::date,in_=@in::int,out=@out::numeric,remarks=@rem,curr_id=@cur::int,
p_curr_id=@pcur::int,cc_cus_id=nullif(@cc,'')::int where no_=@no::int and bill_id=-2 and user_id=@u::int and session_id=@s";
        return data.exec(new[] { sql }, prm);
    }

    private int delete_row(OrderedDictionary keys)
    {
        // A delete without an id key touches nothing and reports 0.
        if (keys["id"] == null) return 0;
        return data.exec(new[] { "delete from tr_p_temps where no_=@no::int and user_id=@u::int and session_id=@s" },
            ps(DB.fun.p("no", keys["id"].ToString())));
    }

    private void add_account_screen(string name)
    {
        if (name.Length == 0) return;
        // The client reads these properties to open the add-account dialog with the typed name.
        ASPxCallbackPanel1.JSProperties["cp_add_account"] = name;
        ASPxCallbackPanel1.JSProperties["cp_comp_id"] = comp_id;
    }

    private void add_currency_price(string curr_tr_ = null, bool panel_ = false)
    {
        // With no currency name or with panel_ set, the prompt goes to the callback panel;
        // otherwise it goes to the grid.
        var js = curr_tr_ == null || panel_ ? ASPxCallbackPanel1.JSProperties : ASPxGridView1.JSProperties;
        // The header-currency prompt is skipped when the header currency is 0.
        if (curr_tr_ == null && (curr.Value ?? 0).ToString() == "0") return;
        js["cp_add_curr"] = curr_tr_ ?? curr.Text;
        js["cp_comp_id"] = comp_id;
        js["cp_add_curr_date"] = doc_date();
    }

    private void update_doc_total()
    {
        // Copies the header date, currency, id and remarks onto every staged line, so header edits
        // made after lines were entered are carried over.
        data.exec(new[] { "update tr_p_temps set p_date=@d::date,date_=@d::date,p_curr_id=@pcur::int,p_id=@p::bigint,p_remarks=@prem" + lines.Substring(lines.IndexOf(" where")) },
            ps(DB.fun.p("d", doc_date()), DB.fun.p("pcur", (curr.Value ?? 0).ToString()), DB.fun.p("p", tr_id.Text), DB.fun.p("prem", remarks.Text)));
        refresh_gv();
    }

    private bool bill_save(bool reset)
    {
        label_error.Text = "";
        // With no staged lines the save fails silently, with no error message.
        if (data.scalar("select count(*)" + lines, ps()) == "0") return false;
        update_doc_total();
        // debits and credits of the entry, in local currency
        string diff = data.scalar("select round(COALESCE(sum(in_*out*(case when curr_price=0 then 1 else curr_price end)),0),4)" + lines, ps());
        if (to_dec(diff) != 0)
        {
            label_error.Text = "القيد غير متوازن: الفرق " + format_number(to_dec(diff));
            ASPxCallbackPanel1.JSProperties["cp_error"] = label_error.Text;
            return false;
        }
        bool edit = hf_opt.Get("cbVal").ToString() == "2";
        // Edit mode needs edit permission and a new entry needs add permission; otherwise the user
        // is redirected to login.
        if (edit ? !pageEdit : !pageAdd)
        {
            redirect_login();
            return false;
        }
        var prm = ps(DB.fun.p("p", tr_id.Text), DB.fun.p("ref", doc_ref_no.Text), DB.fun.p("prem", remarks.Text));
        // An edit keeps the stored owner, falling back to the current user when none is found.
        string owner = edit ? "COALESCE((select max(r_user_id) from transactions where bill_id=-2 and p_id=@p::bigint and comp_id=@c::int),@u::int)" : "@u::int";
        // These run in order: stamp p_amount as the local-currency credit total divided by the
        // header price (300 at price 1.5 gives 200), delete the stored lines of this p_id, then
        // insert the staged lines by no_. Empty line remarks take the entry remarks.
        int cnt = data.exec(new[] {
            @"update tr_p_temps set p_ref_no=nullif(@ref,'')::numeric,p_remarks=@prem,bill_id=-2,tr_type=-2,
p_amount=(select sum(out*(case when curr_price=0 then 1 else curr_price end)) from tr_p_temps t where t.bill_id=-2 and t.in_=1 and t.user_id=@u::int and t.session_id=@s)
/(case when p_curr_price=0 then 1 else p_curr_price end)" + lines.Substring(lines.IndexOf(" where")),
            "delete from transactions where p_id=@p::bigint and comp_id=@c::int and bill_id=-2 and p_id<>0 and check_user(r_user_id,@u::int)",
            @"insert into transactions(p_id,p_amount,p_remarks,p_ref_no,cus_id,t_cus_id,out,""in"",curr_id,p_curr_id,bill_id,remarks,date_,p_date,
curr_price,p_curr_price,tr_type,cash_id,curr_mod,param1,param2,user_id,r_user_id,comp_id,cc_cus_id)
select p_id,p_amount,p_remarks,p_ref_no,cus_id,t_cus_id,out,in_,curr_id,p_curr_id,bill_id,COALESCE(nullif(remarks,''),p_remarks),date_,p_date,
curr_price,p_curr_price,tr_type,cash_id,curr_mod,param1,param2,user_id," + owner + ",@c::int,cc_cus_id" + lines + " order by no_" }, prm);
        if (cnt == 0) return false;
        // Remembers the saved id for the print page before a reset clears tr_id.
        Session["daily_p_tr_id"] = tr_id.Text;
        // reset starts a blank entry; otherwise the saved entry stays open in edit mode.
        if (reset)
        {
            tr_id.Text = "";
            reset_fields(true);
            bind_form();
        }
        else
        {
            Session["daily_tr_id"] = tr_id.Text;
            hide_controls(true);
        }
        return true;
    }

    private void bill_delete()
    {
        if (!pageDelete)
        {
            redirect_login();
            return;
        }
        // Deletes only stored lines; the form resets, and the staged rows are cleared, only when
        // something was deleted.
        if (data.exec(new[] { "delete from transactions where p_id=@p::bigint and comp_id=@c::int and bill_id=-2 and p_id<>0 and check_user(r_user_id,@u::int)" },
            ps(DB.fun.p("p", tr_id.Text))) > 0)
        {
            tr_id.Text = "";
            reset_fields(true);
        }
    }

    private void print_bill(bool reset)
    {
        // Printing goes ahead after a successful save, or in edit mode even when the save failed,
        // so an unchanged stored entry can still be printed.
        if (!bill_save(reset) && hf_opt.Get("cbVal").ToString() != "2") return;
        if (!reset) Session["daily_p_tr_id"] = tr_id.Text;
        ASPxCallbackPanel1.JSProperties["cp_redirect"] = true;
        ASPxCallbackPanel1.JSProperties["cp_redirect_url"] = "print_daily.aspx";
    }

    /// <summary>
    /// Codes: -200 edit mode, -300 refresh without reset, -1 delete, 2 restamp header, 5 save and
    /// print, 13 save, print and start new, 1 save and start new. Any other non-numeric text is an
    /// account name to offer to create.
    /// </summary>
    protected void ASPxCallbackPanel1_Callback(object sender, CallbackEventArgsBase e)
    {
        get_user_info();
        string prm = e.Parameter ?? "";
        if (prm.Length == 0) return;
        switch (prm)
        {
            case "-200": hide_controls(true); return;
            case "-300": reset_fields(false); return;
            case "-1": bill_delete(); return;
            case "2": update_doc_total(); return;
            case "5": print_bill(false); return;
            case "13": print_bill(true); return;
            case "1":
                // The header currency is checked for a price first, then any currency on the
                // staged lines; the first one missing a price is prompted for and the save waits.
                if ((curr.Value ?? 0).ToString() != "0" && check_curr_price_exist(curr.Value.ToString(), doc_date()) == 0)
                {
                    add_currency_price();
                    return;
                }
                int curr_id = check_curr_price_exist_trs(doc_date(), user_id, comp_id, tr_type, "-2", Session["session_id"].ToString());
                if (curr_id > 0)
                {
                    add_currency_price(get_text_by_value("curr_name", curr_id, ASPxGridView1), true);
                    return;
                }
                bill_save(true);
                return;
        }
        if (!is_number(prm) && check_cus_exist(prm, comp_id) == 0)
            add_account_screen(prm);
    }

    protected void ASPxGridView1_BatchUpdate(object sender, DevExpress.Web.Data.ASPxDataBatchUpdateEventArgs e)
    {
        get_user_info();
        BootstrapGridView gv = sender as BootstrapGridView;
        // Deletes run before inserts and updates. Each insert that succeeds moves the grid to its
        // last page, and any rejected line sets cpHasErrors.
        foreach (DevExpress.Web.Data.ASPxDataDeleteValues args in e.DeleteValues)
            delete_row(args.Keys);
        foreach (DevExpress.Web.Data.ASPxDataInsertValues args in e.InsertValues)
        {
            if (save_row(args.NewValues, null) > 0)
                ASPxGridView1.PageIndex = ASPxGridView1.PageCount - 1;
            else
                gv.JSProperties["cpHasErrors"] = true;
            gv.JSProperties["cpNew"] = true;
        }
        foreach (DevExpress.Web.Data.ASPxDataUpdateValues args in e.UpdateValues)
        {
            if (save_row(args.NewValues, args.Keys["id"]) == 0)
                gv.JSProperties["cpHasErrors"] = true;
            gv.JSProperties["cpHasChnage"] = true;
        }
        // Handled stops the grid from also writing through its own data source.
        e.Handled = true;
        refresh_gv();
        // Tells the client whether any staged currency still lacks a price for the document date.
        gv.JSProperties["cp_show_curr_price"] = check_curr_price_exist_trs2(doc_date(), user_id, comp_id, tr_type, "-2", Session["session_id"].ToString()) > 0;
    }

    protected void ASPxGridView1_RowUpdating(object sender, DevExpress.Web.Data.ASPxDataUpdatingEventArgs e)
    {
        get_user_info();
        save_row(e.NewValues, e.Keys["id"]);
        // Cancelling after save_row keeps the grid from running its own update.
        e.Cancel = true;
        ASPxGridView1.CancelEdit();
    }

    protected void ASPxGridView1_RowDeleting(object sender, DevExpress.Web.Data.ASPxDataDeletingEventArgs e)
    {
        get_user_info();
        delete_row(e.Keys);
        e.Cancel = true;
    }

    protected void ASPxGridView1_RowDeleted(object sender, DevExpress.Web.Data.ASPxDataDeletedEventArgs e)
    {
        refresh_gv();
    }

    /// <summary>
    /// Account and currency are required, and at least one amount must be nonzero. A non-numeric
    /// account value is typed text that matched no account, so the client is flagged to offer
    /// adding it under that name.
    /// </summary>
    protected void ASPxGridView1_RowValidating(object sender, DevExpress.Web.Data.ASPxDataValidationEventArgs e)
    {
        foreach (string f in new[] { "cus_name", "curr_name" })
            if (e.NewValues[f] == null)
                e.Errors[ASPxGridView1.Columns[f]] = "*Required";
        if (to_dec(e.NewValues["cr_amount"]) == 0 && to_dec(e.NewValues["db_amount"]) == 0)
            e.Errors[ASPxGridView1.Columns["cr_amount"]] = "*Required";
        if (e.NewValues["cus_name"] != null && !is_number(e.NewValues["cus_name"].ToString()))
        {
            e.Errors[ASPxGridView1.Columns["cus_name"]] = e.NewValues["cus_name"] + ":Not found";
            ASPxGridView1.JSProperties["cpHasErrors"] = true;
            ASPxGridView1.JSProperties["cpAddAccount"] = true;
            ASPxGridView1.JSProperties["cpCusName"] = e.NewValues["cus_name"].ToString();
        }
    }

    protected void ASPxGridView1_InitNewRow(object sender, DevExpress.Web.Data.ASPxDataInitNewRowEventArgs e)
    {
        // New lines default to the header currency and date.
        e.NewValues["curr_name"] = curr.Value ?? 0;
        e.NewValues["date_"] = date_.Value;
    }

    protected void ASPxGridView1_CellEditorInitialize(object sender, ASPxGridViewEditorEventArgs e)
    {
    }

    protected void ASPxGridView1_StartRowEditing(object sender, DevExpress.Web.Data.ASPxStartRowEditingEventArgs e)
    {
    }

    protected void ASPxGridView1_CustomSummaryCalculate(object sender, DevExpress.Data.CustomSummaryEventArgs e)
    {
    }

    protected void ASPxGridView1_SummaryDisplayText(object sender, ASPxGridViewSummaryDisplayTextEventArgs e)
    {
        e.Text = format_number(e.Value);
    }

    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        if (e.Column.FieldName == "cr_amount" || e.Column.FieldName == "db_amount")
            e.DisplayText = to_dec(e.Value) == 0 ? "" : format_number(e.Value);
    }

    protected void ASPxFormLayout1_DataBinding(object sender, EventArgs e)
    {
    }

    protected void ASPxFormLayout1_LayoutItemDataBound(object sender, LayoutItemDataBoundEventArgs e)
    {
    }

    protected void UserControlChild1_AccountAdded(object sender, EventArgs e)
    {
    }

    protected void btnAdd_Load(object sender, EventArgs e)
    {
        (sender as ASPxButton).Visible = !ASPxGridView1.IsEditing;
    }

    protected void btnRefresh_Load(object sender, EventArgs e)
    {
        (sender as ASPxButton).Visible = !ASPxGridView1.IsEditing;
    }

    protected void cusName_CustomFiltering(object sender, ListEditCustomFilteringEventArgs e)
    {
        // Every word must appear in at least one of the three columns. For example, "ab 05" needs
        // "ab" and "05" each somewhere in name, acc_no or gsm.
        string[] words = e.Filter.Split(new char[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
        string[] columns = new string[] { "name", "acc_no", "gsm" };
        e.FilterExpression = DevExpress.Data.Filtering.CriteriaOperator.And(
            words.Select((w) => DevExpress.Data.Filtering.CriteriaOperator.Or(
                columns.Select((c) => new DevExpress.Data.Filtering.FunctionOperator(DevExpress.Data.Filtering.FunctionOperatorType.Contains, new DevExpress.Data.Filtering.OperandProperty(c), w))))).ToString();
        e.CustomHighlighting = columns.ToDictionary((c) => c, (c) => words);
    }
}
