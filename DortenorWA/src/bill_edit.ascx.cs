/*
 * Edits one sales or purchase bill. Lines are staged per session in items_temp, where the grid's
 * batch edits insert, update or delete rows. On save, the header is written to bills and the
 * staged lines are copied into bill_transactions inside one transaction. Page_Load runs
 * on_load_page on the first request, and edited_bill decides whether an existing bill's lines are
 * copied into staging or staging is cleared. Later client callbacks go through
 * ASPxCallbackPanel1_Callback by parameter code, and grid commits go through
 * ASPxGridView1_BatchUpdate. State is shared through Session keys such as tr_type, bill_tr_id,
 * b_tr_id, p_tr_id, session_id, item_balance and param_* values, and printing after a save reads
 * p_tr_id.
 */
using DevExpress.Web;
using DevExpress.Web.Bootstrap;
using DevExpress.Web.Data;
using DortenorWA.OLD_App_Code;
using Newtonsoft.Json;
using Printer;
using QRCoder;
using System;
using System.Threading.Tasks;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.ComponentModel;
using System.Data;
using System.Data.SqlTypes;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml;
using System.Web;
using System.Web.UI;
using System.Threading;
using System.Configuration;
using Microsoft.AspNet.Identity.Owin;

public partial class userControls_bill_edit : dortenor.ControlBase
{
    /// <summary>
    /// Defaults only; get_user_info overwrites all three from Session at the start of every load
    /// and callback, and they are spliced as text into SQL strings throughout.
    /// </summary>
    string comp_id = "0", user_id = "1",br_id = "0";
    /// <summary>
    /// Refilled from scratch on every RowValidating call, so it only ever holds the four column
    /// names added there.
    /// </summary>
    private List<string> col_names = new List<string>();
    /// <summary>
    /// The header lookup is cast with "as", so if header_bill has no BootstrapButton named btn_add
    /// the cast yields null and the assignment throws.
    /// </summary>
    public void ListnerMethod(string message)
    {
        (this.get_uc_control("header_bill", "btn_add") as BootstrapButton).Text = "focus";
    }
    /// <summary>
    /// Depth-first search: the direct FindControl on the parent is tried first, then each child
    /// subtree in order, and the first match ends the loop; null comes back when no subtree holds
    /// the id.
    /// </summary>
    public Control FindControlDeep(Control parent, string id)
    {
        Control control = parent.FindControl(id);
        if (control == null)
        {
            for (int i = 0; i < parent.Controls.Count; i++)
            {
                // Recursion goes through each child's own Controls collection, so a control nested
                // several naming containers deep is still found.
                control = FindControlDeep(parent.Controls[i], id);
                if (control != null)
                {
                    break;
                }
            }
        }
        return control;
    }
    /// <summary>
    /// Query template where {0} is the company id; callers append a WHERE on alias a. The phone
    /// column is wrapped in COALESCE because a PostgreSQL || concatenation with a null gives null,
    /// which would make the filter search skip customers with no gsm.
    /// </summary>
    string sql_search = @"
        select a.id ,a.acc_id,a.acc_name  ,a.acc_parent,a.phone
        from(
        select a.id,a.acc_no as acc_id, acc_p_id::text order_id ,a.id order_id2,name acc_name,acc_p_id::text parent_id,
                (select b.name from account_tree b where b.id = a.acc_p_id ) acc_parent, 1 acc_type,COALESCE(gsm,'') phone,
        a.email,a.address address
                from customers a
                where a.comp_id={0}
      
        ) as a ";
    /// <summary>
    /// Reads comp_id, user_id and br_id after reset_sessions_info; if any of these Session keys is
    /// missing, ToString throws NullReferenceException.
    /// </summary>
    private void get_user_info()
    {
        this.reset_sessions_info();
        comp_id = Session["comp_id"].ToString();
        user_id = Session["user_id"].ToString();
        br_id = Session["br_id"].ToString();
    }
    /// <summary>
    /// Puts the unknown customer name and the company into panel JSProperties, which DevExpress
    /// sends to the client object with the callback result instead of saving the bill.
    /// </summary>
    void add_account_screen(string acc_name_add)
    {
        this.get_user_info();
        ASPxCallbackPanel1.JSProperties["cp_add_account"] = acc_name_add;
        ASPxCallbackPanel1.JSProperties["cp_comp_id"] = comp_id;
        
    }
    /// <summary>
    /// An empty document reference sends nothing; otherwise the client receives the reference and
    /// company id through JSProperties.
    /// </summary>
    void add_item_screen(string doc_ref_no_add)
    {
        if (doc_ref_no_add.Length == 0) return;
        ASPxCallbackPanel1.JSProperties["cp_add_item"] = doc_ref_no_add;
        ASPxCallbackPanel1.JSProperties["cp_comp_id"] = comp_id;
    }
    /// <summary>
    /// Skips when the currency value is "0"; a null curr.Value would throw here, so the caller
    /// checks the currency first.
    /// </summary>
    void add_currency_price()
    {
        if (curr.Value.ToString() == "0") return;
        ASPxCallbackPanel1.JSProperties["cp_add_curr"] = curr.Text;
        ASPxCallbackPanel1.JSProperties["cp_comp_id"] = comp_id;
        ASPxCallbackPanel1.JSProperties["cp_add_curr_date"] = date_.Text;

    }
    /// <summary>
    /// Points the grid's item_id combo column at SqlDataSource_items, showing name and storing
    /// item_id as int so values compare with the numeric ids in the staging rows.
    /// </summary>
    private void bind_items()
    {
        DevExpress.Web.GridViewDataComboBoxColumn comboBoxColumn;
        comboBoxColumn = (DevExpress.Web.GridViewDataComboBoxColumn)ASPxGridView1.Columns["item_id"];
        comboBoxColumn.PropertiesComboBox.DataSource = SqlDataSource_items;
        comboBoxColumn.PropertiesComboBox.TextField = "name";
        comboBoxColumn.PropertiesComboBox.ValueField = "item_id";
        comboBoxColumn.PropertiesComboBox.ValueType = typeof(int);
    }
    /// <summary>
    /// Each awaited call fills a fresh DataTable that is bound before the next starts, so the
    /// currency, branch and bill-type lists are loaded one after another, not in parallel.
    /// </summary>
    public async Task BindDataAsync()
    {
        var dataTable = new DataTable();
        var accessLayer = new DataAccessLayer();
        dataTable = new DataTable();
        var task = accessLayer.GetCurr_async();
        dataTable = await task;
        curr.DataSource = dataTable;
        curr.DataBind();

        dataTable = new DataTable();
        var task3 = accessLayer.GetBranches_async();
        dataTable = await task3;
        br_name.DataSource = dataTable;
        br_name.DataBind();
        dataTable = new DataTable();
        var task2 = accessLayer.GetBillType_async();
        dataTable = await task2;
        ASPxRadioButtonList_cash.DataSource = dataTable;
        ASPxRadioButtonList_cash.DataBind();
    }
    /// <summary>
    /// One accounts table filtered by the fund_name text is bound to both cus_name and cost_id, so
    /// both combos list the same accounts.
    /// </summary>
    public async Task BindAccountsAsync()
    {
        DataTable dataTable = new DataTable();
        DataAccessLayer accessLayer = new DataAccessLayer();
        dataTable = new DataTable();
        var task = accessLayer.GetAccounts_async(fund_name.Text);
        dataTable = await task;
        cus_name.DataSource = dataTable;
        cus_name.DataBind();
        cost_id.DataSource = dataTable;
        cost_id.DataBind();
    }
    /// <summary>
    /// Binds the same account list as BindAccountsAsync plus the cc_cus_id list; int.Parse throws
    /// if comp_id is not numeric.
    /// </summary>
    public async Task BindGridAsync()
    {
        DataTable dataTable = new DataTable();
        DataAccessLayer accessLayer = new DataAccessLayer();
        dataTable = new DataTable();
        var task = accessLayer.GetAccounts_async(fund_name.Text);
        dataTable = await task;
        cus_name.DataSource = dataTable;
        cus_name.DataBind();
        cost_id.DataSource = dataTable;
        cost_id.DataBind();
        dataTable = new DataTable();
        var task2 = accessLayer.GetCC_Accounts_async(int.Parse(comp_id));
        dataTable = await task2;
        cc_cus_id.DataSource = dataTable;
        cc_cus_id.DataBind();

    }
    /// <summary>
    /// Focused-row is switched off after the shared helper runs, so this setting wins over whatever
    /// the helper configured.
    /// </summary>
    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1);
        ASPxGridView1.SettingsBehavior.AllowFocusedRow = false;
    }
    /// <summary>
    /// Returns true when param_15 is "0" after get_params has run; any other value, including "1",
    /// returns false.
    /// </summary>
    public bool check_item_price_disable()
    {
        get_params();
        if (Session["param_15"].ToString() == "0") return true;
        return false;
    }
    /// <summary>
    /// Only "0" hides and "1" shows the cash_amount layout item; any other param_16 value leaves
    /// its visibility as it was.
    /// </summary>
    private void check_item_price_edit()
    {
        get_params();
        if (Session["param_16"].ToString() == "0")
        {
            ASPxFormLayout1.FindItemOrGroupByName("cash_amount").ClientVisible = false;
        }
        else
       if (Session["param_16"].ToString() == "1")
        {
            ASPxFormLayout1.FindItemOrGroupByName("cash_amount").ClientVisible = true;
        }
    }
    
    /// <summary>
    /// True when the current callback id contains the panel's UniqueID; Contains also matches ids
    /// of controls whose unique id begins with the panel's, such as controls nested inside it.
    /// </summary>
    public bool check_panel_callback()
    {
        return Request["__CALLBACKID"] != null && Request["__CALLBACKID"].Contains(ASPxCallbackPanel1.UniqueID);
    }
    /// <summary>
    /// Session-derived settings are pushed into hidden fields on every request, including
    /// callbacks, so client script always reads the values for the current tr_type.
    /// </summary>
    protected void Page_Load(object sender, EventArgs e)
    {
        get_user_info();
        
        // Initial setup runs only on a plain first GET; postbacks and callbacks keep the staged
        // rows and field values.
        if (!IsPostBack && !this.Page.IsCallback)
        {
            on_load_page();
        }
   
       // check_permissions reads tr_type with ToString, so it is only called when the key exists.
       if (Session["tr_type"] != null) check_permissions();
    
        if (Session["tr_type"] != null)
        {
            hf_tr_type.Set("cbVal", Session["tr_type"]);
            hf_end_date.Set("cbVal", get_sys_conf("25"));
            hf.Set("cbVal_16", get_sys_conf("16"));
            if (Session["tr_type"].ToString() == "1")
            {
              // The item price setting is only sent for tr_type "1"; for other types the hidden
              // field keeps whatever it already held.
              hf_item_price.Set("cbVal", get_sys_conf("15"));
            }
            hf_tax_id.Set("cbVal", get_def_tax());
        }
    
    }
    /// <summary>
    /// Order matters here: fetch_tr_id can clear bill_tr_id from the query string, so edited_bill
    /// must run after it to decide between loading a saved bill and starting a new one.
    /// </summary>
    public void on_load_page()
    {
        this.get_user_info();
        if (Session["mobile"] != null)
        {
            ASPxFormLayout1.SettingsAdaptivity.AdaptivityMode = FormLayoutAdaptivityMode.SingleColumnWindowLimit;
        }
        fetch_tr_id();

        check_item_price_edit();
        // get_params runs on a separate thread and the page does not wait for it; code that needs
        // a param_* key calls get_params itself when the key is null.
        get_params_thread();
        // When editing, the saved lines are copied into items_temp before DataBind, so the grid
        // shows the existing bill's rows.
        if (edited_bill())
        {
            tr_id.Text = Session["bill_tr_id"].ToString();
            get_temp_TRS(Session["session_id"].ToString(), comp_id, user_id, tr_id.Text);
            ASPxFormLayout1.DataBind();
            hf_tr_id.Set("cbVal", doc_ref_no.Text);
            hf_b_tr_id.Set("cbVal", tr_id.Text);
            check_permissions();
            // Cash amount is hidden for saved bills regardless of what check_item_price_edit
            // decided above.
            ASPxFormLayout1.FindItemOrGroupByName("cash_amount").ClientVisible = false;
            reset_fields(false);
        }
        else
        {
            // New bill: the bill id and the hidden ids are cleared so bill_save will take the
            // insert path.
            Session["bill_tr_id"] = "";
            hf_tr_id.Set("cbVal", null);
            hf_b_tr_id.Set("cbVal", null);
            if (Request.QueryString["t"] != null) 
            {
                Session["tr_type"] = Request.QueryString["t"];
                check_permissions();
            }
            else
            {
                // Without a t parameter, permission 15 is verified, the same one check_permissions
                // uses for tr_type "1".
                VerifyPermission(15);
            }
            // Staging rows left from an earlier bill in this session are deleted before the grid
            // binds.
            reset_table();
            ASPxFormLayout1.DataBind();
            reset_fields(true);
        }
        // Runs synchronously, so Session item_balance is filled before the first row validation
        // reads it.
        item_qty_thread();
        if (Session["tr_type"] != null && Session["tr_type"].ToString() == "1")
        {
            this.Page.Title = "فاتورة بيع";
   
        }
         else
        if (Session["tr_type"] != null && Session["tr_type"].ToString() == "2")
        {
            this.Page.Title = "فاتورة شراء";
        
        }
        // When setting 25 is "1", a per-line date column is shown: e_date for tr_type "2" and
        // item_date for tr_type "1", matching the columns insert_row and update_row read for each
        // type.
        if (get_sys_conf("25")== "1")
        {
            if (Session["tr_type"] != null && Session["tr_type"].ToString() == "2")
            {
                ASPxGridView1.Columns["e_date"].Visible = true;

            }
            else
            if (Session["tr_type"] != null && Session["tr_type"].ToString() == "1")
            {
                ASPxGridView1.Columns["item_date"].Visible = true;

            }
      }

    }
    /// <summary>
    /// b_tr_id goes back to "0" on every first load, so return mode never carries over. bill_tr_id
    /// is cleared, and the page opens as a new bill, when tr_type differs from the t query value or
    /// when an id parameter is present.
    /// </summary>
    public void fetch_tr_id()
    {
        Session["b_tr_id"] = "0";
        // Session value is compared as text with the query value; a missing t gives null, which
        // never equals, so tr_type is then set to null.
        if (Session["tr_type"] != null && Session["tr_type"].ToString() != Request.QueryString["t"])
        {

            Session["bill_tr_id"] = "";
            Session["tr_type"] = Request.QueryString["t"];
        }

        if (Request.QueryString["id"] != null)
        {
            Session["bill_tr_id"] = "";
            Session["tr_type"] = Request.QueryString["t"];
        }

    }
    /// <summary>
    /// A bill counts as edited only when bill_tr_id is a non-empty string and tr_type is set.
    /// </summary>
    bool edited_bill()
    {
        return Session["bill_tr_id"] != null && Session["bill_tr_id"].ToString() != "" && Session["tr_type"]!=null && Session["bill_tr_id"].ToString().Length > 0;
    }
    /// <summary>
    /// Fire-and-forget: the thread is started and never joined, so its Session writes may land
    /// after the request has moved on.
    /// </summary>
    void get_params_thread()
    {
        ThreadStart ts = new ThreadStart(this.get_params);
        Thread myThread = new Thread(ts);
        myThread.Start();

    }
    /// <summary>
    /// Returns at once unless page tracing is enabled. Frame 1 of the stack is the caller, so the
    /// trace names the method that called this one; the time is written as
    /// minute:second:millisecond.
    /// </summary>
    void writeTrace(bool enteringFunction)
    {
        if (Trace.IsEnabled == false)
            return;
        string traceString = "Undetermined method";
        string direction = enteringFunction ? "Entering" : "Exiting";
        // Stack inspection can fail, and the empty catch keeps the "Undetermined method" label so
        // tracing never throws.
        try
        {
            StackTrace stkTrace = new StackTrace();
            traceString = stkTrace.GetFrame(1).GetMethod().Name;
        }
        catch (Exception) { }

        Trace.Write(direction + ":" + traceString + "#" + DateTime.Now.Minute.ToString() + ":" +

          DateTime.Now.Second.ToString() + ":" + DateTime.Now.Millisecond.ToString());
    }

    /// <summary>
    /// Skipped during grid callbacks. tr_type "1" checks permission 15 and every other value checks
    /// 16; a null tr_type would throw on ToString.
    /// </summary>
    void check_permissions()
    {
        if (ASPxGridView1.IsCallback) return;

        if (Session["tr_type"].ToString() == "1") VerifyPermission(15);
        else VerifyPermission(16);

    }
    void check_permissions_thread()
    {
        ThreadStart ts = new ThreadStart(this.check_permissions);
        Thread myThread = new Thread(ts);
        myThread.Start();

    }
    /// <summary>
    /// Runs update_item_qty on a pool thread and blocks on the result, so the call finishes before
    /// the next line and any exception surfaces here.
    /// </summary>
    void item_qty_thread()
    {
        Task.Run(() => this.update_item_qty()).GetAwaiter().GetResult();
    }
    /// <summary>
    /// The bill id comes from bill_tr_id, and a non-"0" b_tr_id (return mode) overrides it.
    /// Example: returning bill 57 sets b_tr_id to "57", so 57 is passed with show_all_balances true
    /// when the return box is ticked; plain editing of bill 57 passes 57 with false.
    /// </summary>
    async Task update_item_qty()
    {
        DB.fun db = define_db();
        int bill_tr_id = 0;
        bool show_all_balances = false;
        if (Session["bill_tr_id"] != null && Session["bill_tr_id"].ToString() != "") bill_tr_id = int.Parse(Session["bill_tr_id"].ToString());
        if (Session["b_tr_id"] != null && Session["b_tr_id"].ToString() != "0")
        {
            bill_tr_id = int.Parse(Session["b_tr_id"].ToString());
            if (chk_is_back.Checked) show_all_balances = true;
        }
        // The balance table stored in Session is what RowValidating later filters to get available
        // quantity; the last flag is true when setting 25 is "1", the same setting that adds item
        // dates to that filter.
        this.Session["item_balance"] = await db.update_item_qty_balance_Async(bill_tr_id, 0, int.Parse(br_name.Value.ToString()), int.Parse(Session["tr_type"].ToString()), chk_is_back.Checked,
        show_all_balances, Session["user_id"].ToString(), Session["session_id"].ToString(), get_sys_conf("25") == "1");
    }
    /// <summary>
    /// recreate_items_calc runs on an unjoined background thread, so reset_fields returns without
    /// waiting for it.
    /// </summary>
    void update_items_calc_thread()
    {
        ThreadStart ts = new ThreadStart(update_items_calc);
        Thread myThread = new Thread(ts);
        myThread.Start();

    }
    void update_items_calc()
    {
        DB.fun db = define_db();
        db.recreate_items_calc();

    }
    /// <summary>
    /// b is true for a saved bill and false for a new one. Defaults are set first, then permission
    /// flags override them, and all lookups sit in a try block so a missing header control stops
    /// only the button setup. hf_opt is set after the try either way: "1" for new and "2" for
    /// saved, and bill_save reads it to choose insert or update.
    /// </summary>
    public void hide_controls(bool b)
    {
        try
        {
            (this.get_uc_control("header_bill", "btn_add") as BootstrapButton).ClientVisible = true;
            (this.get_uc_control("header_bill", "btn_delete") as BootstrapButton).ClientVisible = b;
            (this.get_uc_control("header_bill", "btn_print") as BootstrapButton).ClientVisible = true;
            (this.get_uc_control("header_bill", "btn_info") as BootstrapButton).ClientVisible = b;
            // The return button is hidden whenever the bill is itself a return, so a return cannot
            // be returned again from here.
            if (!chk_is_back.Checked) 
            (this.get_uc_control("header_bill", "btn_return") as BootstrapButton).ClientVisible = b;
            else
                (this.get_uc_control("header_bill", "btn_return") as BootstrapButton).ClientVisible = false;
            (this.get_uc_control("header_bill", "btn_add") as BootstrapButton).UseSubmitBehavior = false;
            (this.get_uc_control("header_bill", "btn_delete") as BootstrapButton).UseSubmitBehavior = false;
            (this.get_uc_control("header_bill", "btn_print") as BootstrapButton).UseSubmitBehavior = false;
            (this.get_uc_control("header_bill", "btn_return") as BootstrapButton).UseSubmitBehavior = false;
            if (b) remarks.Focus();
            // The return checkbox can only be changed on a saved bill that is not already a
            // return; reset_fields in the callback's return branch ticks it server-side instead.
            if (chk_is_back.Checked || !edited_bill())  chk_is_back.ClientEnabled = false;
          
            // For saved bills, add, delete and print follow the edit, delete and view permissions;
            // for new bills only add follows the add permission.
            if (b)
            {
                (this.get_uc_control("header_bill", "btn_add") as BootstrapButton).ClientVisible = pageEdit;
                (this.get_uc_control("header_bill", "btn_delete") as BootstrapButton).ClientVisible = pageDelete;
                (this.get_uc_control("header_bill", "btn_print") as BootstrapButton).ClientVisible = pageView;

                // With setting 18 at "1", saved bills lose their add and delete buttons; bill_save
                // also skips its update branch under the same setting.
                if (get_sys_conf("18") == "1")
                {
                    (this.get_uc_control("header_bill", "btn_add") as BootstrapButton).ClientVisible = false;
                    (this.get_uc_control("header_bill", "btn_delete") as BootstrapButton).ClientVisible = false;
                }

            }
            else
            {
                (this.get_uc_control("header_bill", "btn_add") as BootstrapButton).ClientVisible = pageAdd;
            }
        }
        catch
        {
        }
        if (!b) hf_opt.Set("cbVal", "1");
        else
            hf_opt.Set("cbVal", "2");
    }

    /// <summary>
    /// Clears this session's staging rows, limited by check_user on the current user id.
    /// </summary>
    void reset_table()
    {
        DB.fun db = define_db();
        string query = string.Format(@"delete from items_temp where check_user(user_id,{0}) and session_id='{1}' "
        , user_id, Session["session_id"]);
        db.excute_query_update_del(query);
    }
    /// <summary>
    /// Doubles single quotes so text can sit inside a quoted SQL literal, e.g. it's becomes it''s;
    /// null gives an empty string.
    /// </summary>
    string sql_text(object value)
    {
        return value == null ? "" : value.ToString().Replace("'", "''");
    }
    /// <summary>
    /// Round-trips through decimal, so any value that is not a number throws FormatException (null
    /// throws NullReferenceException) before it can reach the SQL text.
    /// </summary>
    string sql_number(object value)
    {
        return decimal.Parse(value.ToString()).ToString();
    }
    /// <summary>
    /// Only builds the statement; update_row executes it after a successful row update. It fills
    /// empty remarks on the tr_p_temps rows whose p_id equals the bill id.
    /// </summary>
    string update_p_remarks()
    {
        string query = string.Format(@"update tr_p_temps set remarks='" + sql_text(remarks.Text) + "' where (remarks is null or remarks='') and user_id={0} and session_id='{1}' and p_id='" + sql_text(tr_id.Text) + "' "
        , user_id, Session["session_id"]);
        return query;
    }
    /// <summary>
    /// Staging is cleared twice (reset_table, then the first delete) and refilled from
    /// bill_transactions inside one transaction, so a failed insert leaves the earlier staging rows
    /// in place.
    /// </summary>
    void get_temp_TRS(string session_id, string comp_id_, string user_id_, string tr_id_)
    {

        reset_table();
        DB.fun db = define_db();
        string query = string.Format(@"delete from items_temp where  session_id='{1}' 
and check_user(user_id,{2}) ", tr_id_, session_id, user_id_);
        // Price is rebuilt as cost_price+sls_u_price because bill_save writes the staged price
        // into cost_price for tr_type "2" and into sls_u_price otherwise.
        string query2 = string.Format(@"
insert into items_temp(item_id,item_type_id,qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,
base_unit,tax_id,t_val,tax_type_id,discount_id,d_val,e_date,u_cost2,session_id,user_id)
             select item_id,item_type_id,qty,qty_t,qty_pr,cost_price+sls_u_price,curr_id,remark,unit_id,u_val,
base_unit,tax_id,t_val,tax_type_id,discount_id,d_val,e_date,u_cost2,'{2}','{3}'
             from bill_transactions 
where bill_id={0}  ", tr_id_, comp_id_, session_id, user_id_);

        db.ExecuteTransaction(query, query2);
    }
    /// <summary>
    /// Loads params only when param_17 is missing; "1" selects bill type 1 and any other value
    /// selects 2.
    /// </summary>
    void set_default_bill_type()
    {
        if (Session["param_17"] == null) get_params();
        if (Session["param_17"].ToString() == "1") ASPxRadioButtonList_cash.Value = 1;
        else ASPxRadioButtonList_cash.Value = 2;
    }
    /// <summary>
    /// Fills h_comp_id and, when cost_id is empty, puts in the name of customer -24, the same
    /// default bill_save writes when cost_id has no value.
    /// </summary>
    void reset_parent_items()
    {
        DB.fun db = define_db();
        h_comp_id.Text = comp_id;
        if (cost_id.Text.Length == 0) cost_id.Text = db.excute_query("select name from customers where id=-24 and comp_id=" + comp_id);
    }
    /// <summary>
    /// isNew true starts a blank bill, false keeps the current one. In return mode (b_tr_id not "0"
    /// with the return box ticked) the staged rows are kept and the selected column shown so lines
    /// can be chosen; otherwise a new bill clears staging.
    /// </summary>
    void reset_fields(bool isNew)
    {
        ASPxGridView1.Columns["selected"].Visible = false;
        if (isNew)
        {
            Session["bill_tr_id"] = "";
            if (Session["b_tr_id"] != null && Session["b_tr_id"].ToString() != "0" && chk_is_back.Checked)
            {
                remarks.Text = "مرتجع للفاتورة# " + hf_tr_id.Get("cbVal");
                ASPxGridView1.Columns["selected"].Visible = true;
            }
            else
            {
                reset_table();
            }
        }
        // Sets hf_opt through hide_controls: "1" for a new bill and "2" otherwise.
        this.hide_controls(!isNew);
        DB.fun db = define_db();
        h_comp_id.Text = comp_id;
        // The default fund is the customer whose id is stored in sys_conf id 1; if no name comes
        // back, customer -3 is used.
        if (fund_name.Text.Length == 0 & isNew)
        {
            fund_name.Text = db.excute_query("select name from customers where id=(select value_::integer from sys_conf where id=1) and comp_id=" + comp_id);
            if(fund_name.Text.Length == 0) fund_name.Text = db.excute_query("select name from customers where id=-3 and comp_id=" + comp_id);
        }
        if (cost_id.Text.Length == 0 & isNew) cost_id.Text = db.excute_query("select name from customers where id=-24 and comp_id=" + comp_id);
        if (isNew)
        {
            // Dates, currency and branch keep values already entered and are only defaulted when
            // null, so a new bill right after a save keeps the chosen date and branch.
            date_.Value = date_.Value == null ? DateTime.Now.Date : date_.Value;
            due_date.Value = due_date.Value == null ? DateTime.Now.Date : due_date.Value;
            curr.Value = curr.Value == null ? 0 : curr.Value;
            amount.Text = "";
            // A return keeps its customer and bill type and gets a remark built from the returned
            // bill's reference; a plain new bill has these reset.
            if (Session["b_tr_id"] != null && Session["b_tr_id"].ToString() != "0" && chk_is_back.Checked)
            {
                remarks.Text = "مرتجع للفاتورة# " + hf_tr_id.Get("cbVal");
            }
            else
            {
                remarks.Text = "";
                chk_is_back.Checked = false;
                cus_name.Value = "";
                set_default_bill_type();
            }

            tr_id.Text = "";
            br_name.Value = br_name.Value == null ? br_id : br_name.Value;
            discount_type.Value = discount_type.Value == null ? "1" : discount_type.Value;
            discount.Text = "";
            cost2.Text = "";
            c_amount.Text = "";
            p_amount.Text = "";

        }
        if (doc_ref_no.Text.ToString().Length == 0) doc_ref_no.Focus();
        // Without a bill type, the default is applied and tr_type is also reset from t, or to 1
        // when t is absent.
        if (ASPxRadioButtonList_cash.Value == null)
        {

            set_default_bill_type();
            if (Request.QueryString["t"] != null) Session["tr_type"] = int.Parse(Request.QueryString["t"]);
            else
                Session["tr_type"] = 1;
        }
        update_title();
        // Bill type "1" shows the fund field and hides paid amount; type "2" hides fund and cash
        // amount and shows paid amount.
        if (ASPxRadioButtonList_cash.Value.ToString() == "1")
        {
            fund_name.ClientVisible = true;
            ASPxFormLayout1.FindItemOrGroupByName("paid_amount").ClientVisible = false;
        }
        else
        if (ASPxRadioButtonList_cash.Value.ToString() == "2")
        {
            fund_name.ClientVisible = false;
            ASPxFormLayout1.FindItemOrGroupByName("cash_amount").ClientVisible = false;
            ASPxFormLayout1.FindItemOrGroupByName("paid_amount").ClientVisible = true;
        }
        // Only new bills get a fresh document number, so editing keeps the saved one.
        if(isNew) set_doc_no(isNew);
        if (Session["param_13"] == null) get_params();
        // When param_13 is "0", item calculations are rebuilt in the background.
        if (Session["param_13"].ToString() == "0")
        {
            update_items_calc_thread();
        }
        // The first flag is true for any new or unsaved bill.
        hide_curr_price_bill(isNew || !edited_bill() , curr, date_, tr_id.Text);
    }
    /// <summary>
    /// The task is not awaited, so this returns at the first await and the binding finishes later
    /// on its own.
    /// </summary>
    public void refresh_cus_names()
    {
        BindAccountsAsync();
    }
    /// <summary>
    /// Server-side combo filtering: the filter text is quote-escaped and matched anywhere in phone,
    /// account number and name joined together, so "055" finds a customer whose phone contains it.
    /// </summary>
    protected void ASPxComboBox_OnItemsRequestedByFilterCondition_SQL(object source,
    DevExpress.Web.ListEditItemsRequestedByFilterConditionEventArgs e)
    {
        DB.fun db = define_db();
        this.get_user_info();
        if (comp_id == null) return;
        string sql = string.Format(sql_search + @" where (a.phone||a.acc_id::text||a.acc_name) like '%{1}%'", comp_id, sql_text(e.Filter));
        DataTable dataTable = db.Get_Data(sql);
        cus_name.DataSource = dataTable;
        cus_name.DataBind();
    }
    /// <summary>
    /// Empty handler; value requests leave the combo items unchanged.
    /// </summary>
    protected void ASPxComboBox_OnItemRequestedByValue_SQL(object source, DevExpress.Web.ListEditItemRequestedByValueEventArgs e)
    {
    }
    /// <summary>
    /// Binds every customer of the company to cus_name, with no filter appended to sql_search.
    /// </summary>
    private void populate_search_data()
    {
        DB.fun db = define_db();
        var ownerUserManager = Context.GetOwinContext().GetUserManager<CustomUserManager>();
        if (comp_id == null) return;
        string sql = string.Format(sql_search, comp_id);
        DataTable dataTable = db.Get_Data(sql);
        cus_name.DataSource = dataTable;
        cus_name.DataBind();
    }

    /// <summary>
    /// The next number is max(bill_no2)+1 within company, bill type, branch and return flag, so
    /// returns and ordinary bills count separately. Example: numbers 1 to 41 give "42"; no rows
    /// give a null max and an empty result, which becomes "1".
    /// </summary>
    void set_doc_no(bool force_update)
    {
        DB.fun db = define_db();
        string max_id = db.excute_query(string.Format(@"select max(COALESCE(bill_no2,0)::numeric)+1  from bills where comp_id={0} and tr_type={1} and br_id={2} and is_back={3}", comp_id, sql_number(Session["tr_type"]), sql_number(br_name.Value),chk_is_back.Checked?1:0));
        doc_ref_no.Text = (max_id == null || max_id.Length == 0) ? "1" : max_id;

    }
    /// <summary>
    /// Returns 0 without touching the database when item, unit, quantity or price is missing.
    /// Quantity and price are stored as absolute values, so -3 is staged as 3.
    /// </summary>
    int insert_row(OrderedDictionary NewValues)
    {
        if (NewValues["item_id"] == null || NewValues["unit_id"] == null
            || NewValues["qty"] == null 
            || NewValues["item_price"] == null) return 0;
        DB.fun db = define_db();
        // Placeholders map by index: 0 item, 1 unit name, 2 quantity, 3 price, 4 remark, 5 tax, 10
        // user, 11 session, 12 currency, 13 date expression; the rest are unused slots.
        object[] values = new object[16] {
            sql_number(NewValues["item_id"]),
            sql_text(NewValues["unit_id"]),
            Math.Abs(double.Parse( NewValues["qty"].ToString())),
            Math.Abs(double.Parse(NewValues["item_price"].ToString())),
            NewValues["remark"] == null?"": sql_text(NewValues["remark"]),
            NewValues["tax_id"] == null ? null : sql_number(NewValues["tax_id"]),
            NewValues["item_total"],
            comp_id,
            null,
            null,
            user_id,
            Session["session_id"],
            curr.Value,
            Session["tr_type"].ToString() == "2" ?
            (NewValues["e_date"] == null || NewValues["e_date"].ToString().Length == 0 ? "null" : "date('" + Convert.ToDateTime(NewValues["e_date"]).ToString("yyyy-MM-dd") + "')") :
            (Session["tr_type"].ToString() == "1" ? (NewValues["item_date"] == null || NewValues["item_date"].ToString().Length == 0 ? "null" : "date('" + Convert.ToDateTime(NewValues["item_date"]).ToString("yyyy-MM-dd") + "')") : null),
            null,
            null
        };
        // The unit column holds a unit name, so the unit id and its u_val are looked up by name.
        // Quantity is written to qty, qty_t and qty_pr alike, and price and tax value come from
        // database functions.
        string query = string.Format(@"insert into items_temp(item_id,item_type_id,qty,qty_t,price,curr_id,remark,unit_id,u_val,
base_unit,qty_pr,tax_id,t_val,tax_type_id,e_date,
user_id,session_id)
            values('{0}',(select item_type_id from items where id='{0}'),'{2}','{2}',
get_item_base_price({0},'{1}',{3})
,'{12}','{4}',(select id from units where name='{1}')
            ,(select u_val from unit_item where item_id='{0}' and unit_id=(select id from units where name='{1}')),
(select unit_id from items where id={0}),{2},{5},
get_tax_value({5},{2}*{3}),(select tax_type_id from tax where id={5}),{13},
{10},'{11}')", values);
        int result = db.excute_query_update_del(query);
        // After a sale line that is not a return is added, the item's stored price is updated when
        // param_15 is "1".
        if(result>0 && Session["tr_type"].ToString() == "1" && !chk_is_back.Checked)
        {
            if (Session["param_15"] == null) get_params();
            if (Session["param_15"].ToString() == "1")
            {
                string query_update = string.Format("select update_item_price({0},'{1}','{12}','{3}')", values);
                db.excute_query_update_del(query_update);
            }
        }
        return result;

    }
    /// <summary>
    /// Same field mapping as insert_row, plus 16 for the row key, 17 for the selected flag and 18
    /// for the date expression.
    /// </summary>
    int update_row(OrderedDictionary NewValues, OrderedDictionary Keys)
    {
        if (NewValues["item_id"] == null || NewValues["unit_id"] == null
       || NewValues["qty"] == null 
         || NewValues["item_price"] == null) return 0;
        DB.fun db = define_db();

        object[] values = new object[20] {
                        sql_number(NewValues["item_id"]),
            sql_text(NewValues["unit_id"]),
            Math.Abs(double.Parse(NewValues["qty"].ToString())),
             Math.Abs(double.Parse(NewValues["item_price"].ToString())),
             NewValues["remark"] == null?"": sql_text(NewValues["remark"]),
            NewValues["tax_id"] == null ? null : sql_number(NewValues["tax_id"]),
            NewValues["item_total"],
            comp_id,null,null,user_id,Session["session_id"],curr.Value,
            null,null,null,
            Keys["id"],
            NewValues["selected"],
            Session["tr_type"].ToString() == "2" ?
            (NewValues["e_date"] == null || NewValues["e_date"].ToString().Length == 0 ? "null" : "date('" + Convert.ToDateTime(NewValues["e_date"]).ToString("yyyy-MM-dd") + "')") :
            (Session["tr_type"].ToString() == "1" ? (NewValues["item_date"] == null || NewValues["item_date"].ToString().Length == 0 ? "null" : "date('" + Convert.ToDateTime(NewValues["item_date"]).ToString("yyyy-MM-dd") + "')") : null),
            null
        };

        string query = "";
        // A selected value of "0" removes the row instead of updating it, which drops unticked
        // lines from a return.
        if (values[17] != null && values[17].ToString() == "0")
        {
            query = string.Format(@"delete from items_temp where no_='{16}' and session_id='{11}' 
and user_id={10};", values);
        }
        else
        {
            query = string.Format(@"update items_temp set item_id='{0}',
item_type_id=(select item_type_id from items where id='{0}'),unit_id=(select id from units where name='{1}'),qty={2},qty_t={2},qty_pr={2},
price=get_item_base_price({0},'{1}',{3})
,remark='{4}',
u_val=(select u_val from unit_item where item_id={0} 
and unit_id=(select id from units where name='{1}')
)
,curr_id={12},
tax_id={5},t_val=get_tax_value({5},{2}*{3})
,tax_type_id=(select tax_type_id from tax where id={5})
,e_date={18}

,user_id='{10}',session_id='{11}'

where no_='{16}' and session_id='{11}' and user_id={10};", values);
        }

        string query_pr = update_p_remarks();
        int result = db.excute_query_update_del(query);
        // After a successful change the bill remarks are filled. For sales that are not returns
        // the item price is updated, with no param_15 check here, unlike insert_row.
        if (result > 0)
        {
           db.excute_query_update_del(query_pr);

            string query_update = string.Format("select update_item_price({0},'{1}','{12}','{3}')", values);
            if (Session["tr_type"].ToString() == "1" && !chk_is_back.Checked)
            {
                db.excute_query_update_del(query_update);
            }

        }
        return result;

    }
    /// <summary>
    /// Returns 0 when no key is given; otherwise deletes the staging row whose no_ equals the id in
    /// the passed values, limited to this session and user.
    /// </summary>
    int delete_row(OrderedDictionary NewValues, OrderedDictionary Keys)
    {
        if (Keys["id"] == null)
            return 0;
        DB.fun db = define_db();
        object[] values = new object[13] {
            null,null,null,null,null,null,null,null,null,
            null,user_id,Session["session_id"],NewValues["id"]
        };
        string query = string.Format(@"delete from  items_temp  where no_='{12}' and session_id='{11}'
         and user_id={10};", values);

        int result = db.excute_query_update_del(query);

        return result;

    }
    void refresh_gv()
    {

        ASPxGridView1.DataBind();
    }
    protected void UserControlChild1_AccountAdded(object sender, EventArgs e)
    {

    }
    protected void ASPxGridView1_RowDeleted(object sender, DevExpress.Web.Data.ASPxDataDeletedEventArgs e)
    {
        refresh_gv();
    }
    /// <summary>
    /// tr_type null or "1" gets the sale title and customer caption; any other value gets the
    /// purchase title and supplier caption. A missing header control is ignored by the empty catch.
    /// </summary>
    void update_title()
    {
        try
        {
            if (Session["tr_type"]==null || Session["tr_type"].ToString()=="1")
            {
                (this.get_uc_control("header_bill", "bill_title") as ASPxLabel).Text = "فاتورة بيع";
                this.ASPxFormLayout1.FindItemOrGroupByName("l_cus_name").Caption = "العميل";
            }
            else
            {
                (this.get_uc_control("header_bill", "bill_title") as ASPxLabel).Text = "فاتورة شراء";
                this.ASPxFormLayout1.FindItemOrGroupByName("l_cus_name").Caption = "المورد";

            }
        }
        catch
        {
        }

    }
    /// <summary>
    /// Spreads the bill discount and other cost over every staged row of this session. Discount
    /// type "0" passes the full value to each row; any other type divides it by the row count.
    /// Other cost is always divided with type 1. Example: discount 30, type 1, three rows gives
    /// get_disc_value(1, 10, row total) per row.
    /// </summary>
    void update_doc_total(bool new_p_id)
    {

        DB.fun db = define_db();
        string query_u = "";
        double discount = Math.Abs(double.Parse(this.discount.Text.Length == 0 ? "0" : this.discount.Text));
        double cost2 = Math.Abs(double.Parse(this.cost2.Text.Length == 0 ? "0" : this.cost2.Text));
        query_u = string.Format(@"update items_temp set  curr_id='" + sql_number(curr.Value)
                + "',discount_id='" + sql_number(discount_type.Value) + "',d_val=" +
               (discount_type.Value.ToString() == "0" ?

                "get_disc_value(" + sql_number(discount_type.Value) + ", " + discount + ", (qty * price * u_val)::numeric)" :
                "get_disc_value(" + sql_number(discount_type.Value) + ", " + discount + "/(select count(*)::numeric from items_temp where session_id='{0}' and user_id={1}), (qty * price * u_val)::numeric)"
                )+ ",u_cost2=get_disc_value(1, " + cost2 + "/(select count(*)::numeric from items_temp where session_id='{0}' and user_id={1}), (qty * price * u_val)::numeric)"+              "   where session_id='{0}' and user_id={1}", Session["session_id"], user_id);
 

        // The grid is rebound only when at least one staged row changed.
        if (db.excute_query_update_del(query_u) > 0) refresh_gv();
    }
    /// <summary>
    /// New bills return the field text; saved bills return the first cash account name linked to
    /// the bill's temporary rows.
    /// </summary>
    public string get_fund_name()
    {
        if (Session["bill_tr_id"] == null || Session["bill_tr_id"].ToString().Length == 0) return fund_name.Text;
        DB.fun db = define_db();
        string query = string.Format(@"select b.name from tr_p_temps a,customers b where a.cash_id=b.id
                and p_id={0} and session_id='{1}' and user_id={2} order by no_ limit 1"
              , Session["bill_tr_id"],Session["session_id"],user_id);
        return db.excute_query(query);
    }
    /// <summary>
    /// Aborts with a redirect when the license check fails and does nothing for an empty grid. For
    /// new bills it stops if the document reference is already used and renumbers if the bill
    /// number is taken.
    /// </summary>
    void bill_save(bool reset)
    {
        DB.fun db = define_db();

        if (!db.check_lisence())
        {
            ASPxWebControl.RedirectOnCallback("/pages/contact_us.aspx");
            return;
        }
        if (ASPxGridView1.VisibleRowCount == 0)
            return;
        if (hf_opt.Get("cbVal").ToString() == "1")
        {
            if (db.get_doc_tr_id_check2(doc_ref_no.Text,
                int.Parse(ASPxRadioButtonList_cash.Value.ToString()),
                doc_ref_no.Text, comp_id) > 0)
            {
                return;
            }
            if (db.get_bill_tr_id_check2(doc_ref_no.Text, int.Parse(ASPxRadioButtonList_cash.Value.ToString()), comp_id) > 0)
            {
                set_doc_no(true);
            }

        }
        // Index map: 0 bill id, 1 net total, 2 remarks, 3 number, 4 date, 5 due date, 6 bill type,
        // 7 fund name, 8 session, 9/11 user, 10 company, 12 tr_type, 13 tax, 14 discount type, 15
        // discount amount, 16 customer, 17 currency, 18 branch, 19 return flag, 20 returned bill,
        // 21 target id, 22 customer text, 23 to 27 extras.
        object[] values = new object[30] {
            tr_id.Text,
            GetTotalSummaryValue_total(),
            sql_text(remarks.Text),
            sql_text(doc_ref_no.Text),
            sql_text(date_.Text),
            sql_text(due_date.Text),
            int.Parse(ASPxRadioButtonList_cash.Value.ToString()),
            sql_text(fund_name.Text),
            Session["session_id"],
            user_id,
            comp_id,
            user_id,sql_number(Session["tr_type"]),
          Math.Abs(double.Parse(GetTotalSummaryValue2().ToString()))   //item_tax
            ,sql_number(discount_type.Value)
             ,GetTotalSummaryValue3()   //d_amount
            ,cus_name.Value,          //cus_id
            sql_number(curr.Value)

             ,sql_number(br_name.Value)
            ,chk_is_back.Checked ?1:0
            ,chk_is_back.Checked && (Session["b_tr_id"] != null) && Session["b_tr_id"].ToString().Length>0 ? Session["b_tr_id"]:"0"
            ,null
            
            ,sql_text(cus_name.Text)
            ,null,null,null,null,null,null,null
            };
        // A customer value that is not a number becomes SqlInt32.Null, whose text "Null" reads as
        // the SQL null keyword. For bill type 2 it goes through sql_number, which throws on text;
        // the callback resolves a typed name to an id first.
        if (!is_number(values[16].ToString()) && ASPxRadioButtonList_cash.Value.ToString() != "2")
        {
            values[16] = SqlInt32.Null;
        }
        else
        {
            values[16] = sql_number(values[16]);
        }

        values[23] = cc_cus_id.Value == null ? null : sql_number(cc_cus_id.Value);
        // SqlBoolean.Null also prints as "Null", giving a null cc_cus_id.
        if (values[23] == null) values[23] = SqlBoolean.Null;
        values[24] = cost2.Text.Length==0?"0":sql_number(cost2.Text);
        values[25] = cost_id.Value == null ? null : sql_number(cost_id.Value);
        // An empty cost account defaults to -24, the same customer reset_fields shows by name.
        if (values[25] == null) values[25] = "-24";
        values[26] = discount.Text.Length == 0 ? "0" : sql_number(discount.Text);
        values[27] = p_amount.Text.Length == 0 ? "0" : sql_number(p_amount.Text);

        int result = 0;
        // The update path needs hf_opt "2", a saved bill id and setting 18 not "1"; otherwise the
        // bill is inserted as a new row. Example: with setting 18 at "1", saving an opened bill
        // creates another bill.
        if (hf_opt.Get("cbVal").ToString() == "2" &&
        Session["bill_tr_id"] != null && Session["bill_tr_id"].ToString() != "" && get_sys_conf("18") != "1")
        {              
            values[21] = Session["bill_tr_id"];
            string file = db.excute_query("select count(*) from bills where id=" + values[21] + " and length(xml_file)>2");
            // Bills with an XML file over two characters are left untouched, so result stays 0 and
            // the client gets cp_error.
            if (file.Equals("0"))
            {
                string query = string.Format(@"update bills set date_=date('{4}'),due_date=date('{5}')
,amount={1},discount_id={14},d_amount={15},d_val={26},tax_amount={13},cus_id={16},tran_status=2,bill_type={6},
bill_no2='{3}',remarks='{2}',curr_id={17},br_id={18},cash_id=(select id from customers where name='{7}' and comp_id='{10}'),
is_back={19},user_id={11} ,param2='{22}',cc_cus_id={23},cost2={24},cost_id={25},paid_amount={27}
where id={21}", values);

                // Old lines are deleted and re-inserted from staging in the same transaction as
                // the header update, so lines and header change together.
                string query3 = string.Format(@"delete from bill_transactions where bill_id={21}", values);
                string query2 = "";
                // Purchase lines (tr_type "2") store the staged price as cost_price; every other
                // type stores it as sls_u_price.
                if (Session["tr_type"].ToString() == "2")
                {
                  query2 = string.Format(@"insert into bill_transactions(bill_id,item_id,item_type_id,
qty,qty_t,qty_pr,cost_price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val,tax_type_id,e_date,u_cost2)
select {21},item_id,item_type_id,
qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val,tax_type_id,e_date,u_cost2
 from items_temp where session_id='{8}' and user_id='{9}' ", values);
                }
                else
                {
                    query2 = string.Format(@"insert into bill_transactions(bill_id,item_id,item_type_id,
qty,qty_t,qty_pr,sls_u_price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val,tax_type_id,e_date,u_cost2)
select {21},item_id,item_type_id,
qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val,tax_type_id,e_date,u_cost2
 from items_temp where session_id='{8}' and user_id='{9}' ", values);
                }
                if (this.pageEdit) result = db.ExecuteTransaction(query, query3, query2);
            }
        }
        else
        {
            // The new id is max(id)+1 across all bills, not per company; bill_no receives slot 20,
            // the returned bill's id or "0".
            if (!this.pageAdd) { this.redirect_login();  return; }

            values[21] = db.excute_query("select COALESCE(max(id),0) +1  from bills ");
            string query = string.Format(@"insert into bills(id,tr_type,date_,due_date,amount,discount_id,d_amount,d_val,tax_amount,cus_id,tran_status,
bill_type,bill_no2,remarks,curr_id,br_id,cash_id,is_back,bill_no,comp_id,user_id,r_user_id,param2,cc_cus_id,time_,cost2,cost_id,paid_amount)
values({21},{12},date('{4}'),date('{5}'),{1},{14},{15},{26},{13}
,{16},'2',{6},'{3}','{2}',{17},{18},(select id from customers where name='{7}' and comp_id='{10}')
,{19},{20},{10},{11},{11},'{22}',{23},to_char(current_timestamp, 'HH24:MI:SS'),{24},{25},{27})", values);
            string query2 = "";
            if (Session["tr_type"].ToString() == "2")
            {
                query2 = string.Format(@"insert into bill_transactions(bill_id,item_id,item_type_id,
qty,qty_t,qty_pr,cost_price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val,tax_type_id,e_date,u_cost2)
select {21},item_id,item_type_id,
qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val,tax_type_id,e_date,u_cost2
 from items_temp where session_id='{8}' and user_id='{9}' ", values);
            }
            else
            {
                query2 = string.Format(@"insert into bill_transactions(bill_id,item_id,item_type_id,
qty,qty_t,qty_pr,sls_u_price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val,tax_type_id,e_date,u_cost2)
select {21},item_id,item_type_id,
qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val,tax_type_id,e_date,u_cost2
 from items_temp where session_id='{8}' and user_id='{9}' ", values);
            }

            result = db.ExecuteTransaction(query, query2);

        }
        if (result > 0)
        {
            // When cost2 or the discount amount is non-zero, a follow-up update assigns these two
            // columns their own values, so any effect comes from the update itself, not from new
            // data.
            if (values[24].ToString() != "0" || values[15].ToString() != "0")
            {
                db.ExecuteTransaction(@"update bills set cost2=cost2,d_amount=d_amount where id=" + values[21]);
            }
            ASPxCallbackPanel1.JSProperties["cp_bill_succ"] = true;

            // reset opens a blank bill and keeps the saved id in p_tr_id for printing; otherwise
            // the saved bill stays on screen as an edit.
            if (reset)
            {

                check_item_price_edit();
                Session["p_tr_id"] = values[21];
                tr_id.Text = "";
                Session["b_tr_id"] = "0";
                hf_tr_id.Set("cbVal",null);
                ASPxFormLayout1.DataBind();
                reset_fields(true);
                item_qty_thread();

            }
            else
            {
                Session["bill_tr_id"] = values[21];
                tr_id.Text = Session["bill_tr_id"].ToString();
                ASPxFormLayout1.DataBind();
                reset_fields(false);
                cus_name.DataBind();
                cost_id.DataBind();
            }

            refresh_gv();

            // With setting 18 at "1", a UBL XML is built unless the zatca_xml app setting or the
            // export_xml config entry is "0" or the tax amount is zero. Taxable amount is total
            // minus tax plus discount: total 115, tax 15, discount 10 gives 110.
            if (get_sys_conf("18") == "1")
            {
                var encoding = new UTF8Encoding();
                List<string> vat_config = File.ReadAllLines(MapPath("~/conf/") + "vat_config.txt").ToList();
                if (ConfigurationManager.AppSettings["zatca_xml"] == "0") return;
                XmlDocument xmlDoc = new XmlDocument();
                
                xmlDoc.Load(MapPath("~/conf/") + "sample_ext.xml");
                var au = new ubl_xml();
                if (au.get_config(vat_config, "export_xml") == "0") return;
                string inv_counter = get_sys_conf("20");
                DataTable h_dt = db.get_bill_info_qr(comp_id, Session["p_tr_id"].ToString(), Session["tr_type"].ToString());
               if(Convert.ToDouble(h_dt.Rows[0]["tax_amount"].ToString()) == 0) return;
                invoice_item[] ivi = db.get_bill_info_items(comp_id, Session["p_tr_id"].ToString(), Session["tr_type"].ToString());
                au.Create_ubl_simple(h_dt, inv_counter, h_dt.Rows[0]["comp_name"].ToString(), h_dt.Rows[0]["tax_no"].ToString(),
                  date_.Text.ToString(), h_dt.Rows[0]["time_"].ToString(), Guid.NewGuid().ToString(), "SAR", "1", vat_config,
                  "1", "cus1",
                  Decimal.Parse(h_dt.Rows[0]["d_amount"].ToString()),
                  Decimal.Parse(h_dt.Rows[0]["tax_amount"].ToString()),
                  Decimal.Parse(h_dt.Rows[0]["tax_per"].ToString()),
                  Decimal.Parse(h_dt.Rows[0]["tot_amount"].ToString()) - Decimal.Parse(h_dt.Rows[0]["tax_amount"].ToString()) + Decimal.Parse(h_dt.Rows[0]["d_amount"].ToString()),
                 ivi, MapPath("~/UploadFiles/"), xmlDoc, db);

            }
            
        }
        else
        {
            ASPxCallbackPanel1.JSProperties["cp_error"] = true;
        }



        // A page stored in Context.Items takes the client there after the save, whatever its
        // result.
        if (Context.Items["prevPage"] != null)
        {
            ASPxWebControl.RedirectOnCallback(Context.Items["prevPage"].ToString());
        }
    }
    /// <summary>
    /// Checks license, rows and delete permission, then removes lines and header in one
    /// transaction. Both deletes require matching company, type and check_user on r_user_id. An
    /// empty bill id makes sql_number throw, and the callback's catch logs it.
    /// </summary>
    void bill_delete()
    {
        DB.fun db = define_db();
        if (!db.check_lisence())
        {
            ASPxWebControl.RedirectOnCallback("/pages/contact_us.aspx");
            return;
        }
        if (ASPxGridView1.VisibleRowCount == 0)
            return;
        if (!this.pageDelete) { redirect_login(); return; }
        object[] values = new object[11] {
            sql_number(tr_id.Text),
            GetTotalSummaryValue(),
            remarks.Text,
            doc_ref_no.Text,
            date_.Text,
       "-3",sql_number(Session["tr_type"])
             ,fund_name.Text,
            Session["session_id"],
            user_id,
            comp_id
            };
        string query3 = string.Format(@"delete from bill_transactions 
where bill_id={0} and exists(select 1 from bills where id={0} and comp_id='{10}' and tr_type={6} and check_user(r_user_id,{9}))
", values);
        string query = string.Format(@"delete from bills 
where id={0} and comp_id='{10}'  and tr_type={6} and check_user(r_user_id,{9})
", values);
        int result = db.ExecuteTransaction(query3, query);
        if (result > 0)
        {

           tr_id.Text = "";
            reset_fields(true);
            refresh_gv();
        }
    }
    /// <summary>
    /// Copies the fund name back from the hidden field when the client stored one there.
    /// </summary>
    void restore_fund_name()
    {
        if (hf.Contains("cbVal") && hf.Get("cbVal") != null)
        {
            fund_name.Text = hf.Get("cbVal").ToString();
        }
    }
    /// <summary>
    /// Flags the client for the info view, then saves without resetting, so the bill stays open.
    /// </summary>
    void bill_info()
    {
        if (ASPxGridView1.VisibleRowCount == 0)
            return;
        ASPxCallbackPanel1.JSProperties["cp_info"]= true;
        bill_save(false);
    }

    /// <summary>
    /// Saving with reset false ends in reset_fields(false), which sets hf_opt to "2", so even a
    /// bill that was new before the save gets its id copied into p_tr_id for printing.
    /// </summary>
    void print_bill()
    {
        if (ASPxGridView1.VisibleRowCount == 0)
            return;
        bill_save(false);
        if (hf_opt.Get("cbVal").ToString() == "2")
        {
            Session["p_tr_id"] = tr_id.Text;
        }
        print_bill_a4_thr();
    }
    /// <summary>
    /// Saving with reset true sets p_tr_id itself and switches hf_opt to "1", so the copy below is
    /// skipped unless the save failed.
    /// </summary>
    void print_bill2()
    {
        if (ASPxGridView1.VisibleRowCount == 0)
            return;
        bill_save(true);
        if (hf_opt.Get("cbVal").ToString() == "2")
        {
            Session["p_tr_id"] = tr_id.Text;
        }
        print_bill_a4_thr();
    }
    /// <summary>
    /// With setting 18 at "1", the QR payload from generate_qr is base64-encoded, drawn at 20
    /// pixels per module, saved under UploadFiles, then saved again at half size to the path kept
    /// in Session qr_code. Setting 10 then picks the output: "0" redirects to print_bill.aspx, "2"
    /// builds thermal JSON and "1" prints to the printer named in setting 9.
    /// </summary>
    void print_bill_a4_thr()
    {
        if (get_sys_conf("18") == "1")
        {
            DB.fun db = define_db();
            byte[] qr_code_byte = db.generate_qr(comp_id, Session["p_tr_id"].ToString(), Session["tr_type"].ToString());
            Session["qr_code"] = Convert.ToBase64String(qr_code_byte);
            QRCodeGenerator qrGenerator = new QRCodeGenerator();
            QRCodeData qrCodeData = qrGenerator.CreateQrCode(Session["qr_code"].ToString(), QRCodeGenerator.ECCLevel.Q);
            QRCode qrCode = new QRCode(qrCodeData);
            Bitmap imgabc = qrCode.GetGraphic(20);
            imgabc.Save(MapPath("~/UploadFiles/" +
                Session["p_tr_id"].ToString() + "_" + Session["tr_type"].ToString() + "_bill.png"));
            Session["qr_code"] = MapPath("~/UploadFiles/" +
                tr_id.Text + "_" + Session["tr_type"].ToString() + "_bill.png");
            Bitmap resized = new Bitmap(imgabc, new Size(imgabc.Width / 2, imgabc.Height / 2));
            resized.Save(Session["qr_code"].ToString());
        }
        else
        {
            Session["qr_code"] = null;

        }
        
        if (get_sys_conf("10") == "0")
        {
            ASPxCallbackPanel1.JSProperties["cp_redirect"] = true;
            ASPxCallbackPanel1.JSProperties["cp_redirect_url"] = "print_bill.aspx";
            return;
        }
        else
        if (get_sys_conf("10") == "2")
        {
            fill_bill_json();
            return;
        }
        else
        if (get_sys_conf("10") == "1")
        {
            string printer_name = get_sys_conf("9");
            if (printer_name.Length > 0)
            {
                // The receipt printer receives "0" in place of an image path when no QR was made.
                if (get_sys_conf("18") == "0" || Session["qr_code"]==null) Session["qr_code"] = "0";

                ReceiptPrint rp = new ReceiptPrint();
                rp.Print(printer_name,
                    Session["p_tr_id"].ToString(),
                    int.Parse(Session["tr_type"].ToString()),
                    Session["comp_id"].ToString(),Session["qr_code"].ToString(),MapPath("~/UploadFiles/"));
            }

        }
 
    }
    /// <summary>
    /// Header data comes from get_bill_info2 and lines from get_bill_info, with fields addressed by
    /// position names f2 to f15. Any exception, such as an empty line table, is swallowed and
    /// nothing reaches the client.
    /// </summary>
    void fill_bill_json()
    {
        if (get_sys_conf("18") == "0" || Session["qr_code"] == null) Session["qr_code"] = "0";

        DB.fun db = define_db();

        json_bill bill = new json_bill();
        try
        {
            DataTable h_dt = db.get_bill_info2(Session["p_tr_id"].ToString());
            DataTable d_dt = db.get_bill_info(Session["p_tr_id"].ToString());
            if (h_dt.Rows.Count > 0)
            {
                bill.bill_no = d_dt.Rows[0]["f2"].ToString(); //no
                bill.bill_date = d_dt.Rows[0]["f3"].ToString(); //date
                bill.cus_name = d_dt.Rows[0]["f4"].ToString(); //cus_id
                bill.bill_time = h_dt.Rows[0]["time_"].ToString();//time
                // Header field f5 set to "1" prefixes the return marker to the remark text.
                bill.bill_pro = (h_dt.Rows[0]["f5"].ToString() == "1"? "مرتجع#":"")+ h_dt.Rows[0]["f7"].ToString() +"#"+ d_dt.Rows[0]["f11"].ToString(); //remarks
                DataTable dt = db.header_info(comp_id);
                if (dt.Rows.Count > 0)
                {

                    byte[] bytes = dt.Rows[0]["logo"] as byte[];
                    if (bytes != null)
                    {
                        bill.logo = Convert.ToBase64String(dt.Rows[0]["logo"] as byte[]);
                    }
                    bill.name = dt.Rows[0]["name"].ToString();
                    bill.address = dt.Rows[0]["address"].ToString();
                    bill.gsm = dt.Rows[0]["gsm"].ToString();
                    bill.tax_no = dt.Rows[0]["tax_no"].ToString();
                }

                if (Session["qr_code"] != null)
                {
                    bill.qr = Session["qr_code"].ToString();
                    if (Session["qr_code"].ToString() != "0")
                    {
                        bill.title = "فاتورة ضريبية مبسطة";
                        // Only the file name of the QR image is sent, so the client resolves it
                        // against its own upload folder.
                        bill.qr = Path.GetFileName(bill.qr);
                    }
                    bill.tr_type = Session["tr_type"].ToString();
                }
                for(int i = 0; i < d_dt.Rows.Count; i++)
                {
                    // Field f13 prefixes the line name unless it is null or ".", then f5 and f15
                    // are appended.
                    string name = (d_dt.Rows[i]["f13"] == null || d_dt.Rows[i]["f13"].ToString() == "." ? "" : d_dt.Rows[i]["f13"].ToString() + " ") + d_dt.Rows[i]["f5"].ToString() + d_dt.Rows[i]["f15"].ToString();//f5 name
                    decimal qty = Convert.ToDecimal(d_dt.Rows[i]["f7"].ToString());//qty
                    decimal unit_price = Convert.ToDecimal(d_dt.Rows[i]["f14"].ToString());//unit_price
                    decimal total_amount = Convert.ToDecimal(d_dt.Rows[i]["f6"].ToString());//total_amount
                    bill.items.Add(new invoice_item("",name,"",qty,unit_price,total_amount, 0,0));

                }
                if (h_dt.Rows.Count > 0)
                {
                    bill.amount = h_dt.Rows[0]["amount"].ToString();
                    bill.d_amount = h_dt.Rows[0]["d_amount"].ToString(); //d_amount
                    bill.tax_amount = h_dt.Rows[0]["tax_amount"].ToString(); //tax_amount
                    bill.total = h_dt.Rows[0]["total"].ToString();

                    bill.remarks = db.get_thermal_remarks();
                }

                string jsonResult = JsonConvert.SerializeObject(bill);
                byte[] random_bytes = new byte[4];
                using (var rng = System.Security.Cryptography.RandomNumberGenerator.Create())
                {
                    rng.GetBytes(random_bytes);
                }
                // Four random bytes become an int whose sign bit is cleared by masking with
                // int.MaxValue, so the file number is never negative; e.g. -5 becomes 2147483643.
                int file_name = BitConverter.ToInt32(random_bytes, 0) & int.MaxValue;
                // The session's previous thermal row is deleted before the insert, so after this
                // call one row per user and session remains.
                db.excute_query_update_del(string.Format(@"delete from thr_bills 
where user_id={0} and session_id='{1}'",user_id,Session["session_id"].ToString()));
                db.excute_query_update_del(string.Format(@"insert into thr_bills(user_id,session_id,json_,file_name) 
values({0},'{1}','{2}',{3}) ", user_id, Session["session_id"].ToString(), sql_text(jsonResult),file_name));
                ASPxCallbackPanel1.JSProperties["cp_print_file"] = file_name;
                ASPxCallbackPanel1.JSProperties["cp_print_thr"] = true;
            }
         
        }
        catch (Exception err)
        {

        }
    }
    /// <summary>
    /// Dispatches on the parameter code: -200 shows saved-bill buttons, -300 refreshes fields, 1
    /// saves, -1 deletes, 2 and 3 recompute totals, 4 toggles the fund field, 5/13/20 print or show
    /// info, 6 starts a return, 7 and 15 refresh stock, 10 commits grid edits, 11/12 compute change
    /// and 16 refreshes currency pricing. Any other non-numeric text is taken as an item code;
    /// errors are logged.
    /// </summary>
    protected void ASPxCallbackPanel1_Callback(object sender, CallbackEventArgsBase e)
    {
     
        this.get_user_info();
        this.restore_fund_name();
        try
        {
            if (e.Parameter.Length > 0)
            {
                if (e.Parameter.ToString().Equals("-200"))
                {
                    hide_controls(true);
                }
                else
                if (e.Parameter.ToString().Equals("-300"))
                {
                    reset_fields(false);
                }
                else
                if (e.Parameter.ToString().Equals("1"))
                {
                    // A currency other than "0" with no price for the bill date asks the client to
                    // add one and stops before saving.
                    if (curr.Value.ToString() != "0" && check_curr_price_exist(curr.Value.ToString(), date_.Text.ToString()) == 0)
                    {
                        add_currency_price();
                        return;
                    }

                    // For bill type 2, a typed customer name that does not exist opens the
                    // add-account flow instead of saving; an existing name is replaced by its id.
                    if (ASPxRadioButtonList_cash.Value.ToString() == "2" && !is_number(cus_name.Value.ToString()))
                    {

                        if (check_cus_exist(cus_name.Text,comp_id) == 0)
                        {
                            add_account_screen(cus_name.Text);
                            return;
                        }
                        else
                        {
                            cus_name.Value = get_cus_id(cus_name.Value.ToString(),comp_id);

                        }

                    }

                    bill_save(true);
                    // With setting 19 at "1", the bill saved just above is printed at once.
                    if (get_sys_conf("19") == "1")
                    {
                        print_bill_a4_thr();
                    }
                }
                else
                if (e.Parameter.ToString().Equals("-1"))
                {
                    bill_delete();
                }
                else
                if (e.Parameter.ToString().Equals("2"))
                {
                    update_doc_total(false);
                }
                else
                if (e.Parameter.ToString().Equals("3"))
                {
                    if (hf.Get("cbVal") != null)
                    {
                        fund_name.Text = hf.Get("cbVal").ToString();
                        update_doc_total(false);
                    }
                }
                else
                if (e.Parameter.ToString().Equals("4"))
                {
                    if (ASPxRadioButtonList_cash.Value.ToString() == "1")
                    {
                        fund_name.ClientVisible = true;
                    }
                    else
                    {
                        fund_name.ClientVisible = false;
                    }
                }
                else
                if (e.Parameter.ToString().Equals("5"))
                {
                    print_bill();
                }
                else
                    if (e.Parameter.ToString().Equals("13"))
                {
                    print_bill2();
                }
               else
                    if (e.Parameter.ToString().Equals("20"))
                {
                    bill_info();
                }

                else
                if (e.Parameter.ToString().Equals("6"))
                {

                    // The current bill becomes the return source. reset_fields(true) then sees
                    // b_tr_id and the ticked box, so it keeps the staged lines and shows the
                    // selection column, while the dates move to today.
                    Session["b_tr_id"] = Session["bill_tr_id"];
                    hf_b_tr_id.Set("cbVal",Session["bill_tr_id"].ToString());
                    if (!chk_is_back.Checked) chk_is_back.Checked = true;
                     reset_fields(true);
                    date_.Value = DateTime.Now.Date;
                    due_date.Value = DateTime.Now.Date;
                    item_qty_thread();

                    
                }
                else
                if (e.Parameter.ToString().Equals("7"))
                {
                    item_qty_thread();
                    // Renumbering is only done for unsaved bills, since the number depends on
                    // branch and return flag.
                    if (!edited_bill()) set_doc_no(true);
                }
                else
                if (e.Parameter.ToString().Equals("10"))
                {
                    ASPxGridView1.UpdateEdit();
                }
                else
                if (e.Parameter.ToString().Equals("11"))
                {
                    update_reset_amount();

                }
                else
                if (e.Parameter.ToString().Equals("12"))
                {
                    update_reset_amount();

                }
                else
                if (e.Parameter.ToString().Equals("15"))
                {
                    item_qty_thread();
                }
                else
                if (e.Parameter.ToString().Equals("16"))
                {
                        if(edited_bill()) hide_curr_price_bill(false, curr, date_,tr_id.Text);
                }
                else
                    if (!is_number(e.Parameter.ToString()))
                {

                    // Unknown item codes open the add-item flow; known ones fall through with no
                    // action.
                    if (check_item_exist(e.Parameter.ToString(), comp_id) == 0)
                    {
                        add_item_screen(e.Parameter.ToString());
                        return;
                    }
                }
            }
         
        }
        catch(Exception err)
        {
            DB.fun.WriteErrorToFile(err);
        }


    }
    /// <summary>
    /// Shows the change owed as paid minus net total. Example: total 90, paid 100 shows 10; paid 80
    /// shows the short-payment message; an exact amount or a zero total clears the label.
    /// Non-numeric paid text throws.
    /// </summary>
    void update_reset_amount()
    {
       if (c_amount.Text.Length == 0) 
        {
            label_error.Text = "";
            return;
        }
        double total_value = GetTotalSummaryValue_total();
        double rest_amount= double.Parse(c_amount.Text) - GetTotalSummaryValue_total();
        if (rest_amount < 0)
        {
            label_error.Text = "المبلغ المدفوع أقل من قيمة الفاتورة";
            return;
        }
        else
        if(rest_amount ==0 || total_value==0)
        {
                label_error.Text = "";
            return;

        }
        else
        {
            label_error.Text = "الباقي : " + rest_amount;
            return;
        }

    }
    protected void account_money_ButtonClick(object source, ButtonEditClickEventArgs e)
    {
        
    }
    /// <summary>
    /// Sets Cancel on the event arguments and also ends grid editing.
    /// </summary>
    protected void CancelEditing(CancelEventArgs e)
    {
        e.Cancel = true;
        this.ASPxGridView1.CancelEdit();
    }
    /// <summary>
    /// Deletes run first, then the batch stops if RowValidating flagged errors, so deletes are
    /// applied even when the rest is rejected. Inserts and updates follow. Handled is set so the
    /// grid skips its own data-source writes, and totals and stock are recalculated afterwards.
    /// </summary>
    protected void ASPxGridView1_BatchUpdate(object sender, ASPxDataBatchUpdateEventArgs e)
    {
      
        this.get_user_info();
        this.restore_fund_name();
        bool isNewRowEditing = false;
        DB.fun db = define_db();

        BootstrapGridView gridView = sender as BootstrapGridView;
        int result = 0;
        // result keeps only the last row's outcome; cpHasChnage is what tells the client something
        // changed.
        foreach (var args in e.DeleteValues)
        {
            result = delete_row(args.Values, args.Keys);
            gridView.JSProperties["cpHasChnage"] = true;

        }
        if (gridView.JSProperties.ContainsKey("cpHasErrors") && (bool)gridView.JSProperties["cpHasErrors"])
        {
            gridView.JSProperties["cpHasErrors"] = true;
            e.Handled = true;
            return;
        }

        foreach (var args in e.InsertValues)
        {
            result = insert_row(args.NewValues);
            if (result > 0)
            {
                // After a successful insert the grid moves to its last page, where new staging
                // rows appear.
                ASPxGridView1.PageIndex = this.ASPxGridView1.PageCount - 1;
                isNewRowEditing = true;
                gridView.JSProperties["cpHasChnage"] = true;

            }
        }
        foreach (var args in e.UpdateValues)
        {
            result = update_row(args.NewValues, args.Keys);
            if (result > 0)
            {
                gridView.JSProperties["cpHasChnage"] = true;
                isNewRowEditing = true;
            }
        }
        if (isNewRowEditing)
        {
            gridView.JSProperties["cpNew"] = true;
            isNewRowEditing = false;
        }
        e.Handled = true;
        update_doc_total(false);
        item_qty_thread();

    }
    protected void OnInit_unit(object sender, EventArgs e)
    {

    }
    /// <summary>
    /// Rebinds the combo only for integer values; anything else leaves its items unchanged.
    /// </summary>
    protected void OnItemRequestedByValue(object source, ListEditItemRequestedByValueEventArgs e)
    {
        int value;
        if (e.Value == null || !int.TryParse(e.Value.ToString(), out value))
            return;

        ASPxComboBox comboBox = source as ASPxComboBox;
        comboBox.DataBind();
    }
    /// <summary>
    /// Two request modes. A number in h_item_id loads that item's units and resets the field to
    /// "-1". Otherwise a "-1|x|y" value read under key cpVal asks for a price, passing x as the
    /// item and y as the last argument, and returns it with a fixed quantity of 10.
    /// </summary>
    protected void OnItemsRequestedByFilterConditionX(object source, ListEditItemsRequestedByFilterConditionEventArgs e)
    {
        ASPxComboBox comboBox = source as ASPxComboBox;
        int itemId = GetCurrentCountry();
        string itemParam = GetCurrentParam();

        if (itemId != -1)
        {
            h_item_id.Set("cbVal", "-1");
            SqlDataSource_units.SelectParameters["item_id"].DefaultValue = itemId.ToString();
            comboBox.DataSource = SqlDataSource_units;
            comboBox.DataBind();
        }
        else
        if (itemParam.Length > 0 && itemParam.Contains("|"))
        {
            hf.Set("cbVal", "-1");

            string[] values = itemParam.Split('|');
            if (values[0] == "-1" && values.Length > 2)
            {
                DB.fun db = define_db();
                // Outside return mode b_tr_id is forced to "0" so the price lookup does not use a
                // returned bill.
                if (!chk_is_back.Checked) Session["b_tr_id"] = "0";
                double price = db.get_item_price(values[1],((curr.Value).ToString()),int.Parse(Session["tr_type"].ToString()),
                    chk_is_back.Checked,Session["b_tr_id"].ToString(),int.Parse(Session["tr_type"].ToString()),values[2]);
                double qty = 10;
                comboBox.JSProperties["cpPrice"] =price;
                comboBox.JSProperties["cpQty"] = qty;
                ASPxHint1.Content = qty.ToString();
                ASPxHint1.TargetSelector = "qty";

            }
            return;
        }
    }

    /// <summary>
    /// Returns the number held in h_item_id, or -1 when the key is missing or not numeric.
    /// </summary>
    int GetCurrentCountry()
    {
        object value = null;
        if (h_item_id.TryGet("cbVal", out value))
        {
            if (is_number(value.ToString()))
                return Convert.ToInt32(value);
            else
                return -1;
        }
        else
            return -1;
    }
    /// <summary>
    /// Reads the key cpVal, not the cbVal key used elsewhere; a missing key gives "".
    /// </summary>
    string GetCurrentParam()
    {
        object value = null;
        if (hf.TryGet("cpVal", out value))
        {
            return value.ToString();
        }
        else
            return "";
    }
    /// <summary>
    /// New rows start with tax_id -1.
    /// </summary>
    protected void ASPxGridView1_InitNewRow(object sender, ASPxDataInitNewRowEventArgs e)
    {

        e.NewValues["tax_id"] =-1;

    }
    protected void ASPxGridView1_RowUpdating(object sender, DevExpress.Web.Data.ASPxDataUpdatingEventArgs e)
    {
       update_row(e.NewValues, e.Keys);

    }
    /// <summary>
    /// Built-in editor errors on unit and item date are dropped so only the checks below decide.
    /// For sales that are not returns, quantity must not exceed stock: balance divided by u_val,
    /// e.g. 24 base units at u_val 12 allows 2. A missing balance row counts as 0, so any positive
    /// quantity fails.
    /// </summary>
    protected void ASPxGridView1_RowValidating(object sender, DevExpress.Web.Data.ASPxDataValidationEventArgs e)
    {
        e.EditorPropertiesErrors.Remove(ASPxGridView1.Columns["unit_id"]);
        e.EditorPropertiesErrors.Remove(ASPxGridView1.Columns["item_date"]);
        DB.fun db = define_db();

        col_names.Clear();
        col_names.Add("item_id");
        col_names.Add("unit_id");
        col_names.Add("qty");
        col_names.Add("item_price");
        bool use_imp = true;
        if (!use_imp) return;

        if (e.NewValues["item_id"] == null || e.NewValues["unit_id"] == null) return;
       
        // A non-numeric item value means free text; the client is told to offer adding it and the
        // batch is marked as having errors.
        if (!is_number(e.NewValues["item_id"].ToString()))
        {

            e.Errors[ASPxGridView1.Columns["item_id"]] = e.NewValues["item_id"].ToString() + ":Not found";
            ASPxGridView1.JSProperties["cpHasErrors"] = true;
            ASPxGridView1.JSProperties["cpAddAccount"] = true;
            ASPxGridView1.JSProperties["cpCusName"] = e.NewValues["item_id"].ToString();

        }


        if (Session["tr_type"] != null && Session["tr_type"].ToString() == "1" && !chk_is_back.Checked)
        {
            if (Session["param_7"] == null) get_params();
            double available_qty = 0;
            double u_val = db.get_item_u_val(e.NewValues["item_id"].ToString(), e.NewValues["unit_id"].ToString(), comp_id);
            DataTable item_balance ;
            item_balance = HttpContext.Current.Session["item_balance"] as DataTable;

            if (item_balance != null)
            {
                DataRow[] foundRows = null;
                if (get_sys_conf("25") == "1")
                {
                    // With setting 25 at "1" the balance is matched by item date as well, so each
                    // dated batch is checked on its own.
                    foundRows = item_balance.Select($"item_name={e.NewValues["item_id"]} and br_id={br_name.Value} and item_date='{e.NewValues["item_date"]}' ");
                }
                else
                {
                    foundRows = item_balance.Select($"item_name={e.NewValues["item_id"]} and br_id={br_name.Value}");
                }
                if (foundRows.Length != 0)
                {
                    available_qty = double.Parse(foundRows[0]["item_qty"].ToString()) / u_val;
                }
            }
            if (double.Parse(e.NewValues["qty"].ToString()) > available_qty)
            {
                if (get_sys_conf("25") == "1")
                {
                    e.Errors[ASPxGridView1.Columns["qty"]] = $"الكمية المتاحة : ({e.NewValues["item_date"]}){ available_qty.ToString() }";
                }
                else
                {
                    e.Errors[ASPxGridView1.Columns["qty"]] = $"الكمية المتاحة : { available_qty.ToString() }";
                }
                ASPxGridView1.JSProperties["cpHasErrors"] = true;
            }

            if (Session["tr_type"] != null && Session["tr_type"].ToString() == "1" && !chk_is_back.Checked) {
                if (Session["param_13"] == null) get_params();
                // When param_13 is "0", price may not fall below cost: item cost times u_val,
                // divided by the bill-date currency rate. Example: cost 4, u_val 12, rate 1 gives
                // 48, so a price of 45 fails.
                if (Session["param_13"].ToString()== "0")
                {
                    double cost_price = 0;
                    double c_u_val = db.get_item_u_val(e.NewValues["item_id"].ToString(), e.NewValues["unit_id"].ToString(), comp_id);
                    cost_price = db.get_item_cost(e.NewValues["item_id"].ToString(), date_.Text.ToString(), comp_id)*c_u_val;
                    double curr_rate = db.get_currency_price(curr.Value.ToString(), date_.Text);
                    cost_price = cost_price / curr_rate;
                    double new_price = double.Parse(e.NewValues["item_price"].ToString());
                    if (new_price < cost_price)
                    {
                        e.Errors[ASPxGridView1.Columns["item_price"]] = "سعر التكلفة : " + cost_price.ToString()+":"+new_price.ToString();
                        return;
                    }
                }

            }
        }
        else
        if (Session["tr_type"] != null && Session["tr_type"].ToString() == "1" && chk_is_back.Checked) {
            // Sale returns are checked against the same balance without the date filter, only when
            // param_7 is "0", and without setting cpHasErrors, so the batch is not stopped.
            string item_sales_count = db.excute_query("select value_ from sys_conf where id=7");
            if (Session["param_7"] == null) get_params();
            if (Session["param_7"].ToString()== "0")
            {

                double available_qty = 0;
                double u_val = db.get_item_u_val(e.NewValues["item_id"].ToString(), e.NewValues["unit_id"].ToString(),comp_id);

                DataTable item_balance = HttpContext.Current.Session["item_balance"] as DataTable;

                if (item_balance != null)
                {
                    DataRow[] foundRows = item_balance.Select($"item_name={e.NewValues["item_id"]} and br_id={br_name.Value}");
                    if (foundRows.Length != 0)
                    {
                        available_qty = double.Parse(foundRows[0]["item_qty"].ToString()) / u_val;
                    }
                }
              
                if (double.Parse(e.NewValues["qty"].ToString()) > available_qty)
                {
                    e.Errors[ASPxGridView1.Columns["qty"]] = "الكمية المتاحة : " + available_qty.ToString();
                }

            }
        }
    }
    protected void ASPxGridView1_RowDeleting(object sender, DevExpress.Web.Data.ASPxDataDeletingEventArgs e)
    {

        delete_row(e.Values, e.Keys);

    }
    /// <summary>
    /// Empty for null or zero input; otherwise net total minus the given amount, e.g. total 90 and
    /// 100 paid shows -10.
    /// </summary>
    public string get_rest_amount(object obj)
    {
        double total_value = 0;
        if (obj == null || double.Parse(obj.ToString()) == 0)
        {
            return "";
        }
        total_value = GetTotalSummaryValue_total() - double.Parse(obj.ToString());
        return "المتبقي : " + total_value;
    }
    /// <summary>
    /// Net = subtotal plus tax minus rounded discount plus rounded other cost. A negative tax is
    /// subtracted from the subtotal and its absolute value added back, so it cancels. Example:
    /// subtotal 100, tax 15, discount 10, other 5 gives 110; with tax -15 it gives 95.
    /// </summary>
    protected double GetTotalSummaryValue_total()
    {
        int round_val = get_web_conf("round");
        string[] vals = new string[4];
        vals[0] =GetTotalSummaryValue1().ToString();
        vals[1] = GetTotalSummaryValue2().ToString();
        vals[2] = GetTotalSummaryValue3().ToString();
        vals[3] = GetTotalSummaryValue4().ToString();

        double total = (double.Parse(vals[1]) < 0 ? double.Parse(vals[0]) - Math.Abs(double.Parse(vals[1])) : double.Parse(vals[0])) +
            Math.Abs(double.Parse(vals[1])) - Math.Round(double.Parse(vals[2]), round_val)+Math.Round(double.Parse(vals[3]),round_val);
        return total;
    }

    /// <summary>
    /// Same net formula as GetTotalSummaryValue_total, rendered as labelled text lines; lines whose
    /// value prints as "0" are omitted, and an empty grid returns "".
    /// </summary>
    protected object GetTotalSummaryValue()
    {
        if (ASPxGridView1.VisibleRowCount == 0)
            return "";
        int round_val = get_web_conf("round");

        object summaryText = Resources.Resource.total;
        string[] vals = new string[4];
        vals[0] = GetTotalSummaryValue1().ToString();
        vals[1] = GetTotalSummaryValue2().ToString();
        vals[2] = GetTotalSummaryValue3().ToString();
        vals[3] = GetTotalSummaryValue4().ToString();
        if (vals[0] != "0") summaryText += "= " +
                        format_number( double.Parse(vals[1]) < 0 ? double.Parse(vals[0]) - Math.Abs(double.Parse(vals[1])) : double.Parse(vals[0]));
        if (vals[1]!="0") summaryText += "\n"+Resources.Resource.tax+"=   " + format_number(Math.Abs(double.Parse(vals[1])));
        if (vals[2] != "0") summaryText += "\n"+Resources.Resource.discount+"   =  " + format_number(Math.Round(double.Parse(vals[2]),round_val));
        if (vals[3] != "0") summaryText += "\n"+Resources.Resource.other_cost+"   =  " + format_number(Math.Round(double.Parse(vals[3]), round_val));
        summaryText += "\n"+Resources.Resource.net+"  =  " + format_number((double.Parse(vals[1]) < 0 ? 
            double.Parse(vals[0]) - Math.Abs(double.Parse(vals[1])) : double.Parse(vals[0])) + Math.Abs(double.Parse(vals[1])) - Math.Round(double.Parse(vals[2]),round_val)+Math.Round(double.Parse(vals[3]),round_val));
        return summaryText;
    }
    /// <summary>
    /// First throws if no total summary item is tagged C1_Sum; the value is forced positive.
    /// </summary>
    protected object GetTotalSummaryValue1()
    {
        ASPxSummaryItem summaryItem1 = ASPxGridView1.TotalSummary.First(i => i.Tag == "C1_Sum");
        object val3 = Math.Abs(double.Parse(ASPxGridView1.GetTotalSummaryValue(summaryItem1).ToString()));
        return val3;
    }
    protected object GetTotalSummaryValue2()
    {
        ASPxSummaryItem summaryItem1 = ASPxGridView1.TotalSummary.First(i => i.Tag == "C2_Sum");
        object val3 = double.Parse(ASPxGridView1.GetTotalSummaryValue(summaryItem1).ToString());
        return val3;
    }
    /// <summary>
    /// Discount type "0" treats the entry as a percent of the line subtotal: 10 on 250 gives 25.
    /// Over 100 gives 0; any other type uses the entered amount as is.
    /// </summary>
    protected object GetTotalSummaryValue3()
    {
        object val1 = Math.Abs(double.Parse(this.discount.Text.Length==0?"0": this.discount.Text));
        if (discount_type.Value != null && discount_type.Value.ToString() == "0" && double.Parse(val1.ToString()) <= 100)
        {
            val1 = double.Parse(val1.ToString()) * double.Parse(GetTotalSummaryValue1().ToString()) / 100;
        }
        
        else
        if (discount_type.Value != null && discount_type.Value.ToString() == "0" && double.Parse(val1.ToString()) > 100)
        {
            val1 = 0;
        }

        return val1;
    }
    protected object GetTotalSummaryValue4()
    {
        object val1 = Math.Abs(double.Parse(this.cost2.Text.Length == 0 ? "0" : this.cost2.Text));
        return val1;
    }

    /// <summary>
    /// Hidden while the grid is editing.
    /// </summary>
    protected void btnAdd_Load(object sender, EventArgs e)
    {
        (sender as DevExpress.Web.ASPxButton).Visible = !ASPxGridView1.IsEditing;

    }
    protected void btnRefresh_Load(object sender, EventArgs e)
    {
        (sender as DevExpress.Web.ASPxButton).Visible = !ASPxGridView1.IsEditing;

    }
    protected void btnHelp_Load(object sender, EventArgs e)
    {

    }
    /// <summary>
    /// amount must equal the whole multi-line summary text from GetTotalSummaryValue; an empty grid
    /// always passes.
    /// </summary>
    protected void amount_Validation(object sender, ValidationEventArgs e)
    {
        string total = GetTotalSummaryValue().ToString();
        if (total.Length == 0)
        {
            e.IsValid = true;
            return;
        }

    
        if (!this.amount.Text.Equals(total))
        {
    
                e.IsValid = false;
                e.ErrorText = "*" + total;
                return;
            
        }
        else
        {
            e.IsValid = true;
            if (amount.Text.Length == 0)
            {
                this.amount.Text = total;
            }
        }
    }
    protected void amount_ButtonClick(object source, ButtonEditClickEventArgs e)
    {

    }
 
 
    /// <summary>
    /// The fund value is shown as hyperlink text with no target; a null value or a non-hyperlink
    /// nested control would throw.
    /// </summary>
    protected void ASPxFormLayout1_LayoutItemDataBound(object sender, LayoutItemDataBoundEventArgs e)
{
    if (e.LayoutItem.FieldName.Equals("fund_name"))
    {
        ASPxHyperLink ddl = e.LayoutItem.GetNestedControl() as ASPxHyperLink;
        ddl.Text = e.NestedControlValue.ToString();
        ddl.NavigateUrl = "";
    }
}

    protected void ASPxPager1_PageIndexChanged(object sender, EventArgs e)
    {

    }
    /// <summary>
    /// Button 0 stores the selected customer for the details view, turning "-" into "0".
    /// </summary>
    protected void cus_name_ButtonClick(object source, ButtonEditClickEventArgs e)
    {
        if (e.ButtonIndex == 0 && cus_name.Value != null)
        {
            Session["cus_details_id"] = cus_name.Value.ToString() == "-" ? "0" : cus_name.Value.ToString();
            Session["cus_details_name"] = cus_name.Text.ToString();
        }


    }
    /// <summary>
    /// Price, quantity and total cells use the shared number format.
    /// </summary>
    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        if (e.Column.FieldName == "item_price" || e.Column.FieldName == "qty" || e.Column.FieldName == "item_total")
        {
            e.DisplayText = format_number(e.Value);
        }
    }
    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
        int length = e.Parameters.Length;
    }
    /// <summary>
    /// Rows with a negative visible index, such as a new row being entered, hide the item_help
    /// button; all other rows show it.
    /// </summary>
    protected void ASPxGridView1_CustomButtonInitialize(object sender, ASPxGridViewCustomButtonEventArgs e)
    {
        if (e.ButtonID == "item_help")
        {
            if (e.VisibleIndex < 0)
            {
                e.Visible = DevExpress.Utils.DefaultBoolean.False;
                var btn = (e.Column.CustomButtons[0] as BootstrapGridViewCommandColumnCustomButton);

            }
            else
            {
                e.Visible = DevExpress.Utils.DefaultBoolean.True;
                var btn2 = (e.Column.CustomButtons[0] as BootstrapGridViewCommandColumnCustomButton);

            }
        }
    }
    /// <summary>
    /// Each space-separated word must appear in name, account number or phone, all words together.
    /// Example: "box 12" keeps rows where some column contains "box" and some column contains "12";
    /// every listed column highlights all words.
    /// </summary>
    protected void cusName_CustomFiltering(object sender, ListEditCustomFilteringEventArgs e)
    {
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
    /// <summary>
    /// Sends the net total to the client and restores combo column data sources only where they are
    /// null.
    /// </summary>
    protected void ASPxGridView1_DataBound(object sender, EventArgs e)
    {
        ASPxGridView1.JSProperties["cpSummary"] = GetTotalSummaryValue_total();
        var da = new DataAccessLayer();
        BootstrapGridViewComboBoxColumn gridViewComboBoxColumn;
        gridViewComboBoxColumn = (BootstrapGridViewComboBoxColumn)ASPxGridView1.Columns["item_id"];
        if (gridViewComboBoxColumn.PropertiesComboBox.DataSource == null)
            gridViewComboBoxColumn.PropertiesComboBox.DataSource = SqlDataSource_items;
        gridViewComboBoxColumn = (BootstrapGridViewComboBoxColumn)ASPxGridView1.Columns["unit_id"];

        if (gridViewComboBoxColumn.PropertiesComboBox.DataSource == null)
            gridViewComboBoxColumn.PropertiesComboBox.DataSource = SqlDataSource_units;
        gridViewComboBoxColumn = (BootstrapGridViewComboBoxColumn)ASPxGridView1.Columns["tax_id"];
        if (gridViewComboBoxColumn.PropertiesComboBox.DataSource == null)
            gridViewComboBoxColumn.PropertiesComboBox.DataSource = SqlDataSource_tax;
    }
    /// <summary>
    /// Drops three cells from the edit-form row and widens one to span 4; indices are taken after
    /// each removal. Example: 11 cells remove indices 10, 7 and 5, then cell 6 spans 4.
    /// </summary>
    protected void ASPxGridView1_HtmlRowPrepared(object sender, ASPxGridViewTableRowEventArgs e)
    {
        if (e.RowType == GridViewRowType.EditForm)
        {
            try
            {
                if (e.Row.Cells.Count <= 11)
                {
                    e.Row.Cells.RemoveAt(e.Row.Cells.Count-1);
                    e.Row.Cells.RemoveAt(e.Row.Cells.Count - 3);//u_val
                    e.Row.Cells.RemoveAt(e.Row.Cells.Count - 4);
                    e.Row.Cells[e.Row.Cells.Count-2].ColumnSpan = 4;
                }
                else
                {
                    e.Row.Cells.RemoveAt(e.Row.Cells.Count - 2);
                    e.Row.Cells.RemoveAt(e.Row.Cells.Count - 4);//u_val
                    e.Row.Cells.RemoveAt(e.Row.Cells.Count - 5);
                    e.Row.Cells[e.Row.Cells.Count -3].ColumnSpan = 4;
                }
            }
            catch(Exception err)
            {
                DB.fun.WriteErrorToFile(err);
            }
        }
    }
    /// <summary>
    /// Cash bills (type "1") always pass; other types fail with an empty customer and otherwise
    /// keep the default result.
    /// </summary>
    protected void cus_name_Validation(object sender, ValidationEventArgs e)
    {
        if (ASPxRadioButtonList_cash.Value.ToString().Equals("1")) 
        {
            e.IsValid = true;
            return;
        } else
           if (cus_name.Value == null || cus_name.Value.ToString().Length == 0)
        {
            e.IsValid = false;
        } 

   
    }
}
