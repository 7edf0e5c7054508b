/*
 * Edits one cash document made of account lines, using the tr_p_temps table as a staging area
 * keyed by session and user, then posts it to the transactions table. Page_Load clears the staging
 * rows and either reloads the document remembered in Session["doc_tr_id"] or starts a new one,
 * with reset_fields filling the defaults. Grid edits come in through ASPxGridView1_BatchUpdate,
 * which calls delete_row, insert_row and update_row. ASPxCallbackPanel1_Callback dispatches on a
 * string parameter to save, delete, print, switch type or recompute the header. Session keys
 * doc_tr_id, tr_type and doc_p_tr_id, plus hf_opt ("1" for a new document, "2" for a loaded one),
 * carry state between requests.
 */
using DevExpress.Utils.Serializing;
using DevExpress.Web;
using DevExpress.Web.Bootstrap;
using Npgsql;
using dortenor;
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Data;
using System.Data.SqlTypes;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;


/// <summary>
/// Page code for the document editor; permission flags such as pageAdd, pageEdit, pageDelete and
/// pageView, and helpers such as define_db, come from ControlBase.
/// </summary>
public class userControls_transactions_doc_in : ControlBase
{
    /// <summary>
    /// Set in Page_Load; most methods declare their own local f from define_db instead of using
    /// this field.
    /// </summary>
    DB.fun f;
    /// <summary>
    /// Opened on every request in Page_Load and disposed in OnUnload, so it lives for one request
    /// only.
    /// </summary>
    NpgsqlConnection conn;
    protected BootstrapCallbackPanel ASPxCallbackPanel1;
    protected BootstrapTextBox h_comp_id;
    protected DortenorWA.userControls.header_bill header_bill;
    protected BootstrapFormLayout ASPxFormLayout1;
    protected BootstrapSpinEdit ASPxFormLayout1_E1;
    protected BootstrapSpinEdit doc_ref_no;
    protected BootstrapDateEdit date_;
    protected BootstrapComboBox fund_name;
    protected SqlDataSource SqlDataSource_account_cash;
    protected BootstrapComboBox cc_cus_id;
    protected SqlDataSource SqlDataSource_cc_customers;
    protected BootstrapRadioButtonList ASPxRadioButtonList2;
    protected SqlDataSource SqlDataSource_tran_type;
    protected BootstrapSpinEdit amount;
    protected BootstrapComboBox curr;
    protected SqlDataSource SqlDataSource_curr;
    protected BootstrapRadioButtonList ASPxRadioButtonList3;
    protected SqlDataSource SqlDataSource_pay_type;
    protected BootstrapTextBox remarks;
    protected BootstrapTextBox tr_id;
    protected BootstrapGridView ASPxGridView1;
    protected SqlDataSource SqlDataSource_cc_cus;
    protected SqlDataSource SqlDataSource_accounts;
    protected userControls_add_cash_account add_cash_account;
    protected userControls_add_account add_account;
    protected userControls_add_curr_price add_curr_price;
    protected userControls_add_curr_price_tr add_curr_price_tr;
    protected ASPxHiddenField hf;
    protected ASPxHiddenField hf_opt;
    protected ASPxHiddenField hf_bill_id_;
    protected SqlDataSource SqlDataSource_gv;
    protected SqlDataSource SqlDataSource1;
    /// <summary>
    /// These three defaults are overwritten by get_user_info from Session before any query uses
    /// them.
    /// </summary>
    private string comp_id = "0";
    private string user_id = "1";
    private string br_id = "0";



    /// <summary>
    /// Query template with {0} as the company id; it excludes accounts whose parent id, as text,
    /// starts with 211.
    /// </summary>
    private string sql_search = @"
        select a.id,a.acc_id,a.doc_ref_no,a.acc_parent,a.phone
        from(
        select a.id,a.id_no as acc_id, acc_p_id::text order_id ,a.id order_id2,name doc_ref_no,acc_p_id::text parent_id,
                (select b.name from account_tree b where b.id = a.acc_p_id ) acc_parent, 1 acc_type,COALESCE(gsm,'') phone,
        a.email,a.address address
                from customers a
                where a.comp_id={0} and a.acc_p_id::text not like '211%'
      
        ) as a";
    /// <summary>
    /// Refilled from scratch on each RowValidating call, so it holds only that call's required
    /// field names.
    /// </summary>
    List<string> col_names = new List<string>();




    /// <summary>
    /// Runs on every request, callbacks included: the connection is opened and the permission check
    /// runs before the first-load-only branch below.
    /// </summary>
    protected void Page_Load(object sender, EventArgs e)
    {

        f = define_db();
        conn = new NpgsqlConnection(f.conn_string); conn.Open();
        get_user_info();
        VerifyPermission(2, conn);
        if (!IsPostBack && !this.Page.IsCallback)
        {

            get_user_info();
           VerifyPermission(2, conn);
            if (Session["mobile"] != null)
                ASPxFormLayout1.SettingsAdaptivity.AdaptivityMode = FormLayoutAdaptivityMode.SingleColumnWindowLimit;
            // -3 matches the bill_id that every staging and posting query in this class filters
            // on.
            hf_bill_id_.Set("cbVal", -3);
            ((BootstrapButton)get_uc_control("header_bill", "btn_add")).Text = ((BootstrapButton)get_uc_control("header_bill", "btn_add")).Text.Replace("الفاتورة", "السند");
            ((BootstrapButton)get_uc_control("header_bill", "btn_delete")).Text = ((BootstrapButton)get_uc_control("header_bill", "btn_delete")).Text.Replace("الفاتورة", "السند");
            // Clears this session's staging rows so a fresh load never shows lines left over from
            // an earlier visit.
            reset_table();
            // A remembered document of another type than the query-string "t" is dropped, so
            // switching type starts clean.
            if (Session["tr_type"] != null && Session["tr_type"].ToString() != Request.QueryString["t"])
            {
                Session["doc_tr_id"] = null;
                Session["tr_type"] = Request.QueryString["t"];
            }
            // Any "id" in the query string also drops the remembered document; the id value itself
            // is not read here.
            if (Request.QueryString["id"] != null)
            {
                Session["doc_tr_id"] = null;
                Session["tr_type"] = Request.QueryString["t"];
            }

            // Reload path: the remembered document is copied into staging by get_temp_TRS, and the
            // form binds to it as an existing document.
            if (((Session["doc_tr_id"] != null) && (Session["tr_type"] != null)) && Session["doc_tr_id"].ToString().Length > 0)
            {
                tr_id.Text = Session["doc_tr_id"].ToString();
                get_temp_TRS(Session["session_id"].ToString(), comp_id, user_id, tr_id.Text, Session["tr_type"].ToString());
                ASPxFormLayout1.DataBind();
                reset_fields(false);
                // An empty date after binding is taken to mean nothing was loaded, so the page
                // falls back to a new document.
                if (date_.Value == null)
                {
                    Session["doc_tr_id"] = null;
                    Session["tr_type"] = Request.QueryString["t"];
                    ASPxFormLayout1.DataBind();
                    reset_fields(true);
                }
            }
            else
            {
                // New-document path: only the type is taken from the query string, and
                // reset_fields(true) fills the defaults.
                if (Request.QueryString["t"] != null) Session["tr_type"] = Request.QueryString["t"];
                ASPxFormLayout1.DataBind();
                reset_fields(true);
            }
            this.Page.Title = "سندات قبض/صرف";
            // System setting 21 equal to "1" shows the cc_cus_id column in the grid.
            if (get_sys_conf("21") == "1")
                ASPxGridView1.Columns["cc_cus_id"].Visible = true;
            // Column visibility and the fund caption depend on the payment type, which
            // reset_fields has just defaulted.
            cheque_feature();
            update_title();
        }

    }
    /// <summary>
    /// A payment type of "1" shows the cheque number and date columns and relabels the fund field;
    /// any other value hides them. ASPxRadioButtonList3.Value must not be null, since ToString is
    /// called on it; reset_fields sets it to 0 when empty.
    /// </summary>
    private void cheque_feature()
    {
        if ((ASPxRadioButtonList3.Value).ToString() == "1")
        {
            ASPxGridView1.Columns["cheque_no"].Visible = true;
            ASPxGridView1.Columns["cheque_date"].Visible = true;
            ASPxFormLayout1.FindItemOrGroupByName("fund_name_").Caption = "ح/ البنك:-";
        }
        else
        {
            ASPxGridView1.Columns["cheque_no"].Visible = false;
            ASPxGridView1.Columns["cheque_date"].Visible = false;
            ASPxFormLayout1.FindItemOrGroupByName("fund_name_").Caption = "ح/ الصندوق:-";
        }
    }
    /// <summary>
    /// Copies the company, user and branch ids from Session into the fields; each Session key must
    /// be present or ToString throws.
    /// </summary>
    private void get_user_info()
    {
        reset_sessions_info();
        comp_id = Session["comp_id"].ToString();
        user_id = Session["user_id"].ToString();
        br_id = Session["br_id"].ToString();

    }
    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, "", false);
    }
    /// <summary>
    /// Disposes the per-request connection opened in Page_Load before the base unload runs.
    /// </summary>
    protected override void OnUnload(EventArgs e)
    {
        if (conn != null) conn.Dispose();
        base.OnUnload(e);
    }


    /// <summary>
    /// b is true for a loaded document and false for a new one. The header buttons are first made
    /// visible, then narrowed by the permission flags: a loaded document gets add, delete and print
    /// by pageEdit, pageDelete and pageView, while a new one gets add by pageAdd. Errors from
    /// finding the header controls are ignored.
    /// </summary>
    public void hide_controls(bool b)
    {
        try
        {
            ((BootstrapButton)get_uc_control("header_bill", "btn_add")).ClientVisible = true;
            ((BootstrapButton)get_uc_control("header_bill", "btn_delete")).ClientVisible = b;
            ((BootstrapButton)get_uc_control("header_bill", "btn_print")).ClientVisible = true;
            ((BootstrapButton)get_uc_control("header_bill", "btn_info")).ClientVisible = b;

            ((BootstrapButton)get_uc_control("header_bill", "btn_add")).UseSubmitBehavior = false;
            ((BootstrapButton)get_uc_control("header_bill", "btn_delete")).UseSubmitBehavior = false;
            ((BootstrapButton)get_uc_control("header_bill", "btn_print")).UseSubmitBehavior = false;
            // The cursor goes to the remarks box only for a loaded document.
            if (b) remarks.Focus();
            if (b)
            {

                ((BootstrapButton)get_uc_control("header_bill", "btn_add")).ClientVisible = pageEdit;
                ((BootstrapButton)get_uc_control("header_bill", "btn_delete")).ClientVisible = pageDelete;
                ((BootstrapButton)get_uc_control("header_bill", "btn_print")).ClientVisible = pageView;
            }
            else
                ((BootstrapButton)get_uc_control("header_bill", "btn_add")).ClientVisible = pageAdd;
        }
        catch { }

        // hf_opt records the mode for later requests: "1" new, "2" loaded. bill_save and
        // set_doc_no branch on it.
        if (!b)
            hf_opt.Set("cbVal", "1");
        else
            hf_opt.Set("cbVal", "2");

    }
    /// <summary>
    /// Shows the currency button when get_tr_currency_list returns at least one row for the
    /// document marked -3 in this session.
    /// </summary>
    private void check_currency()
    {
        DB.fun f = define_db();
        DataTable dt = f.get_tr_currency_list("-3", Session["user_id"].ToString(), Session["session_id"].ToString());
        if ((dt != null) && (dt.Rows.Count > 0))
            curr.Buttons[0].ClientVisible = true;
        else
            curr.Buttons[0].ClientVisible = false;
    }

    /// <summary>
    /// Doubles each single quote so the text can sit inside a quoted SQL literal, e.g. ab'c becomes
    /// ab''c. A null input returns null, which string.Format writes as an empty string.
    /// </summary>
    private static string sql_text(object value)
    {
        return value == null ? null : value.ToString().Replace("'", "''");
    }

    /// <summary>
    /// Returns the bare word null for null or any INullable holding null (SqlBoolean.Null, for
    /// instance), otherwise the escaped value in quotes, e.g. 12 becomes '12'.
    /// </summary>
    private static string sql_literal(object value)
    {
        if (value == null || value is INullable nullable && nullable.IsNull)
            return "null";
        return "'" + sql_text(value) + "'";
    }

    /// <summary>
    /// Removes every staging row of this session that passes the check_user test for the current
    /// user.
    /// </summary>
    private void reset_table()
    {
        string sql_delete = string.Format("delete from tr_p_temps where check_user(user_id,{0}) and session_id='{1}' ", user_id, Session["session_id"]);
        f.excute_query_update_del_b(sql_delete, conn);
    }
    /// <summary>
    /// Only builds the statement; insert_row and update_row run it after their own statement
    /// changed a row. It copies the header remarks onto lines of the current document whose remarks
    /// are empty.
    /// </summary>
    private string update_p_remarks()
    {
        string sql = string.Format("update tr_p_temps set remarks='" + sql_text(remarks.Text) + "' where (remarks is null or remarks='') and user_id={0} and session_id='{1}' and p_id='" + sql_text(tr_id.Text) + "' ", user_id, Session["session_id"]);
        return sql;
    }
    /// <summary>
    /// Rebuilds staging from a posted document. reset_table empties the session first, then the
    /// delete and the insert run in one ExecuteTransaction call. The insert copies the document's
    /// rows from transactions_v for bill -3, the given id, company and type, and takes p_cc_cus_id
    /// from whichever row of the same document has it set. delete_cash_transactions then removes
    /// the fund counter-row that came with it, leaving only the account lines in the grid.
    /// </summary>
    private void get_temp_TRS(string session_id, string comp_id_, string user_id_, string tr_id_, string tr_type_)
    {
        reset_table();
        DB.fun f = define_db();

        string sql_delete = string.Format("delete from tr_p_temps where p_id={0} and session_id='{1}' " +
        "and check_user(user_id,{2}) ", sql_literal(tr_id_), session_id, user_id_);
        string sql = string.Format(@"
             insert into tr_p_temps(p_id,p_amount,date_,p_date,p_remarks,p_ref_no 
             ,cus_id,t_cus_id,out,in_,curr_id,p_curr_id,bill_id,remarks,tr_type,cash_id
             ,curr_price,p_curr_price,curr_mod ,param1,param2,session_id,user_id,cc_cus_id,p_cc_cus_id,pay_id,cheque_no,cheque_date) 
             select  p_id,p_amount,date_,p_date,p_remarks,p_ref_no 
             ,cus_id,t_cus_id,out,""in"",curr_id,p_curr_id,bill_id,remarks,tr_type,cash_id
			 ,curr_price,p_curr_price,curr_mod ,param1,param2,'{2}','{3}' ,cc_cus_id,
(select bb.p_cc_cus_id from transactions_v bb
        where bb.p_id=a.p_id and bb.comp_id=a.comp_id and bb.p_cc_cus_id is not null) p_cc_cus_id
,pay_id,cheque_no,cheque_date
             from transactions_v a
where bill_id=-3 and p_id={0} and comp_id='{1}' and check_user(r_user_id,'{3}') 
 and tr_type={4}

", sql_literal(tr_id_), comp_id_, session_id, user_id_, sql_literal(tr_type_));
        f.ExecuteTransaction(new string[] { sql_delete, sql }, conn);
        delete_cash_transactions();
    }

    /// <summary>
    /// isNew forgets the remembered document and empties staging; hide_controls receives the
    /// opposite flag. Default fund: the customer named by system setting 1, then customer -3; with
    /// payment type "1", setting 24 and then customer -20 override it. Date defaults to today,
    /// header currency to 0, type to the query-string "t" (which must parse as an int) or 5,
    /// payment type to 0.
    /// </summary>
    private void reset_fields(bool isNew)
    {
        if (isNew)
        {
            Session["doc_tr_id"] = null;
            reset_table();
        }
        hide_controls(!isNew);
        DB.fun f = define_db();

        h_comp_id.Text = comp_id;
        if (fund_name.Text.Length == 0 & isNew == true)
        {
            fund_name.Text = f.excute_query("select name from customers where id=(select value_::integer from sys_conf where id=1) and comp_id=" + comp_id);
            if (fund_name.Text.Length == 0)
                fund_name.Text = f.excute_query("select name from customers where id=-3 and comp_id=" + comp_id);
        }
        if (isNew)
        {
            // Keeps a date already on the form and only supplies today when none is set.
            date_.Value = (date_.Value == null) ? DateTime.Now.Date : date_.Value;
            curr.Value = (curr.Value == null) ? 0 : curr.Value;
            amount.Text = "";
            remarks.Text = "";
            tr_id.Text = "";
        }
        if (doc_ref_no.Text.ToString().Length == 0)
        {
            doc_ref_no.Focus();
        }
        if (ASPxRadioButtonList2.Value == null)
        {
            if (Request.QueryString["t"] != null)
            {
                // The type comes from the query string when the radio list is empty, and the
                // titles are updated to match it.
                ASPxRadioButtonList2.Value = int.Parse(Request.QueryString["t"]);
                update_title();
            }
            else
            {
                ASPxRadioButtonList2.Value = 5;
            }
        }
        ASPxRadioButtonList3.Value = (ASPxRadioButtonList3.Value == null) ? 0 : ASPxRadioButtonList3.Value;
        if ((ASPxRadioButtonList3.Value).ToString() == "1" & isNew == true)
        {
            fund_name.Text = f.excute_query("select name from customers where id=(select value_::integer from sys_conf where id=24) and comp_id=" + comp_id);
            if (fund_name.Text.Length == 0)
                fund_name.Text = f.excute_query("select name from customers where id=-20 and comp_id=" + comp_id);
        }

        // A new document gets a fresh reference number and document id here.
        if (isNew) set_doc_no(isNew);
        hide_curr_price(isNew);

    }

    /// <summary>
    /// Returns whether currency button 0 ends up visible; BatchUpdate sends this to the client as
    /// cp_show_curr_price. A new document always hides it. Otherwise it is shown when the header
    /// currency is non-zero and check_curr_price_exist returns non-zero, or when
    /// check_curr_price_exist_trs2 reports a currency id above 0 for this session's staged lines.
    /// </summary>
    private bool hide_curr_price(bool new_)
    {
        curr.Buttons[0].ClientVisible = false;
        if (new_) return false;
        if ((curr.Value).ToString() != "0" && check_curr_price_exist(curr.Value.ToString(), date_.Text.ToString()) != 0)
        {
            curr.Buttons[0].ClientVisible = true;
            return true;
        }
        int curr_id = check_curr_price_exist_trs2(date_.Text.ToString(), user_id, comp_id, Session["tr_type"].ToString(), "-3", Session["session_id"].ToString());
        {
            if (curr_id > 0)
            {
                curr.Buttons[0].ClientVisible = true;
                return true;
            }
        }

        curr.Buttons[0].ClientVisible = false;
        return false;
    }
    /// <summary>
    /// Gives the default fund name for the current payment type, with the same two-step fallback as
    /// reset_fields: setting 24 then customer -20 for type "1", else setting 1 then customer -3.
    /// </summary>
    private string get_def_fund_name()
    {
        DB.fun f = define_db();
        string f_name = "";
        if (ASPxRadioButtonList3.Value != null && ASPxRadioButtonList3.Value.ToString() == "1")
        {
            f_name = f.excute_query("select name from customers where id=(select value_::integer from sys_conf where id=24) and comp_id=" + comp_id);
            if (f_name.Length == 0)
                f_name = f.excute_query("select name from customers where id=-20 and comp_id=" + comp_id);
        }
        else
        {
            f_name = f.excute_query("select name from customers where id=(select value_::integer from sys_conf where id=1) and comp_id=" + comp_id);
            if (f_name.Length == 0)
                f_name = f.excute_query("select name from customers where id=-3 and comp_id=" + comp_id);
        }
        return f_name;
    }
    /// <summary>
    /// The reference number is one more than the largest p_ref_no for the same company, type and
    /// fund account, with null p_ref_no counted as 0: a maximum of 41 gives 42. With no rows the
    /// query yields nothing, and "1" is used. Because &amp;&amp; binds tighter than ||, the
    /// document id is renewed when tr_id is empty, or when force_update is set and hf_opt is "1".
    /// </summary>
    private void set_doc_no(bool force_update)
    {
        DB.fun f = define_db();

        string doc_no = f.excute_query(string.Format("select max(COALESCE(p_ref_no,0)::numeric)+1  from transactions where comp_id={0} and tr_type={1} and cash_id=(select id from customers where name='{2}' and comp_id={0})", comp_id, sql_literal(ASPxRadioButtonList2.Value.ToString()), sql_text(fund_name.Text)));
        doc_ref_no.Text = doc_no == null || doc_no.Length == 0 ? "1" : doc_no;
        if (tr_id.Text.Length == 0 || force_update && (hf_opt.Get("cbVal")).ToString() == "1")
        {
            string tr_id_ = f.get_doc_tr_id2();
            tr_id.Text = tr_id_ == null || tr_id_.Length == 0 ? "1" : tr_id_;
        }
    }

    /// <summary>
    /// Returns the number of rows inserted, or 0 without touching the table when the account,
    /// amount or currency is missing, or when the account equals the fund, so no line posts to the
    /// fund itself. A non-zero line currency with no price at the document date makes
    /// add_currency_price ask the client through the grid, and the insert still goes ahead.
    /// </summary>
    private int insert_row(OrderedDictionary NewValues)
    {
        if ((NewValues["cus_name"] == null) || (NewValues["amount"] == null) || (NewValues["curr_name"] == null))
            return 0;
        if (NewValues["cus_name"].ToString() == fund_name.Text)
            return 0;
        if (NewValues["curr_name"].ToString() != "0" && check_curr_price_exist(NewValues["curr_name"].ToString(), date_.Text.ToString()) == 0)
            add_currency_price(get_text_by_value("curr_name", NewValues["curr_name"], ASPxGridView1));

        DB.fun f = define_db();
        object[] vals = new object[20];
        vals[0] = sql_text(NewValues["cus_name"]);
        vals[1] = sql_text(date_.Text);
        // The direction is held in in_: -1 for type 5, 1 for every other type. The amount is
        // stored as its absolute value, so -250 under type 5 is staged as out 250, in_ -1.
        if (int.Parse(ASPxRadioButtonList2.Value.ToString()) == 5)
            vals[2] = "-1";
        else
            vals[2] = "1";
        vals[3] = Math.Abs(double.Parse(NewValues["amount"].ToString()));
        vals[4] = sql_text(NewValues["remarks"]);
        vals[5] = "-3";
        vals[6] = sql_text(fund_name.Text);
        vals[7] = comp_id;
        vals[8] = sql_literal(NewValues["curr_name"]);
        vals[9] = int.Parse(ASPxRadioButtonList2.Value.ToString());
        vals[10] = user_id;
        vals[11] = Session["session_id"];
        vals[12] = sql_literal(curr.Value);
        vals[13] = sql_text(tr_id.Text);
        vals[14] = sql_text(remarks.Text);
        vals[15] = sql_text(doc_ref_no.Text);
        vals[16] = sql_literal(NewValues["cc_cus_id"]);
        vals[17] = int.Parse(ASPxRadioButtonList3.Value.ToString());
        vals[18] = sql_text(NewValues["cheque_no"]);
        vals[19] = NewValues["cheque_date"];


        // Each index of vals feeds the placeholder with the same number in the insert below.
        if (vals[17] == null)
            vals[17] = SqlBoolean.Null;

        // The cheque date goes in as yyyy-MM-dd or as an empty string; the SQL case expression
        // turns an empty cheque number or date into null.
        if (NewValues["cheque_date"] != null)
            vals[19] = Convert.ToDateTime(NewValues["cheque_date"]).ToString("yyyy-MM-dd");
        else
            vals[19] = "";
        // The cash_id sub-select looks the fund up by name within the company; param2 is always
        // staged as an empty string.
        string insertString = string.Format(@"insert into tr_p_temps(cus_id,date_,p_date,""in_"",out,remarks,bill_id,cash_id,
            curr_id,tr_type,user_id,session_id,param2,p_curr_id,p_id,p_remarks,p_ref_no
,cc_cus_id,pay_id,cheque_no,cheque_date)
            values('{0}',date('{1}'),date('{1}'),'{2}','{3}','{4}','{5}'
            ,(select id from customers where name='{6}' and comp_id={7}),{8},{9},{10},'{11}',''
            ,{12},'{13}','{14}','{15}',{16},{17},
(case when length('{18}')=0 then null else '{18}' end),
date(case when length('{19}')=0 then null else '{19}' end)
)
", vals);
        // Built before the insert but run only when the insert affected a row.
        string sql_remarks = update_p_remarks();


        int res = f.excute_query_update_del(insertString);
        if (res > 0)
            f.excute_query_update_del(sql_remarks);
        return res;
    }

    /// <summary>
    /// Same guards and currency-price prompt as insert_row. The row is matched on no_ equal to
    /// Keys["id"] within this session and user. The statement sets the listed columns only, so
    /// p_id, p_ref_no and param2 keep their staged values. Returns the affected row count.
    /// </summary>
    private int update_row(OrderedDictionary NewValues, OrderedDictionary Keys)
    {
        if ((NewValues["cus_name"] == null) || (NewValues["amount"] == null) || (NewValues["curr_name"] == null))
            return 0;
        if (NewValues["cus_name"].ToString() == fund_name.Text)
            return 0;
        if (NewValues["curr_name"].ToString() != "0" && check_curr_price_exist(NewValues["curr_name"].ToString(), date_.Text.ToString()) == 0)
            add_currency_price(get_text_by_value("curr_name", NewValues["curr_name"], ASPxGridView1));
        DB.fun f = define_db();
        object[] vals = new object[21];
        vals[0] = sql_text(NewValues["cus_name"]);
        vals[1] = sql_text(date_.Text);
        if (int.Parse(ASPxRadioButtonList2.Value.ToString()) == 5)
            vals[2] = "-1";
        else
            vals[2] = "1";
        vals[3] = Math.Abs(double.Parse(NewValues["amount"].ToString()));
        vals[4] = sql_text(NewValues["remarks"]);
        vals[5] = "-3";
        vals[6] = sql_text(fund_name.Text);
        vals[7] = comp_id;
        // The line currency is quoted with sql_text here, whereas insert_row uses sql_literal.
        vals[8] = sql_text(NewValues["curr_name"].ToString());
        vals[9] = int.Parse(ASPxRadioButtonList2.Value.ToString());
        vals[10] = user_id;
        vals[11] = Session["session_id"];
        vals[12] = sql_literal(curr.Value);
        vals[13] = sql_text(tr_id.Text);
        vals[14] = sql_text(remarks.Text);
        vals[15] = sql_text(doc_ref_no.Text);
        vals[16] = sql_text(Keys["id"]);
        vals[17] = sql_literal(NewValues["cc_cus_id"]);
        vals[18] = int.Parse(ASPxRadioButtonList3.Value.ToString());
        vals[19] = sql_text(NewValues["cheque_no"]);
        vals[20] = NewValues["cheque_date"];


        if (vals[18] == null)
            vals[18] = SqlBoolean.Null;

        if (NewValues["cheque_date"] != null)
            vals[20] = Convert.ToDateTime(NewValues["cheque_date"]).ToString("yyyy-MM-dd");
        else
            vals[20] = "";
        string updateString = string.Format(@"update tr_p_temps set cus_id='{0}',
date_=date('{1}'),""in_""='{2}',out='{3}',
remarks='{4}',bill_id='{5}',cash_id=(select id from customers where name='{6}' and comp_id={7})
,curr_id='{8}',tr_type='{9}',user_id='{10}',session_id='{11}'
,p_date=date('{1}'),p_curr_id={12},p_remarks='{14}'
,cc_cus_id={17}
,pay_id={18},cheque_no=case when length('{19}')=0 then null else '{19}' end
,cheque_date=date(case when length('{20}')=0 then null else '{20}' end)
where no_='{16}' and session_id='{11}' and user_id={10};", vals);
        string sql_remarks = update_p_remarks();
        int res = f.excute_query_update_del(updateString);
        if (res > 0)
            f.excute_query_update_del(sql_remarks);

        return res;
    }

    /// <summary>
    /// Returns 0 when the grid key is missing; otherwise returns the count of deleted rows. The
    /// amount value is parsed, so it must be present in the passed values. The delete matches no_
    /// against the "id" entry of the values, scoped to this session and user.
    /// </summary>
    private int delete_row(OrderedDictionary NewValues, OrderedDictionary Keys)
    {
        if (Keys["id"] == null)
            return 0;

        DB.fun f = define_db();
        object[] vals = new object[13];
        vals[0] = NewValues["cus_name"];
        vals[1] = date_.Text;
        if (int.Parse(ASPxRadioButtonList2.Value.ToString()) == 5)
            vals[2] = "-1";
        else
            vals[2] = "1";
        vals[3] = Math.Abs(double.Parse(NewValues["amount"].ToString()));
        vals[4] = NewValues["remarks"];
        vals[5] = "-3";
        vals[6] = fund_name.Text;
        vals[7] = comp_id;
        vals[8] = NewValues["curr_name"];
        vals[9] = int.Parse(ASPxRadioButtonList2.Value.ToString());
        vals[10] = user_id;
        vals[11] = Session["session_id"];
        vals[12] = sql_text(NewValues["id"]);
        string updateString = string.Format(@"delete from  tr_p_temps  where no_='{12}' and session_id='{11}'
        and user_id={10};", vals);

        int res = f.excute_query_update_del(updateString);

        return res;
    }

    /// <summary>
    /// Rebinds the grid so it re-reads the staging rows after a change.
    /// </summary>
    private void refresh_gv()
    {
        ASPxGridView1.DataBind();
    }
    protected void UserControlChild1_AccountAdded(object sender, EventArgs e)
    {

    }
    /// <summary>
    /// Sets the add button's text to "focus"; any error from locating the header control is
    /// ignored.
    /// </summary>
    public void ListnerMethod(string message)
    {
        try
        {
            ((BootstrapButton)get_uc_control("header_bill", "btn_add")).Text = "focus";
        }
        catch (Exception ex)
        {

        }
    }
    /// <summary>
    /// Depth-first search: FindControl on the parent first, then each child in order, stopping at
    /// the first match. Returns null when nothing matches.
    /// </summary>
    public System.Web.UI.Control FindControlDeep(System.Web.UI.Control parent, string id)
    {
        System.Web.UI.Control control = parent.FindControl(id);
        if (control == null)
        {
            for (int i = 0; i < parent.Controls.Count; i++)
            {
                control = FindControlDeep(parent.Controls[i], id);
                if (control != null) break;
            }
        }
        return control;
    }

    /// <summary>
    /// An empty name does nothing; otherwise the name and company id go to the client in
    /// cp_add_account and cp_comp_id.
    /// </summary>
    private void add_account_screen(string doc_ref_no_add)
    {
        if (doc_ref_no_add.Length == 0) return;
        ASPxCallbackPanel1.JSProperties["cp_add_account"] = doc_ref_no_add;
        ASPxCallbackPanel1.JSProperties["cp_comp_id"] = comp_id;

    }

    /// <summary>
    /// Asks the client for a currency price through one of two channels. With no currency given, or
    /// with panel_ set, the request goes out on the callback panel, and a header currency of "0"
    /// needs no price, so it returns. A currency named without panel_ is reported through the
    /// grid's JSProperties, since that call comes from a grid callback.
    /// </summary>
    private void add_currency_price(string curr_tr_ = null, bool panel_ = false)
    {
        if (curr_tr_ == null | panel_ == true)
        {
            if (curr_tr_ == null && curr.Value.ToString() == "0")
                return;
            ASPxCallbackPanel1.JSProperties["cp_add_curr"] = curr_tr_ == null ? curr.Text : curr_tr_;
            ASPxCallbackPanel1.JSProperties["cp_comp_id"] = comp_id;
            ASPxCallbackPanel1.JSProperties["cp_add_curr_date"] = date_.Text;

        }
        else
        {
            ASPxGridView1.JSProperties["cp_add_curr"] = curr_tr_;
            ASPxGridView1.JSProperties["cp_comp_id"] = comp_id;
            ASPxGridView1.JSProperties["cp_add_curr_date"] = date_.Text;
        }
    }
    protected void ASPxGridView1_RowDeleted(object sender, DevExpress.Web.Data.ASPxDataDeletedEventArgs e)
    {
        refresh_gv();
    }
    /// <summary>
    /// Type 5 selects the first title and caption pair, any other type the second; errors such as a
    /// null type value are ignored.
    /// </summary>
    private void update_title()
    {
        try
        {
            if (int.Parse(ASPxRadioButtonList2.Value.ToString()) == 5)
            {
                ((DevExpress.Web.ASPxLabel)get_uc_control("header_bill", "bill_title")).Text = "سند قبض";
                ASPxFormLayout1.FindItemOrGroupByName("form_accounts").Caption = "من حسابات:";
            }
            else
            {
                ((DevExpress.Web.ASPxLabel)get_uc_control("header_bill", "bill_title")).Text = "سند صرف";
                ASPxFormLayout1.FindItemOrGroupByName("form_accounts").Caption = "إلى حسابات:";
            }
        }
        catch
        {
        }
    }

    /// <summary>
    /// Pushes header values onto the staged lines: currency prices reset to 0, date, header
    /// currency and fund cash_id. The existing-document form touches only rows of the current p_id.
    /// The new_p_id form rewrites every row of the session with the current id, type and in_, which
    /// is -1 for type 5 and 1 otherwise, or stays "0" if reading the type failed. The grid rebinds
    /// only when rows changed.
    /// </summary>
    private void update_doc_total(bool new_p_id)
    {
        DB.fun f = define_db();

        string in_tr = "0";
        try
        {
            if (int.Parse(ASPxRadioButtonList2.Value.ToString()) == 5)
            {
                in_tr = "-1";
                ((DevExpress.Web.ASPxLabel)get_uc_control("header_bill", "bill_title")).Text = "سند قبض";
                ASPxFormLayout1.FindItemOrGroupByName("form_accounts").Caption = "من حسابات:";
            }
            else
            {
                in_tr = "1";
                ((DevExpress.Web.ASPxLabel)get_uc_control("header_bill", "bill_title")).Text = "سند صرف";
                ASPxFormLayout1.FindItemOrGroupByName("form_accounts").Caption = "إلى حسابات:";

            }
        }
        catch
        {
        }
        string update_trs_p = "";
        if (!new_p_id)
        {
            update_trs_p = string.Format(@"update tr_p_temps set curr_price=0,p_date=date('" + sql_text(date_.Text) + "'),date_=date('" + sql_text(date_.Text) + "'),p_curr_id='" + sql_text(curr.Value) + "',p_curr_price=0,curr_mod=0,cash_id=(select id from customers where name='" + sql_text(fund_name.Text) + "'  and comp_id='" + comp_id + "')   where p_id=" + sql_literal(tr_id.Text) + " and session_id='{0}' and user_id={1}", Session["session_id"], user_id);
        }
        else
        {
            update_trs_p = string.Format(@"update tr_p_temps set curr_price=0,p_date=date('" + sql_text(date_.Text) + "'),date_=date('" + sql_text(date_.Text) + "'),p_curr_id='" + sql_text(curr.Value) + "',p_curr_price=0,curr_mod=0,cash_id=(select id from customers where name='" + sql_text(fund_name.Text) + "'  and comp_id='" + comp_id + "')   , p_id=" + sql_literal(tr_id.Text) + ",tr_type=" + sql_literal(ASPxRadioButtonList2.Value.ToString()) + ",in_=" + in_tr + " where session_id='{0}' and user_id={1}", Session["session_id"], user_id);
        }
        if (f.excute_query_update_del(update_trs_p) > 0)
        {
            refresh_gv();
        }
    }
    /// <summary>
    /// Three statements in one transaction. The first removes fund counter-rows, meaning rows whose
    /// account equals cash_id and whose in_ differs from the line direction for the type. For type
    /// 6, lines have in_ 1 and the counter-row -1, so the counter-row is removed. For other types
    /// the expected value is 0, so any non-zero in_ matches. The other two zero prices where the
    /// currency is 0.
    /// </summary>
    private void delete_cash_transactions()
    {
        string delete_transactions = string.Format(@"delete from tr_p_temps where bill_id=-3 and cus_id=cash_id 
               and in_<>(case when tr_type=6 then 1 when tr_type=5 then -1 else 0 end)
          and cash_id=
         (select id from customers where name = '" + sql_text(get_fund_name()) + "' and comp_id=" + comp_id + ") and session_id='{0}' and check_user(user_id,{1})", Session["session_id"], user_id);
        string update_curr = string.Format(@"update tr_p_temps set curr_price=0 where curr_id=0
    and session_id='{0}' and user_id={1}", Session["session_id"], user_id);
        string update_curr2 = string.Format(@"update tr_p_temps set p_curr_price=0 where p_curr_id=0
           and session_id ='{0}'
        and check_user(user_id,{1})", Session["session_id"], user_id);
        DB.fun f = define_db();
        f.ExecuteTransaction(new String[] { delete_transactions, update_curr , update_curr2});
    }
    /// <summary>
    /// A new document uses the fund chosen in the form. A loaded one uses the fund stored on its
    /// first staged row (lowest no_), so counter-rows are found even after the user picks another
    /// fund.
    /// </summary>
    public string get_fund_name()
    {
        if (Session["doc_tr_id"] == null || Session["doc_tr_id"].ToString().Length == 0)
            return fund_name.Text;
        else
        {
            DB.fun f = define_db();
            string sql = string.Format(@"select b.name from tr_p_temps a,customers b where a.cash_id=b.id
                and p_id={0} and session_id='{1}' and user_id={2} and b.comp_id={3} order by no_ limit 1", sql_literal(Session["doc_tr_id"]), Session["session_id"], user_id, comp_id);
            return f.excute_query(sql);
        }

    }
    /// <summary>
    /// Posts the staged document. The steps stop early on a failed licence check (with a redirect),
    /// an empty grid, or, for a new document, a taken reference number; a clash reported by
    /// get_doc_tr_id_check3 first renews the number. Counter-rows are then removed so posting
    /// cannot duplicate one. The header is stamped onto the staged rows and the lines are copied to
    /// transactions. One balancing row follows, for the fund with in_ negated and out set from
    /// get_doc_account_pending: type 5 lines carry in_ -1, so the balancing row gets 1.
    /// </summary>
    private void bill_save(bool reset)
    {
        DB.fun f = define_db();
        if (!f.check_lisence())
        {
            DevExpress.Web.ASPxWebControl.RedirectOnCallback("/pages/contact_us.aspx");
            return;
        }
        if (ASPxGridView1.VisibleRowCount == 0) return;
        if (f.get_doc_tr_id_check3(doc_ref_no.Text, int.Parse(ASPxRadioButtonList2.Value.ToString()), tr_id.Text, fund_name.Text, comp_id) > 0)
        {
            set_doc_no(false);
        }
        if ((hf_opt.Get("cbVal")).ToString() == "1" && f.get_doc_tr_id_check2(doc_ref_no.Text, int.Parse(ASPxRadioButtonList2.Value.ToString()), tr_id.Text, comp_id) > 0) return;
        delete_cash_transactions();
        object[] vals = new object[14];
        vals[0] = sql_literal(tr_id.Text);
        // p_amount for the header and the balancing row's out come from get_doc_account_pending
        // for this session's staged document.
        vals[1] = f.get_doc_account_pending(Session["session_id"].ToString(), user_id, tr_id.Text, comp_id);
        vals[2] = sql_text(remarks.Text);
        vals[3] = sql_text(doc_ref_no.Text);
        vals[4] = sql_text(date_.Text);
        vals[5] = "-3";
        vals[6] = int.Parse(ASPxRadioButtonList2.Value.ToString());
        vals[7] = sql_text(fund_name.Text);
        vals[8] = Session["session_id"];
        vals[9] = user_id;
        vals[10] = comp_id;
        vals[11] = user_id;
        vals[12] = sql_literal(cc_cus_id.Value);
        vals[13] = sql_literal(ASPxRadioButtonList3.Value);
        // A loaded document keeps the r_user_id already stored with its posted rows instead of the
        // current user.
        if ((hf_opt.Get("cbVal")).ToString() == "2" && Session["doc_tr_id"] != null && Session["doc_tr_id"].ToString() != "")
            vals[11] = f.excute_query(string.Format("select distinct r_user_id from transactions where p_id={0} and comp_id={10} " +
                "   and bill_id=-3 and p_id<>0", vals));
        string update_trs_p = string.Format(@"update tr_p_temps set
p_amount={1},p_remarks='{2}',p_ref_no='{3}',p_date=date('{4}'),date_=date('{4}'),bill_id='{5}',tr_type='{6}',
cash_id=(select id from customers where name='{7}' and comp_id='{10}'),pay_id={13}
where p_id={0} and session_id='{8}' and user_id='{9}'
", vals);
        // Used only for a loaded document, to remove its posted rows before they are inserted
        // again from staging.
        string delete_trs = string.Format(@"delete from transactions 
where p_id={0} and comp_id='{10}' and bill_id=-3 and p_id<>0 ", vals);
        string sql_qury = string.Format(@"insert into transactions(p_id,p_amount,p_remarks,p_ref_no
    ,cus_id,t_cus_id,out,""in"",curr_id,p_curr_id,bill_id,remarks,date_,
    p_date,curr_price,p_curr_price,tr_type,cash_id,curr_mod ,param1,param2,user_id,r_user_id,comp_id
,cc_cus_id,pay_id,cheque_no,cheque_date)

    select p_id,p_amount,p_remarks,p_ref_no
,cus_id,t_cus_id,out,in_,curr_id,p_curr_id,bill_id,remarks,date_,p_date,curr_price,p_curr_price,tr_type,
cash_id,curr_mod ,param1,param2,user_id,{11},{10} ,cc_cus_id,pay_id,cheque_no,cheque_date
     from tr_p_temps where p_id={0} and session_id='{8}' and user_id='{9}' ", vals);
        // limit 1 makes the balancing row come from a single staged row, and its remarks join the
        // type name, "/" with p_remarks when present, and "#" with the reference number.
        string trans_cash = string.Format(@"insert into transactions(p_id,p_amount,p_remarks,p_ref_no
          ,cus_id,t_cus_id,out,""in"",curr_id,p_curr_id,bill_id,remarks,date_,
          p_date,curr_price,p_curr_price,tr_type,cash_id,curr_mod,param2,user_id,r_user_id,comp_id
,p_cc_cus_id,pay_id)
          select p_id,p_amount,p_remarks,p_ref_no
          ,cash_id,t_cus_id
          ,'{1}',in_*-1,
          p_curr_id, p_curr_id
          , bill_id, 
(select name from tran_type where id={6})||
(case when p_remarks=null or p_remarks='' then '' else
'/' || p_remarks end)
          || '#' || p_ref_no,
          date_, p_date,
          p_curr_price, p_curr_price
          , tr_type, cash_id, curr_mod, param2,user_id,{11},{10},{12},{13}
           from tr_p_temps where p_id={0} and session_id='{8}' and user_id='{9}' 
order by p_id desc limit 1 ", vals);

        int cnt = 0;
        // A loaded document posts only with pageEdit; otherwise cnt stays 0 and nothing else
        // happens. A new document without pageAdd is sent to login.
        if ((hf_opt.Get("cbVal")).ToString() == "2")
        {
            if (pageEdit)
                cnt = f.ExecuteTransaction(new string[] { update_trs_p, delete_trs, sql_qury, trans_cash });
        }
        else
        {
            if (!pageAdd)
            {
                redirect_login();
                return;
            }
            cnt = f.ExecuteTransaction(new string[] { update_trs_p, sql_qury, trans_cash });
        }
        if (cnt > 0)
        {
            // After saving with reset, the saved id goes to Session["doc_p_tr_id"] and the form
            // starts a new document. Without reset, the saved document stays loaded and
            // hide_controls sets hf_opt to "2".
            if (reset)
            {
                Session["doc_p_tr_id"] = tr_id.Text;
                tr_id.Text = "";
                Session["doc_tr_id"] = "";
                ASPxFormLayout1.DataBind();
                reset_fields(true);
            }
            else
            {

                Session["doc_tr_id"] = tr_id.Text;
                tr_id.Text = Session["doc_tr_id"].ToString();
                ASPxFormLayout1.DataBind();
                reset_fields(false);
            }
            refresh_gv();

        }
        // A prevPage item in the request context redirects after the save attempt, whether or not
        // anything was posted.
        if (this.Context.Items["prevPage"] != null)
        {
            DevExpress.Web.ASPxWebControl.RedirectOnCallback(Context.Items["prevPage"].ToString());

        }
    }
    /// <summary>
    /// Deletes the posted rows of the current document for this company, bill -3 and type, after
    /// the licence, grid and pageDelete checks. On success, reset_fields(true) also empties
    /// staging.
    /// </summary>
    private void bill_delete()
    {
        DB.fun f = define_db();
        if (!f.check_lisence())
        {
            DevExpress.Web.ASPxWebControl.RedirectOnCallback("/pages/contact_us.aspx");
            return;
        }

        if (ASPxGridView1.VisibleRowCount == 0) return;
        if (!pageDelete)
        {
            redirect_login();
            return;
        }
        object[] vals = new object[11];
        vals[0] = sql_literal(tr_id.Text);
        vals[1] = GetTotalSummaryValue();
        vals[2] = remarks.Text;
        vals[3] = doc_ref_no.Text;
        vals[4] = date_.Text;
        vals[5] = "-3";
        vals[6] = int.Parse(ASPxRadioButtonList2.Value.ToString());
        vals[7] = fund_name.Text;
        vals[8] = Session["session_id"];
        vals[9] = user_id;
        vals[10] = comp_id;
        string delete = string.Format(@"delete from transactions 
where p_id={0} and comp_id='{10}' and bill_id=-3 and p_id<>0 and tr_type={6}
", vals);

        int res = f.ExecuteTransaction(new String[] { delete });
        if (res > 0)
        {
            tr_id.Text = "";
            reset_fields(true);
            refresh_gv();

        }
    }
    private void restore_fund_name()
    {
        if (this.hf.Contains("cbVal"))
        {
            this.hf.Get("cbVal");
        }
    }
    /// <summary>
    /// The parameter picks an action: -200 shows the loaded-document buttons, -300 refreshes
    /// fields, 1 saves, -1 deletes, 2 to 4 update the header rows, 5 and 13 print, 20 shows info,
    /// 14 changes the payment type. Any other value is treated as an account name typed by the
    /// user.
    /// </summary>
    protected void ASPxCallbackPanel1_Callback(object sender, DevExpress.Web.CallbackEventArgsBase e)
    {
        get_user_info();
        restore_fund_name();
        if (e.Parameter.Length > 0)
        {
            if (e.Parameter.ToString().Equals("-200"))
            {
                hide_controls(true);
                return;
            }
            else if (e.Parameter.ToString().Equals("-300"))
            {
                reset_fields(false);
                return;
            }
            else if (e.Parameter.ToString().Equals("1"))
            {

                // Saving stops while a price is missing: first for the header currency at the
                // document date, then for any staged line currency. In each case the client is
                // asked to add the price before a save goes ahead.
                if (curr.Value.ToString() != "0" && check_curr_price_exist(curr.Value.ToString(), date_.Text.ToString()) == 0)
                {
                    add_currency_price();
                    return;
                }
                int curr_id = check_curr_price_exist_trs(date_.Text.ToString(), user_id, comp_id, ASPxRadioButtonList2.Value.ToString(), "-3", Session["session_id"].ToString());
                if (curr_id > 0)
                {
                    add_currency_price(get_text_by_value("curr_name", curr_id, ASPxGridView1), true);
                    return;
                }
                bill_save(true);
            }
            else if (e.Parameter.ToString().Equals("-1"))
            {
                bill_delete();

            }
            else if (e.Parameter.ToString().Equals("2"))
            {
                update_doc_total(false);
            }
            else if (e.Parameter.ToString().Equals("3"))
            {
                // Rebinds the accounts source with the fund name as its parameter after a fund
                // change.
                if (hf.Get("cbVal") != null)
                    update_doc_total(false);
                SqlDataSource_accounts.SelectParameters["fund_name"].DefaultValue = fund_name.Text;
                SqlDataSource_accounts.DataBind();
                return;

            }
            else if (e.Parameter.ToString().Equals("4"))
            {
                // Type change: a new document is reopened on the client at add_doc.aspx with the
                // new type, while a loaded one gets a reference number for the new type. Staged
                // rows are then moved to the current id and type.
                Session["tr_type"] = ASPxRadioButtonList2.Value;
                if (Session["doc_tr_id"] == null || Session["doc_tr_id"].ToString() == "")
                {
                    ((Dictionary<string, object>)this.ASPxCallbackPanel1.JSProperties)["cp_redirect2"] = true;

                    ((Dictionary<string, object>)this.ASPxCallbackPanel1.JSProperties)["cp_redirect_url2"] = "add_doc.aspx?t=" + ASPxRadioButtonList2.Value?.ToString();
                }
                else
                {
                    set_doc_no(false);
                }

                update_doc_total(true);
            }
            else if (e.Parameter.ToString().Equals("5"))
            {
                print_bill();
            }
            else if (e.Parameter.ToString().Equals("13"))
            {
                print_bill2();
            }
            else if (e.Parameter.ToString().Equals("20"))
            {
                bill_info();
            }
            else if (e.Parameter.ToString().Equals("14"))
            {
                // Payment type change: the cheque columns follow it, and a new document is reset
                // so it picks up the fund default for the new payment type.
                cheque_feature();
                if (Session["doc_tr_id"] == null || Session["doc_tr_id"].ToString() == "")
                {
                    ASPxFormLayout1.DataBind();
                    reset_fields(true);
                    set_doc_no(true);
                }
                else
                {

                    set_doc_no(false);
                }

            }
            else
            {
                // Text that is not a number and does not name an existing customer starts the
                // add-account flow. The form is reset first when the chosen type differs from the
                // query string.
                if (!is_number(e.Parameter.ToString()) && check_cus_exist(e.Parameter.ToString(), comp_id) == 0)
                {
                    if (ASPxRadioButtonList2.Value?.ToString() != Request.QueryString["t"])
                    {
                        ASPxFormLayout1.DataBind();
                        reset_fields(true);
                    }
                    add_account_screen(e.Parameter.ToString());
                }
            }
        }
    }
    /// <summary>
    /// Sets cp_info before saving without reset, so the flag is sent even when bill_save returns
    /// early.
    /// </summary>
    private void bill_info()
    {
        if (ASPxGridView1.VisibleRowCount == 0) return;
        ASPxCallbackPanel1.JSProperties["cp_info"] = true;
        bill_save(false);
    }
    /// <summary>
    /// Saving without reset leaves a successful document loaded with hf_opt "2", so its id is
    /// stored for print_doc.aspx, which the client opens through cp_redirect.
    /// </summary>
    private void print_bill()
    {
        bill_save(false);
        if ((hf_opt.Get("cbVal")).ToString() == "2")
            Session["doc_p_tr_id"] = tr_id.Text;
        Session["tr_type"] = ASPxRadioButtonList2.Value;
        ((Dictionary<string, object>)this.ASPxCallbackPanel1.JSProperties)["cp_redirect"] = true;
        ((Dictionary<string, object>)this.ASPxCallbackPanel1.JSProperties)["cp_redirect_url"] = "print_doc.aspx";
    }
    /// <summary>
    /// Saving with reset stores the id itself and returns the form to new mode. The id is copied
    /// here only when hf_opt is still "2"; printing is skipped when no id is stored.
    /// </summary>
    private void print_bill2()
    {
        bill_save(true);
        if ((hf_opt.Get("cbVal")).ToString() == "2")
            Session["doc_p_tr_id"] = tr_id.Text;
        if (Session["doc_p_tr_id"] == null) return;
        Session["tr_type"] = ASPxRadioButtonList2.Value;
        ((Dictionary<string, object>)this.ASPxCallbackPanel1.JSProperties)["cp_redirect"] = true;
        ((Dictionary<string, object>)this.ASPxCallbackPanel1.JSProperties)["cp_redirect_url"] = "print_doc.aspx";
    }

    protected void account_money_ButtonClick(object source, ButtonEditClickEventArgs e)
    {

    }

    protected void CancelEditing(System.ComponentModel.CancelEventArgs e)
    {
        e.Cancel = true;
        (ASPxGridView1).CancelEdit();
    }

    /// <summary>
    /// Deletes run first, then the batch stops with Handled false when RowValidating has flagged
    /// errors, so deletes already done remain. Inserts come next, each moving the grid to its last
    /// page when a row was added and setting cpNew, followed by updates. Handled true keeps the
    /// grid from running its own data source commands. The currency-button state goes back in
    /// cp_show_curr_price.
    /// </summary>
    protected void ASPxGridView1_BatchUpdate(object sender, DevExpress.Web.Data.ASPxDataBatchUpdateEventArgs e)
    {
        get_user_info();
        restore_fund_name();
        bool flag = false;

        DB.fun f = define_db();
        DevExpress.Web.Bootstrap.BootstrapGridView gv = sender as DevExpress.Web.Bootstrap.BootstrapGridView;
        int updated = 0;
        foreach (DevExpress.Web.Data.ASPxDataDeleteValues args in e.DeleteValues)
        {
            updated = delete_row(args.Values, args.Keys);


        }
        if (gv.JSProperties.ContainsKey("cpHasErrors") && (bool)gv.JSProperties["cpHasErrors"])
        {
            e.Handled = false;
            return;
        }
        foreach (DevExpress.Web.Data.ASPxDataInsertValues args in e.InsertValues)
        {
            updated = insert_row(args.NewValues);
            if (updated > 0)
                this.ASPxGridView1.PageIndex = this.ASPxGridView1.PageCount - 1;
            gv.JSProperties["cpHasChnage"] = true;

            flag = true;
        }

        foreach (DevExpress.Web.Data.ASPxDataUpdateValues args in e.UpdateValues)
        {
            updated = update_row(args.NewValues, args.Keys);
            gv.JSProperties["cpHasChnage"] = true;

        }

        if (flag)
        {
            gv.JSProperties["cpNew"] = true;
            flag = false;
        }

        e.Handled = true;
        gv.JSProperties["cp_show_curr_price"] = this.hide_curr_price(false);
    }

    protected void ASPxGridView1_CellEditorInitialize(object sender, DevExpress.Web.ASPxGridViewEditorEventArgs e)
    {

    }

    /// <summary>
    /// A new line takes the header currency, or 0 when none is chosen.
    /// </summary>
    protected void ASPxGridView1_InitNewRow(object sender, DevExpress.Web.Data.ASPxDataInitNewRowEventArgs e)
    {
        if (curr.Value == null)
        {
            e.NewValues["curr_name"] = 0;

        }
        else
        {
            e.NewValues["curr_name"] = curr.Value;
        }
    }

    /// <summary>
    /// Row-level edit path outside batch mode, sharing update_row with the batch path.
    /// </summary>
    protected void ASPxGridView1_RowUpdating(object sender, DevExpress.Web.Data.ASPxDataUpdatingEventArgs e)
    {
        update_row(e.NewValues, e.Keys);
    }

    /// <summary>
    /// Clears any cc_cus_id error first, then marks account, currency and amount as required. An
    /// account value that is not a number is reported as not found, and flags tell the client to
    /// offer adding it. A line for the fund itself skips the further checks.
    /// </summary>
    protected void ASPxGridView1_RowValidating(object sender, DevExpress.Web.Data.ASPxDataValidationEventArgs e)
    {
        DB.fun f = define_db();
        e.EditorPropertiesErrors.Remove(ASPxGridView1.Columns["cc_cus_id"]);

        col_names.Clear();
        col_names.Add("cus_name");
        col_names.Add("curr_name");
        col_names.Add("amount");
        foreach (GridViewColumn c in ASPxGridView1.Columns)
        {
            var dataColumn = c as GridViewDataColumn;
            if (dataColumn == null) continue;
            if (col_names.Contains(dataColumn.FieldName) && e.NewValues[dataColumn.FieldName] == null)
            {
                e.Errors[dataColumn] = "*Required";
            }
        }

        if (e.NewValues["cus_name"] == null)
            return;
        if (e.NewValues["cus_name"].ToString() == fund_name.Text)
            return;
        if (!is_number(e.NewValues["cus_name"].ToString()))
        {
            e.Errors[ASPxGridView1.Columns["cus_name"]] = e.NewValues["cus_name"].ToString() + ":Not found";
            ASPxGridView1.JSProperties["cpHasErrors"] = true;
            ASPxGridView1.JSProperties["cpAddAccount"] = true;
            ASPxGridView1.JSProperties["cpCusName"] = e.NewValues["cus_name"].ToString();
        }


        if (e.NewValues["amount"] == null)
            return;
        // For type 6 with system setting 14 equal to "0", a line may not take the fund past its
        // balance. With balance 1000, pending 700 and an edited line that was 200, pending becomes
        // 500; a new value of 600 gives 1100 over 1000, and the error shows 500 remaining.
        if (Session["tr_type"] != null && Session["tr_type"].ToString() == "6")
        {
            string allow_negative_cash = f.excute_query("select value_ from sys_conf where id=14");
            if (allow_negative_cash == "0")
            {
                double cash_before_doc = f.get_account_bal(fund_name.Text, comp_id, curr.Value.ToString());
                double pending_bal = 0;
                pending_bal = f.get_doc_account_pending(Session["session_id"].ToString(), user_id, tr_id.Text, comp_id);
                double value_in_grid = double.Parse(e.NewValues["amount"].ToString());
                if (!e.IsNewRow)
                { pending_bal = pending_bal - double.Parse(e.OldValues["amount"].ToString()); }
                double remain = cash_before_doc - pending_bal;
                if (pending_bal + value_in_grid > cash_before_doc)
                {
                    e.Errors[ASPxGridView1.Columns["amount"]] = "رصيد " + fund_name.Text + " المتبقي: " + remain.ToString();
                }
            }
        }
    }
    /// <summary>
    /// Keeps the first error text per column; later ones for the same column are ignored.
    /// </summary>
    private void AddError(Dictionary<GridViewColumn, string> errors, GridViewColumn column, string errorText)
    {
        if (errors.ContainsKey(column)) return;
        errors[column] = errorText;
    }

    /// <summary>
    /// Row-level delete outside batch mode, sharing delete_row with the batch path.
    /// </summary>
    protected void ASPxGridView1_RowDeleting(object sender, DevExpress.Web.Data.ASPxDataDeletingEventArgs e)
    {
        delete_row(e.Values, e.Keys);

    }
    protected void ASPxGridView1_FocusedRowChanged(object sender, EventArgs e)
    {

    }

    /// <summary>
    /// Reads the summary item tagged C2_Sum and returns its absolute value as a double; First
    /// throws when no item carries that tag.
    /// </summary>
    protected object GetTotalSummaryValue()
    {
        ASPxSummaryItem summaryValue = ASPxGridView1.TotalSummary.First(i => i.Tag == "C2_Sum");
        object total = Math.Abs(double.Parse(ASPxGridView1.GetTotalSummaryValue(summaryValue).ToString()));
        return total;
    }


    protected void btnAdd_Load(object sender, EventArgs e)
    {
        (sender as DevExpress.Web.ASPxButton).Visible = !ASPxGridView1.IsEditing;
    }

    protected void btnRefresh_Load(object sender, EventArgs e)
    {
        (sender as DevExpress.Web.ASPxButton).Visible = !ASPxGridView1.IsEditing;
    }

    protected void ASPxGridView1_ParseValue(object sender, DevExpress.Web.Data.ASPxParseValueEventArgs e)
    {
    }

    protected void ASPxGridView1_StartRowEditing(object sender, DevExpress.Web.Data.ASPxStartRowEditingEventArgs e)
    {
        bool status = ASPxGridView1.IsNewRowEditing;

    }



    /// <summary>
    /// The comparison is on text, so equal numbers written differently fail: a total of 150 against
    /// "150.0" is rejected with "*150".
    /// </summary>
    protected void amount_Validation(object sender, DevExpress.Web.ValidationEventArgs e)
    {
        string actual_amount = GetTotalSummaryValue().ToString();
        if (actual_amount.Length == 0)
        {
            e.IsValid = true;
            return;
        }
        if (!amount.Text.Equals(actual_amount))
        {
            e.IsValid = false;
            e.ErrorText = "*" + actual_amount;
        }
        else
        {
            e.IsValid = true;
            if (amount.Text.Length == 0)
                amount.Text = actual_amount;
        }
    }

    protected void amount_ButtonClick(object source, ButtonEditClickEventArgs e)
    {

    }

    protected void ASPxFormLayout1_DataBinding(object sender, EventArgs e)
    {

    }

    protected void ASPxFormLayout1_LayoutItemDataBound(object sender, LayoutItemDataBoundEventArgs e)
    {

    }

    protected void ASPxPager1_PageIndexChanged(object sender, EventArgs e)
    {

    }

    /// <summary>
    /// Only the amount column gets custom display text, from format_number.
    /// </summary>
    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        if (e.Column.FieldName == "amount")
        {
            e.DisplayText = format_number(e.Value);
        }
    }

    /// <summary>
    /// Clears the link target of the hyperlink that raises this event.
    /// </summary>
    protected void fund_name_Init(object sender, EventArgs e)
    {
        DevExpress.Web.ASPxHyperLink hp = (DevExpress.Web.ASPxHyperLink)sender;
        hp.NavigateUrl = "";

    }

    /// <summary>
    /// Every typed word must occur in at least one of name, acc_no or gsm: "ab 05" requires both ab
    /// and 05, each in any of the three columns. All words are highlighted in each column.
    /// </summary>
    protected void cusName_CustomFiltering(object sender, ListEditCustomFilteringEventArgs e)
    {
        string[] words = e.Filter.Split(new char[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
        string[] columns = new string[] { "name", "acc_no", "gsm" };
        e.FilterExpression = DevExpress.Data.Filtering.CriteriaOperator.And(
            words.Select((w) => DevExpress.Data.Filtering.CriteriaOperator.Or(
                columns.Select((c) => new DevExpress.Data.Filtering.FunctionOperator(DevExpress.Data.Filtering.FunctionOperatorType.Contains, new DevExpress.Data.Filtering.OperandProperty(c), w))))).ToString();
        // Specify custom highlighting            
        e.CustomHighlighting = columns.ToDictionary((c) => c, (c) => words);
    }
}
