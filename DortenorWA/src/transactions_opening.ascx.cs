/*
 * Adds, edits and deletes single opening-balance lines directly in transactions, with no staging
 * table. Page_Load binds the account combo on every request, defaults date, currency and capital
 * account, then opens the row in Session["tr_row"] or shows the add form. Callback codes lead to
 * add_tr, update_tr or delete_tr, and the add and update paths share line_params for validation
 * and parameters. The grid lists the selected account's lines through refresh_gv. The hidden field
 * hf holds a chosen capital account name that overrides the fund_name label.
 */
using DevExpress.Web;
using DevExpress.Web.Bootstrap;
using dortenor;
using System;
using System.Data;
using System.Linq;
using System.Web.UI.WebControls;

// Opening balances (bill_id -1): one ledger line per balance against a capital account (fund_id).
// A debit balance puts the account in cus_id and the capital account in t_cus_id, a credit balance the
// other way round; "in" stays 1. An entry is reopened from Session["tr_row"] (opening list, statements).
public class userControls_transactions_opening : ControlBase
{
    protected ASPxSpinEdit ASPxFormLayout1_E1;
    protected BootstrapComboBox acc_name;
    protected BootstrapDateEdit date_;
    protected BootstrapComboBox cc_cus_id;
    protected SqlDataSource SqlDataSource_cc_customers;
    protected BootstrapSpinEdit amount;
    protected BootstrapComboBox curr;
    protected SqlDataSource SqlDataSource_curr;
    protected ASPxHyperLink fund_name;
    protected BootstrapTextBox remarks;
    protected BootstrapTextBox tr_id;
    protected BootstrapButton btn_credit;
    protected BootstrapButton btn_debit;
    protected BootstrapRadioButtonList l_cr_db;
    protected BootstrapButton btn_save;
    protected BootstrapButton btn_delete;
    protected BootstrapFormLayout ASPxFormLayout1;
    protected BootstrapGridView ASPxGridView1;
    protected BootstrapRadioButtonList ASPxRadioButtonList1;
    protected BootstrapButtonEdit account_money;
    protected SqlDataSource SqlDataSource_account_money;
    protected ASPxPanel Panel1;
    protected BootstrapPopupControl ASPxPopupControl1;
    protected userControls_add_account add_account;
    protected userControls_add_curr_price add_curr_price;
    protected BootstrapCallbackPanel ASPxCallbackPanel1;
    protected ASPxHiddenField hf;
    protected SqlDataSource SqlDataSource_gv;
    protected SqlDataSource SqlDataSource1;
    /// <summary>
    /// Placeholder values that get_user_info replaces from the session.
    /// </summary>
    private string comp_id = "0";
    private string user_id = "1";
    private DB.fun data;

    private const string sql_search = @"select a.id,a.id_no as acc_id,a.name acc_name,COALESCE(a.gsm,'') phone,
(select b.name from account_tree b where b.id=a.acc_p_id) acc_parent
from customers a where a.comp_id=@c::int";

    protected void Page_Load(object sender, EventArgs e)
    {
        get_user_info();
        VerifyPermission(4);
        // Runs on every request, including callbacks, so the account combo always has a data
        // source; null filter and id list all accounts.
        populate_search_data(null, null);
        if (!IsPostBack && !Page.IsCallback)
        {
            Page.Title = "رصيد إفتتاحي";
            date_.Value = DateTime.Now.Date;
            curr.Value = 0;
            // Defaults to the first account by id whose parent id text starts with 211, or an
            // empty name when there is none.
            fund_name.Text = data.scalar("select name from customers where acc_p_id::text like '211%' and comp_id=@c::int order by id limit 1", ps()) ?? "";
            object[] row = Session["tr_row"] as object[];
            // A row with fewer than 10 items is ignored and the add form is shown.
            if (row != null && row.Length >= 10)
                open_row(row);
            else
                set_mode(false);
        }
    }

    private void get_user_info()
    {
        reset_sessions_info();
        comp_id = Session["comp_id"].ToString();
        user_id = Session["user_id"].ToString();
        data = define_db();
    }

    private Npgsql.NpgsqlParameter[] ps(params Npgsql.NpgsqlParameter[] more)
    {
        return new[] { DB.fun.p("u", user_id), DB.fun.p("c", comp_id) }.Concat(more).ToArray();
    }

    // row: id, b_id, cus_name, date_, cr_amount, db_amount, remarks, curr_name, fund_name, cc_name
    private void open_row(object[] row)
    {
        // The account value comes from b_id. Currency and cost centre are looked up by name, and
        // currency falls back to "0". The amount is taken from whichever side is nonzero, with "1"
        // marking credit.
        tr_id.Text = row[0].ToString();
        acc_name.Value = row[1].ToString();
        date_.Value = row[3] is DateTime ? row[3] : (object)DateTime.Now.Date;
        decimal cr = to_dec(row[4]), db = to_dec(row[5]);
        amount.Value = cr != 0 ? cr : db;
        l_cr_db.Value = cr != 0 ? "1" : "-1";
        remarks.Text = row[6]?.ToString();
        curr.Value = data.scalar("select id from currency where name=@n", DB.fun.p("n", row[7]?.ToString())) ?? "0";
        fund_name.Text = row[8]?.ToString();
        // Storing the fund name in hf makes fund() use it for the update.
        hf.Set("cbVal", fund_name.Text);
        if (row[9] != null && row[9].ToString().Length > 0)
            cc_cus_id.Value = data.scalar("select id from cc_customers where name=@n and comp_id=@c::int", ps(DB.fun.p("n", row[9].ToString())));
        set_mode(true);
        refresh_gv(row[1].ToString());
    }

    private void set_mode(bool edit)
    {
        // Edit mode shows the save group and hides the add group. A new entry clears id, amount
        // and remarks but keeps account, date and currency.
        ASPxFormLayout1.FindItemOrGroupByName("l_add").Visible = !edit && pageAdd;
        ASPxFormLayout1.FindItemOrGroupByName("l_save").Visible = edit;
        btn_save.ClientVisible = pageEdit;
        btn_delete.ClientVisible = pageDelete;
        if (!edit)
        {
            tr_id.Text = "";
            amount.Value = null;
            remarks.Text = "";
        }
    }

    private void refresh_gv(string b_id)
    {
        SqlDataSource_gv.SelectParameters["comp_id"].DefaultValue = comp_id;
        // A non-numeric or null account id lists account 0.
        SqlDataSource_gv.SelectParameters["b_id"].DefaultValue = is_number(b_id ?? "") ? b_id : "0";
        ASPxGridView1.DataBind();
    }

    private static decimal to_dec(object o)
    {
        decimal d;
        return o != null && decimal.TryParse(o.ToString(), System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, out d) ? d : 0;
    }

    private string fund()
    {
        // A non-empty hidden-field name wins; otherwise the label text is used.
        return hf.Contains("cbVal") && hf.Get("cbVal") != null && hf.Get("cbVal").ToString().Length > 0 ? hf.Get("cbVal").ToString() : fund_name.Text;
    }

    private string doc_date()
    {
        return (date_.Value is DateTime d ? d : DateTime.Today).ToString("yyyy-MM-dd");
    }

    // Checks the entry; null when it may be written, with the parameters of the line.
    private Npgsql.NpgsqlParameter[] line_params(int side)
    {
        // Rejects a missing or non-numeric account, a zero amount, an unknown fund, and a fund
        // equal to the account. The sign of the amount is dropped, so -500 is stored as 500.
        string acc = acc_name.Value?.ToString();
        decimal amt = Math.Abs(to_dec(amount.Value));
        // The capital account is found by name, taking the lowest id when names repeat.
        string fund_id = data.scalar("select id from customers where name=@n and comp_id=@c::int order by id limit 1", ps(DB.fun.p("n", fund())));
        if (acc == null || !is_number(acc) || amt == 0 || fund_id == null || fund_id == acc) return null;
        string curr_id = (curr.Value ?? 0).ToString();
        // A currency with no price for the date asks the client to add one, and nothing is
        // written.
        if (curr_id != "0" && check_curr_price_exist(curr_id, doc_date()) == 0)
        {
            ASPxCallbackPanel1.JSProperties["cp_add_curr"] = curr.Text;
            ASPxCallbackPanel1.JSProperties["cp_comp_id"] = comp_id;
            ASPxCallbackPanel1.JSProperties["cp_add_curr_date"] = doc_date();
            return null;
        }
        return ps(DB.fun.p("cus", side == 1 ? acc : fund_id), DB.fun.p("tcus", side == 1 ? fund_id : acc), DB.fun.p("fund", fund_id),
            DB.fun.p("out", amt.ToString(System.Globalization.CultureInfo.InvariantCulture)), DB.fun.p("cur", curr_id),
            DB.fun.p("d", doc_date()), DB.fun.p("rem", remarks.Text), DB.fun.p("cc", cc_cus_id.Value?.ToString()),
            DB.fun.p("id", tr_id.Text));
    }

    private void add_tr(int side)
    {
        if (!pageAdd)
        {
            redirect_login();
            return;
        }
        var prm = line_params(side);
        if (prm == null) return;
        // p_id is one above the largest stored or staged p_id. "in" is fixed at 1 and tr_type at
        // 0, and both prices come from curr_rate for the document date.
        int n = data.exec(new[] { @"insert into transactions(p_id,p_date,date_,cus_id,t_cus_id,fund_id,out,""in"",curr_id,p_curr_id,
bill_id,tr_type,remarks,p_remarks,cc_cus_id,curr_price,p_curr_price,curr_mod,user_id,r_user_id,comp_id)
select greatest((select COALESCE(max(p_id),0) from transactions),(select COALESCE(max(p_id),0) from tr_p_temps))+1,@d::date,@d::date,
@cus::int,@tcus::int,@fund::int,@out::numeric,1,@cur::int,@cur::int,-1,0,@rem,@rem,nullif(@cc,'')::int,
curr_rate(@cur::int,@d::date),curr_rate(@cur::int,@d::date),0,@u::int,@u::int,@c::int" }, prm);
        if (n > 0)
        {
            // After a successful insert the grid shows the account's lines and the form resets for
            // the next one.
            refresh_gv(acc_name.Value.ToString());
            set_mode(false);
        }
    }

    private void update_tr()
    {
        if (!pageEdit)
        {
            redirect_login();
            return;
        }
        // Side follows the radio list, with anything other than "-1" treated as credit side 1.
        var prm = line_params(l_cr_db.Value?.ToString() == "-1" ? -1 : 1);
        if (prm == null || !is_number(tr_id.Text)) return;
        data.exec(new[] { @"update transactions set cus_id=@cus::int,t_cus_id=@tcus::int,fund_id=@fund::int,out=@out::numeric,
curr_id=@cur::int,p_curr_id=@cur::int,date_=@d::date,p_date=@d::date,remarks=@rem,p_remarks=@rem,cc_cus_id=nullif(@cc,'')::int,
curr_price=curr_rate(@cur::int,@d::date),p_curr_price=curr_rate(@cur::int,@d::date)
where id=@id::int and bill_id=-1 and comp_id=@c::int and check_user(r_user_id,@u::int)" }, prm);
        // Clearing tr_row keeps a later page load from reopening the edited row.
        Session["tr_row"] = null;
        refresh_gv(acc_name.Value?.ToString());
        set_mode(false);
    }

    private void delete_tr(string id)
    {
        if (!pageDelete)
        {
            redirect_login();
            return;
        }
        if (!is_number(id ?? "")) return;
        // Only opening-balance rows of this company that check_user accepts for this user can be
        // deleted.
        data.exec(new[] { "delete from transactions where id=@id::int and bill_id=-1 and comp_id=@c::int and check_user(r_user_id,@u::int)" },
            ps(DB.fun.p("id", id)));
        Session["tr_row"] = null;
    }

    protected void ASPxCallbackPanel1_Callback(object sender, CallbackEventArgsBase e)
    {
        get_user_info();
        string prm = e.Parameter ?? "";
        // Codes: 1 adds with account as cus_id, -1 adds the reverse, -100 updates, -300 cancels
        // edit, and -400 deletes the open row.
        switch (prm)
        {
            case "": return;
            case "1": add_tr(1); return;
            case "-1": add_tr(-1); return;
            case "-100": update_tr(); return;
            case "-300":
                Session["tr_row"] = null;
                set_mode(false);
                return;
            case "-400":
                delete_tr(tr_id.Text);
                refresh_gv(acc_name.Value?.ToString());
                set_mode(false);
                return;
        }
        // Non-numeric text naming no existing account asks the client to open the add-account
        // dialog.
        if (!is_number(prm) && check_cus_exist(prm, comp_id) == 0)
        {
            ASPxCallbackPanel1.JSProperties["cp_add_account"] = prm;
            ASPxCallbackPanel1.JSProperties["cp_comp_id"] = comp_id;
        }
    }

    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
        get_user_info();
        // The client passes the account id whose lines should be listed.
        refresh_gv(e.Parameters);
    }

    protected void ASPxGridView1_RowDeleting(object sender, DevExpress.Web.Data.ASPxDataDeletingEventArgs e)
    {
        get_user_info();
        delete_tr(e.Keys["id"]?.ToString());
        // Cancelling keeps the grid from deleting through its own data source.
        e.Cancel = true;
    }

    protected void ASPxGridView1_RowDeleted(object sender, DevExpress.Web.Data.ASPxDataDeletedEventArgs e)
    {
        ASPxGridView1.DataBind();
    }

    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        if (e.Column.FieldName == "cr_amount" || e.Column.FieldName == "db_amount")
            e.DisplayText = format_number(e.Value);
    }

    // A new capital account (under 211) named as typed.
    protected void account_money_ButtonClick(object source, ButtonEditClickEventArgs e)
    {
        get_user_info();
        string name = (account_money.Text ?? "").Trim();
        // Empty names, missing add permission and names already in use are ignored.
        if (name.Length == 0 || !pageAdd || check_cus_exist(name, comp_id) > 0) return;
        // The next acc_no is one above the largest among accounts under 211, or 211001 when there
        // are none.
        data.exec(new[] { @"insert into customers(name,acc_p_id,acc_no,comp_id)
select @n,211,COALESCE(max(acc_no),211000)+1,@c::int from customers where acc_p_id=211 and comp_id=@c::int" }, ps(DB.fun.p("n", name)));
        ASPxRadioButtonList1.DataBind();
        fund_name.Text = name;
        // Selects the new account as the capital account for the following add or update.
        hf.Set("cbVal", name);
    }

    private void populate_search_data(string filter, string id)
    {
        // A null filter or id switches off that condition. The filter is matched as a substring of
        // phone, account number and name joined together; for example, "12" matches any of them
        // containing 12.
        acc_name.DataSource = data.query("select * from (" + sql_search + ") a where (@f::text is null or (a.phone||a.acc_id::text||a.acc_name) like '%'||@f||'%')"
            + " and (@id::text is null or a.id::text=@id) order by a.acc_name", ps(DB.fun.p("f", filter), DB.fun.p("id", id)));
        acc_name.DataBind();
    }

    protected void ASPxComboBox_OnItemsRequestedByFilterCondition_SQL(object source, ListEditItemsRequestedByFilterConditionEventArgs e)
    {
        get_user_info();
        populate_search_data(e.Filter, null);
    }

    protected void ASPxComboBox_OnItemRequestedByValue_SQL(object source, ListEditItemRequestedByValueEventArgs e)
    {
        // Null values are skipped, so no lookup runs.
        if (e.Value == null) return;
        get_user_info();
        populate_search_data(null, e.Value.ToString());
    }

    protected void cusName_CustomFiltering(object sender, ListEditCustomFilteringEventArgs e)
    {
        // Every typed word must appear in at least one of name, account number or phone.
        string[] words = e.Filter.Split(new char[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
        string[] columns = new string[] { "acc_name", "acc_id", "phone" };
        e.FilterExpression = DevExpress.Data.Filtering.CriteriaOperator.And(
            words.Select((w) => DevExpress.Data.Filtering.CriteriaOperator.Or(
                columns.Select((c) => new DevExpress.Data.Filtering.FunctionOperator(DevExpress.Data.Filtering.FunctionOperatorType.Contains, new DevExpress.Data.Filtering.OperandProperty(c), w))))).ToString();
        e.CustomHighlighting = columns.ToDictionary((c) => c, (c) => words);
    }
}
