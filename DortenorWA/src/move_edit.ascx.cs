/*
 * Edits a document that moves item quantities from the branch chosen in br_name to the branch
 * chosen in to_br_name, stored as a bills row with tr_type 3 and its bill_transactions lines.
 * Lines are staged per session and user in items_temp. Opening an existing document copies its
 * lines into that table, and the grid's batch edits insert, update and delete staged rows there.
 * Saving through the callback panel writes the bills header and rebuilds bill_transactions from
 * items_temp in one transaction, then resets the form to a blank new document. Session keys
 * move_tr_id, tr_type, session_id and item_balance carry state between requests; item_balance is
 * filled by update_item_qty and read by RowValidating to cap entered quantities.
 */
using DevExpress.Web;
using System;
using System.ComponentModel;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Data;
using System.Linq;
using System.Web.UI;
using DevExpress.Web.Data;
using DevExpress.Web.Bootstrap;
using System.Threading;

/// <summary>
/// The protected control fields below are bound from the markup. The plain fields after them hold
/// per-request state that get_user_info refreshes from the session.
/// </summary>
public class userControls_move_edit : dortenor.ControlBase
{
    protected System.Web.UI.ScriptManager ScriptManager1;
    protected BootstrapCallbackPanel ASPxCallbackPanel1;
    protected BootstrapTextBox h_comp_id;
    protected DortenorWA.userControls.header_bill header_bill;
    protected BootstrapFormLayout ASPxFormLayout1;
    protected BootstrapSpinEdit ASPxFormLayout1_E1;
    protected BootstrapComboBox br_name;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_branches;
    protected BootstrapComboBox to_br_name;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_branches_to;
    protected BootstrapSpinEdit amount;
    protected BootstrapDateEdit date_;
    protected BootstrapSpinEdit doc_ref_no;
    protected BootstrapTextBox remarks;
    protected BootstrapTextBox tr_id;
    protected ASPxHiddenField h_item_id;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_tax;
    protected BootstrapGridView ASPxGridView1;
    protected BootstrapGridViewCommandColumnCustomButton item_help;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_accounts;
    protected userControls_add_cash_account add_cash_account;
    protected userControls_add_account add_account;
    protected userControls_add_item add_item;
    protected ASPxHiddenField hf;
    protected ASPxHiddenField hf_opt;
    protected ASPxHiddenField hf_tr_type;
    protected ASPxHiddenField hf_end_date;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_gv;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_items;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_units;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource1;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_end_date;

    /// <summary>
    /// These defaults only last until get_user_info overwrites them from the session. sql_search is
    /// a format template whose {0} takes a company id; it excludes customers whose acc_p_id text
    /// starts with 211.
    /// </summary>
    String comp_id = "0", user_id = "1", br_id = "0", sql_search = @"
        select a.id,a.acc_id,a.doc_ref_no,a.acc_parent,a.phone
        from(
        select a.id,a.id_no as acc_id, acc_p_id::text order_id ,a.id order_id2,name doc_ref_no,acc_p_id::text parent_id,
                (select b.name from account_tree b where b.id = a.acc_p_id ) acc_parent, 1 acc_type,COALESCE(gsm,'') phone,
        a.email,a.address address
                from customers a
                where a.comp_id={0} and a.acc_p_id::text not like '211%'
      
        ) as a";
    /// <summary>
    /// Rebuilt on every RowValidating call with the three required column names.
    /// </summary>
    List<string> col_names = new List<string>();

    /// <summary>
    /// reset_sessions_info runs first so the session values are current before they are copied. If
    /// any of the three keys is missing, ToString on null throws NullReferenceException.
    /// </summary>
    private void get_user_info()
    {
        reset_sessions_info();
        comp_id = Session["comp_id"].ToString();
        user_id = Session["user_id"].ToString();
        br_id = Session["br_id"].ToString();
    }

    /// <summary>
    /// Every request reloads the user ids and checks permission before any other work.
    /// </summary>
    protected void Page_Load(object sender, EventArgs e)
    {
        get_user_info();
        VerifyPermission(6);

        // The full form initialisation runs only on the first GET, not on postbacks or DevExpress
        // callbacks.
        if (!IsPostBack && !Page.IsCallback)
        {

            on_load_page();
        }
       
        // While an existing document is open, tr_type is reread from the stored bill on every
        // request, so the client hidden field reflects the saved type rather than a default.
        if (this.edited_bill())
        {
            DB.fun db_ = define_db();
            // bill_key turns a non-numeric id into the literal null, so the query becomes
            // "id=null" instead of malformed SQL.
            Session["tr_type"] = db_.excute_query("select tr_type from bills where id=" + bill_key(Session["move_tr_id"]));
        }
        if (Session["tr_type"] != null) {
            // Exposes tr_type and system setting "25" to client script through hidden fields.
            hf_tr_type.Set("cbVal", Session["tr_type"]);
            hf_end_date.Set("cbVal", get_sys_conf("25"));
        }
    }
    /// <summary>
    /// Returns the trimmed numeric text or the SQL word null, for splicing into queries. For
    /// example, 42 or " 42 " gives "42", while "", "abc" or a null session value gives "null",
    /// because Convert.ToString(null) is "" and TryParse fails on it.
    /// </summary>
    private string bill_key(object value)
    {
        long id;
        return long.TryParse(Convert.ToString(value), out id) ? id.ToString() : "null";
    }
    /// <summary>
    /// True only when move_tr_id holds a non-empty id and tr_type has been set, which is the state
    /// on_load_page and bill_save's update path create for an existing document.
    /// </summary>
    private bool edited_bill()
    {
        return
            Session["move_tr_id"] != null &&
            Session["move_tr_id"].ToString() != "" &&
            Session["tr_type"] != null &&
            Session["move_tr_id"].ToString().Length > 0;

    }

    /// <summary>
    /// Repeats the user refresh and permission check so it can also be called apart from Page_Load.
    /// </summary>
    void on_load_page()
    {
        get_user_info();
        VerifyPermission(6);
        (get_uc_control("header_bill", "bill_title") as ASPxLabel).Text = "تحويل مخزني";
        (get_uc_control("header_bill", "btn_info") as DevExpress.Web.Bootstrap.BootstrapButton).ClientVisible = false;
        // Any "id" query-string value forces a new document: blanking move_tr_id makes the next
        // test take the else branch.
        if (Request.QueryString["id"] != null)
        {
            Session["move_tr_id"] = "";
            Session["tr_type"] = 3;
        }

        // Opening an existing document: its lines are staged into items_temp, its stored tr_type
        // is reloaded, and reset_fields(false) keeps the bound values instead of clearing them.
        if (Session["move_tr_id"] != null && Session["move_tr_id"].ToString().Length > 0)
        {
            tr_id.Text = Session["move_tr_id"].ToString();
            get_temp_TRS(Session["session_id"].ToString(), comp_id, user_id, tr_id.Text);
            DB.fun db_ = define_db();
            Session["tr_type"] = db_.excute_query("select tr_type from bills where id=" + bill_key(Session["move_tr_id"]));
             // The data source parameter must be set before ASPxFormLayout1.DataBind, or the
             // layout binds with the old tr_type.
             SqlDataSource1.SelectParameters["tr_type"].DefaultValue = Session["tr_type"].ToString();
            ASPxFormLayout1.DataBind();
            reset_fields(false);
        }
        else
        {
            // New document: the staging rows from any earlier work in this session are cleared
            // before binding.
            Session["tr_type"] = 3;
            reset_table();
            ASPxFormLayout1.DataBind();
            reset_fields(true);
        }
       // Balances are computed after br_name has a value, because update_item_qty reads
       // br_name.Value and would throw on null.
       item_qty_thread();
        Page.Title = "تحويل مخزني";
        // The item_date column is shown only when system setting "25" is "1". The same setting
        // also makes RowValidating and update_item_qty take item_date into account.
        if (get_sys_conf("25") == "1")
        {
            ASPxGridView1.Columns["item_date"].Visible = true;
        }
    }
    /// <summary>
    /// Runs before Page_Load, so the grid's shared behaviour is configured before any data binding.
    /// Row focusing is then switched off.
    /// </summary>
    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, "", false);
        ASPxGridView1.SettingsBehavior.AllowFocusedRow = false;
    }
    /// <summary>
    /// Calls update_item_qty directly on the request thread. It does not start a separate thread.
    /// </summary>
    void item_qty_thread()
    {
        update_item_qty();
    }
    /// <summary>
    /// Recomputes stock balances for the source branch and stores them in Session["item_balance"],
    /// which RowValidating reads as a DataTable. move_not is the open document's id, or 0 for a new
    /// one. int.Parse throws if move_tr_id is non-numeric or larger than Int32.
    /// </summary>
    void update_item_qty()
    {
        DB.fun db_ = define_db();
        int move_not = 0;
        bool ch_cost = false;
        if (Session["move_tr_id"] != null && Session["move_tr_id"].ToString() != "") { move_not = int.Parse(Session["move_tr_id"].ToString()); }

        // The source branch comes from br_name, not the session branch, so changing the combo and
        // calling this again refreshes the limits for the new branch.
        Session["item_balance"] = db_.update_item_qty_balance(move_not, 0, int.Parse(br_name.Value.ToString()), 1, false, ch_cost, Session["user_id"].ToString(), Session["session_id"].ToString(), get_sys_conf("25") == "1");
    }
    /// <summary>
    /// b true means an existing document is shown: the add, delete and print buttons then follow
    /// the page permissions. b false means a new document: only add is shown, if pageAdd allows it.
    /// Missing header controls are swallowed by the catch, but hf_opt is still set after it.
    /// </summary>
    public void hide_controls(bool b)
    {
        try
        {
            //header control
            (get_uc_control("header_bill", "btn_add") as DevExpress.Web.Bootstrap.BootstrapButton).ClientVisible = true;
            (get_uc_control("header_bill", "btn_delete") as DevExpress.Web.Bootstrap.BootstrapButton).ClientVisible = b;
            (get_uc_control("header_bill", "btn_print") as DevExpress.Web.Bootstrap.BootstrapButton).ClientVisible = b;
            (get_uc_control("header_bill", "btn_add") as DevExpress.Web.Bootstrap.BootstrapButton).UseSubmitBehavior = false;
            (get_uc_control("header_bill", "btn_delete") as DevExpress.Web.Bootstrap.BootstrapButton).UseSubmitBehavior = false;
            (get_uc_control("header_bill", "btn_print") as DevExpress.Web.Bootstrap.BootstrapButton).UseSubmitBehavior = false;
            if (b) { remarks.Focus(); }
            if (b)
            {
                (get_uc_control("header_bill", "btn_add") as DevExpress.Web.Bootstrap.BootstrapButton).ClientVisible = pageEdit;
                (get_uc_control("header_bill", "btn_delete") as DevExpress.Web.Bootstrap.BootstrapButton).ClientVisible = pageDelete;
                (get_uc_control("header_bill", "btn_print") as DevExpress.Web.Bootstrap.BootstrapButton).ClientVisible = pageView;
                // Delete stays visible only when the role allows deletion and allow_edit_bill(3)
                // also permits editing.
                if (pageDelete)
                {
                    (get_uc_control("header_bill", "btn_delete") as DevExpress.Web.Bootstrap.BootstrapButton).ClientVisible = allow_edit_bill(3);
                }
            }
            else
            {
                (get_uc_control("header_bill", "btn_add") as DevExpress.Web.Bootstrap.BootstrapButton).ClientVisible = pageAdd;
            }
            //end header control
        }
        catch { }
        // hf_opt "1" marks a new document and "2" an existing one. bill_save reads this value to
        // choose between insert and update.
        if (!b)
        {
            hf_opt.Set("cbVal", "1");
        }
        else
        {
            hf_opt.Set("cbVal", "2");
        }

    }
    /// <summary>
    /// Clears only the rows staged under this browser session, as matched by check_user on the user
    /// id.
    /// </summary>
    private void reset_table()
    {
        DB.fun db_ = define_db();
        string sql_stmt = string.Format("delete from items_temp where check_user(user_id,{0}) and session_id='{1}' ", user_id, Session["session_id"]);
        db_.excute_query_update_del(sql_stmt);
    }
    /// <summary>
    /// Replaces this session's staged lines with copies of the given bill's lines. The price column
    /// is filled from cost_price+sls_u_price. The delete is repeated inside the transaction so the
    /// clear and the copy commit together.
    /// </summary>
    void get_temp_TRS(String session_id, string comp_id_, String user_id_, string tr_id_)
    {
        reset_table();

        DB.fun db_ = define_db();
        string del = string.Format(
   @"delete from items_temp where  session_id='{1}' 
and check_user(user_id,{2}) ", tr_id_, session_id, user_id_);
        string ins = string.Format(@"
insert into items_temp(item_id,item_type_id,qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,
base_unit,tax_id,t_val,discount_id,d_val,e_date,session_id,user_id)
             select item_id,item_type_id,qty,qty_t,qty_pr,cost_price+sls_u_price,curr_id,remark,unit_id,u_val,
base_unit,tax_id,t_val,discount_id,d_val,e_date,'{2}','{3}'
             from bill_transactions 
where bill_id={0}  ", bill_key(tr_id_), comp_id_, session_id, user_id_);
        // Both statements run as one transaction, so a failed copy does not leave the staging
        // table half filled.
        db_.ExecuteTransaction(new string[] { del, ins });
    }

    /// <summary>
    /// Prepares the form. isNew true clears the open document and its staged lines, fills defaults
    /// and assigns the next document number. isNew false keeps the loaded values and only switches
    /// the buttons to edit mode.
    /// </summary>
    private void reset_fields(bool isNew)
    {
        if (isNew) {
            // Blanking move_tr_id makes edited_bill false, so later requests stop rereading a
            // stored tr_type.
            Session["move_tr_id"] = "";
            reset_table();
        }
        hide_controls(!isNew);
        DB.fun db_ = define_db();
        h_comp_id.Text = comp_id;


        if (isNew)
        {
            // A date the user already picked survives a reset after saving; only an empty editor
            // gets today's date.
            date_.Value = date_.Value == null ? DateTime.Now.Date : date_.Value;
            amount.Text = "";
            tr_id.Text = "";
            remarks.Text = "";
            // The source branch defaults to the user's session branch, but a value already chosen
            // is kept.
            br_name.Value = br_name.Value == null ? br_id : br_name.Value;
            if (to_br_name.Items.Count > 0)
            {
                // The first target branch is preselected so that a target value exists when
                // saving.
                to_br_name.SelectedIndex = 0;
            }
        }

        if (doc_ref_no.Text.ToString().Length == 0)
        {
            doc_ref_no.Focus();
        }

        // tr_type is forced to 3 in both modes, overriding the value read from the stored bill.
        Session["tr_type"] = 3;

        if (isNew) {
            // Only new documents get a generated number, so an edited document keeps its own.
            set_doc_no(isNew);
        }
    }
    /// <summary>
    /// Proposes the next bill_no2 as the company's highest number for this tr_type plus one. For
    /// example, existing numbers 7 and 12 give "13". With no matching bills, max returns NULL and
    /// NULL+1 is NULL, so the number falls back to "1". force_update does not change the result.
    /// </summary>
    private void set_doc_no(bool force_update)
    {
        DB.fun db_ = define_db();
        string max_no = db_.excute_query(string.Format("select max(COALESCE(bill_no2,0)::numeric)+1  from bills where comp_id={0} and tr_type={1}", comp_id, Session["tr_type"].ToString()));
        doc_ref_no.Text = (max_no == null || max_no.Length == 0) ? "1" : max_no;
    }

    /// <summary>
    /// Doubles single quotes so the text can sit inside a quoted SQL literal. For example, O'Neil
    /// becomes O''Neil, and null becomes "".
    /// </summary>
    string sql_text(object value)
    {
        return value == null ? "" : value.ToString().Replace("'", "''");
    }

    /// <summary>
    /// Stages one new grid row. It returns 0 without touching the database when editing is not
    /// allowed, a required value is missing, or item_id is not numeric; otherwise it returns the
    /// affected row count. The unit arrives as a name and is resolved to an id, and to its u_val
    /// for this item, by subqueries.
    /// </summary>
    int insert_row(OrderedDictionary NewValues)
    {
        if (!allow_edit_bill(3))
            return 0;
        if (NewValues["item_id"] == null ||
            NewValues["unit_id"] == null ||
            NewValues["qty"] == null ||
            !is_number(NewValues["item_id"].ToString()))
        {
            return 0;
        }
        DB.fun db_ = define_db();
        // Positions used by the INSERT are 0 item, 1 unit name, 2 quantity, 4 remark, 5 tax type
        // -1, 10 user, 11 session, 12 currency 0, 13 e_date expression and 16 price. A qty of -5
        // is stored as 5 in qty, qty_t and qty_pr. double.Parse throws on non-numeric qty text.
        object[] p = {
                NewValues["item_id"]
                ,sql_text(NewValues["unit_id"])
                ,Math.Abs(double.Parse(NewValues["qty"].ToString()))
                ,null
                ,sql_text(NewValues["remark"])

                ,-1 //tax type
                ,null

                ,comp_id
                ,null
                ,null
                ,user_id
                ,Session["session_id"]
                ,0 //curr_id
                ,NewValues["item_date"]== null|| NewValues["item_date"].ToString().Length == 0 ?"null": "date('"+Convert.ToDateTime(NewValues["item_date"]).ToString("yyyy-MM-dd")+"')"
                ,null
                ,null
                ,null

                };
        // The cost comes from get_item_cost2 for the item, its unit, the document date, the source
        // branch and the open document. bill_save later copies it into
        // bill_transactions.cost_price.
        double price = db_.get_item_cost2(NewValues["item_id"].ToString(), NewValues["unit_id"].ToString(), "0", date_.Text, br_name.Value.ToString(), tr_id.Text);
        p[16] = price;
        string sql_stmt = string.Format(@"insert into items_temp(item_id,item_type_id,qty,qty_t,curr_id,remark,unit_id,u_val,
base_unit,qty_pr,e_date,price,tax_type_id,
user_id,session_id)
            values('{0}',(select item_type_id from items where id='{0}'),'{2}','{2}'

,'{12}','{4}',(select id from units where name='{1}')
            ,(select u_val from unit_item where item_id='{0}' and unit_id=(select id from units where name='{1}')),
(select unit_id from items where id={0}),{2},{13}
,{16},{5}
,{10},'{11}')", p);
     
        int records = db_.excute_query_update_del(sql_stmt);
        return records;
    }
    /// <summary>
    /// Rewrites one staged row with the same checks and price lookup as insert_row. The WHERE on
    /// no_ plus session and user means only rows staged by this session can change; a key from
    /// elsewhere updates nothing and returns 0.
    /// </summary>
    int update_row(OrderedDictionary NewValues, OrderedDictionary Keys)
    {
        if (!allow_edit_bill(3))
            return 0;
        if (NewValues["item_id"] == null ||
            NewValues["unit_id"] == null ||
            NewValues["qty"] == null ||
            !is_number(NewValues["item_id"].ToString())
            )
        {
            return 0;
        }
        DB.fun db_ = define_db();
        // Positions used by the UPDATE are 0 item, 1 unit name, 2 absolute quantity, 4 remark, 5
        // tax type, 10 user, 11 session, 12 currency, 16 row key, 17 e_date expression and 18
        // price.
        object[] p = {
                NewValues["item_id"]
                ,sql_text(NewValues["unit_id"])
                ,Math.Abs(double.Parse(NewValues["qty"].ToString()))
                ,null
                ,sql_text(NewValues["remark"])

                ,-1 //tax type
                ,null

                ,comp_id
                ,null
                ,null
                ,user_id
                ,Session["session_id"]
                ,0 //curr_id
                ,null
                ,null
                ,null
                ,sql_text(Keys["id"])
                ,NewValues["item_date"]== null|| NewValues["item_date"].ToString().Length == 0 ?"null": "date('"+Convert.ToDateTime(NewValues["item_date"]).ToString("yyyy-MM-dd")+"')"
                ,null
                //18
                };
        double price = db_.get_item_cost2(NewValues["item_id"].ToString(), NewValues["unit_id"].ToString(), "0", date_.Text, br_name.Value.ToString(), tr_id.Text);
 
        p[18] = price;
        string sql_stmt = string.Format(
            @"update items_temp set item_id='{0}',
item_type_id=(select item_type_id from items where id='{0}'),
unit_id=(select id from units where name='{1}'),qty={2},qty_t={2},qty_pr={2},

remark='{4}',
u_val=(select u_val from unit_item where item_id={0} 
and unit_id=(select id from units where name='{1}')
)
,curr_id={12}
,e_date={17},price={18},tax_type_id={5}
,user_id='{10}',session_id='{11}'

where no_='{16}' and session_id='{11}' and user_id={10};", p);
       
        int records = db_.excute_query_update_del(sql_stmt);
        return records;
    }
    /// <summary>
    /// Removes one staged row by its no_ key, limited to this session and user. It returns 0
    /// without a query when editing is not allowed or the key is missing.
    /// </summary>
    int delete_row(OrderedDictionary NewValues, OrderedDictionary Keys)
    {
        if (!allow_edit_bill(3))
            return 0;
        if (Keys["id"] == null)
        {
            return 0;
        }
        DB.fun db_ = define_db();
        object[] p = {
        null
        ,null
        ,null
        ,null
        ,null
        ,null
        ,null
        ,null
        ,null
        ,null
        ,user_id
        ,Session["session_id"]
        ,sql_text(Keys["id"])
        };

        string sql_stmt = string.Format(@"delete from  items_temp  where no_='{12}' and session_id='{11}'
        and user_id={10};", p);

        int records = db_.excute_query_update_del(sql_stmt);
        return records;
    }
    void refresh_gv()
    {
        ASPxGridView1.DataBind();
    }

    protected void UserControlChild1_AccountAdded(object sender, EventArgs e)
    {
    }
    /// <summary>
    /// Sets the add button's text to "focus". Failures such as a missing header control are
    /// swallowed.
    /// </summary>
    public void ListnerMethod(string message)
    {
        try
        {
            (get_uc_control("header_bill", "btn_add") as DevExpress.Web.Bootstrap.BootstrapButton).Text = "focus";
        }
        catch { }
    }
    /// <summary>
    /// Searches depth first. Each parent's FindControl is tried before recursing into its children
    /// in order, the first match wins, and null comes back when nothing matches.
    /// </summary>
    public Control FindControlDeep(Control parent, string id)
    {
        Control control = parent.FindControl(id);

        if (control == null)
        {
            for (int i = 0; i < parent.Controls.Count; i++)
            {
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
    /// An empty text sets nothing. Otherwise the text and the company id go back to the browser as
    /// callback panel properties.
    /// </summary>
    void add_account_screen(string doc_ref_no_add)
    {
        if (doc_ref_no_add.Length == 0)
        {
            return;
        }

        this.ASPxCallbackPanel1.JSProperties["cp_add_account"] = doc_ref_no_add;
        this.ASPxCallbackPanel1.JSProperties["cp_comp_id"] = comp_id;
    }
    /// <summary>
    /// Same pattern as add_account_screen, under cp_add_item. The callback's fallback branch uses
    /// it for unknown item text.
    /// </summary>
    void add_item_screen(string doc_ref_no_add)
    {
        if (doc_ref_no_add.Length == 0)
        {
            return;
        }

        this.ASPxCallbackPanel1.JSProperties["cp_add_item"] = doc_ref_no_add;
        this.ASPxCallbackPanel1.JSProperties["cp_comp_id"] = comp_id;
    }
    protected void ASPxGridView1_RowDeleted(object sender, ASPxDataDeletedEventArgs e)
    {
        refresh_gv();
    }
    /// <summary>
    /// Sets the title and customer caption when tr_type is missing or "1"; any other tr_type is
    /// forced to 3. Errors are swallowed.
    /// </summary>
    void update_title()
    {
        try
        {
            if (Session["tr_type"] == null || Session["tr_type"].ToString() == "1")
            {

                (get_uc_control("header_bill", "bill_title") as ASPxLabel).Text = "فاتورة بيع";
                ASPxFormLayout1.FindItemOrGroupByName("l_cus_name").Caption = "العميل";
            }
            else {
                Session["tr_type"] = 3;
            }
        }
        catch { }
    }
    private void update_doc_total(bool new_p_id)
    {

        DB.fun db_ = define_db();
      }
    /// <summary>
    /// Saves the header and lines. It stops silently on an empty grid or when editing is not
    /// allowed, and sets cp_error for unparsable branches or a failed write. After a successful
    /// write the form resets to a new document.
    /// </summary>
    void bill_save()
    {

        DB.fun db_ = define_db();
        // Unless check_lisence passes or the connection's db_ equals "54499", the callback is
        // redirected to the contact page and nothing is saved.
        if (!db_.check_lisence() && !db_.db_.Equals("54499"))
        {
            DevExpress.Web.ASPxWebControl.RedirectOnCallback("/pages/contact_us.aspx");
            return;
        }
        if (ASPxGridView1.VisibleRowCount == 0)
        {
            return;
        }
        
        if (!allow_edit_bill(3))
        {
            return;
        }

        long to_br_id, from_br_id;
        // Both branch combos must hold numeric ids. Otherwise the client gets cp_error and nothing
        // is written.
        if (!long.TryParse(Convert.ToString(to_br_name.Value), out to_br_id) ||
            !long.TryParse(Convert.ToString(br_name.Value), out from_br_id))
        {
            this.ASPxCallbackPanel1.JSProperties["cp_error"] = true;
            return;
        }

        // Positions used by the SQL are 1 absolute sum of the C1_Sum summary, 2 remarks, 3
        // document number, 4 date text, 6 target branch, 8 session, 9 and 11 user, 10 company, 12
        // tr_type, 17 currency 0, 18 source branch, 20 bill_no 0 and 21 bill id.
        object[] p = {
                        tr_id.Text
                        ,GetTotalSummaryValue1()
                        ,sql_text(remarks.Text)
                        ,sql_text(doc_ref_no.Text)
                        ,sql_text(date_.Text)
                        ,null
                        ,to_br_id
                        ,null
                        ,Session["session_id"]
                        ,user_id
                        ,comp_id
                        ,user_id
                        ,Session["tr_type"]
                        ,0
                        ,null
                        ,null
                        ,null
                        ,0 //curr_id
                        ,from_br_id
                        ,null
                        ,0 //bill_no
                        ,null //bill id
                        };
        int records = 0;
        // The update path needs hf_opt "2" from hide_controls(true) and an open document id. Any
        // other combination is treated as a new document.
        if (hf_opt.Get("cbVal").ToString() == "2" && Session["move_tr_id"] != null && Session["move_tr_id"].ToString() != "")
        {
            long bill_id;
            if (!long.TryParse(Session["move_tr_id"].ToString(), out bill_id))
            {
                this.ASPxCallbackPanel1.JSProperties["cp_error"] = true;
                return;
            }
            p[21] = bill_id;
            string sql_stmt = string.Format(
@"update bills set date_=date('{4}')
,amount={1},tran_status=2,to_br_id={6},
bill_no2='{3}',remarks='{2}',curr_id={17},br_id={18},
bill_no={20} ,user_id={11}
where id={21}", p);
            // The old lines are deleted, the staged lines are reinserted and the header is updated
            // in one transaction. Without pageEdit, records stays 0 and the client gets cp_error.
            string sql_del = string.Format(@"delete from bill_transactions where bill_id={21}", p);

            string sql_bills_trans = "";
            // Lines are copied only when tr_type is "3". The staged price becomes cost_price.
            if (Session["tr_type"].ToString() == "3")
                sql_bills_trans = string.Format(@"insert into bill_transactions(bill_id,item_id,item_type_id,
qty,qty_t,qty_pr,cost_price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val,e_date)
select {21},item_id,item_type_id,
qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val,e_date
 from items_temp where session_id='{8}' and user_id='{9}' ", p);

            if (pageEdit)
                records = db_.ExecuteTransaction(new string[] { sql_del, sql_bills_trans, sql_stmt });
        }
        else
        {
            // Creating a document needs pageAdd; without it the user is sent to the login page.
            if (!pageAdd)
            {
                redirect_login();
                return;
            }

            // The new id is the highest id over all bills of every company plus one. For example,
            // 120 becomes 121, and an empty table gives 1.
            p[21] = db_.excute_query(
@"select COALESCE(max(id),0) +1  from bills ");
            // New headers are written with tran_status '2', bill_type 0 and bill_no 0.
            string sql_stmt = string.Format(
@"insert into bills(id,tr_type,date_,amount,tran_status,
to_br_id,bill_type,bill_no2,remarks,curr_id,br_id,bill_no,comp_id,user_id) 
values({21},{12},date('{4}'),{1}
,'2',{6},0,'{3}','{2}',{17},{18},
{20},{10},{11})", p);

            string sql_bills_trans = "";
            if (Session["tr_type"].ToString() == "3")
                sql_bills_trans = string.Format(@"insert into bill_transactions(bill_id,item_id,item_type_id,
qty,qty_t,qty_pr,cost_price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val,e_date)
select {21},item_id,item_type_id,
qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val,e_date
 from items_temp where session_id='{8}' and user_id='{9}' ", p);
            records = db_.ExecuteTransaction(new string[] { sql_stmt, sql_bills_trans });
        }

        // On success the form becomes a new document with the date and source branch kept. The
        // grid is rebound to the now empty staging table, and balances are recomputed with the
        // saved movement included.
        if (records > 0)
        {
            this.ASPxCallbackPanel1.JSProperties["cp_bill_succ"] = true;
            tr_id.Text = "";

            ASPxFormLayout1.DataBind();
            reset_fields(true);
            refresh_gv();
            get_user_info();
            item_qty_thread();
        }
        else
        {
            this.ASPxCallbackPanel1.JSProperties["cp_error"] = true;

        }
        //if you from own page using qs
        if (this.Context.Items["prevPage"] != null)
        {
            DevExpress.Web.ASPxWebControl.RedirectOnCallback(
               this.Context.Items["prevPage"].ToString());
        }
    }
    /// <summary>
    /// Deletes the open document. It needs a licence, a non-empty grid, pageDelete (or it goes to
    /// the login page) and a numeric tr_id. The form resets only when rows were deleted.
    /// </summary>
    void bill_delete()
    {

        DB.fun db_ = define_db();
        if (!db_.check_lisence())
        {
            DevExpress.Web.ASPxWebControl.RedirectOnCallback("/pages/contact_us.aspx");
            return;
        }
        if (ASPxGridView1.VisibleRowCount == 0)
        {
            return;
        }
        if ( !pageDelete)
        {
            redirect_login();
            return;
        }
        if (!is_number(tr_id.Text))
        {
            return;
        }
        // Positions used by the SQL are 0 bill id, 6 tr_type, 9 user and 10 company.
        object[] p = {
                        tr_id.Text
                        ,GetTotalSummaryValue() 
                        ,remarks.Text
                        ,doc_ref_no.Text
                        ,date_.Text
                        ,"-3"
                        ,Session["tr_type"]
                        ,null
                        ,Session["session_id"]
                        ,user_id
                        ,comp_id
                        };

        // The lines go first because their filter reads the bills row; deleting the header first
        // would leave this subquery empty and the lines behind. Both statements also require the
        // company, the tr_type and check_user on r_user_id.
        string sql_delPayment = string.Format(
@"delete from bill_transactions 
where bill_id={0} and bill_id in (select id from bills where id={0} and comp_id='{10}'  and tr_type={6} and check_user(r_user_id,{9}))
", p);
        string sql_delbills_ =
string.Format(@"delete from bills 
where id={0} and comp_id='{10}'  and tr_type={6} and check_user(r_user_id,{9})
", p);

        int records = db_.ExecuteTransaction(new string[] { sql_delPayment
,sql_delbills_ });

        if (records > 0)
        {
            tr_id.Text = "";
            reset_fields(true);
            refresh_gv();
        }

    }
    private void restore_fund_name()
    {
        if (hf.Contains("cbVal"))
        {
            hf.Get("cbVal");
        }
    }

    /// <summary>
    /// Dispatches client callbacks by parameter. "-200" shows edit buttons, "-300" re-applies edit
    /// mode, "1" saves, "-1" deletes, "2", "3" and "4" refresh totals, and "4" also renumbers. "5"
    /// prepares printing and "7" rebinds the target branches; any other text is treated as an item
    /// lookup.
    /// </summary>
    protected void ASPxCallbackPanel1_Callback(object sender, CallbackEventArgsBase e)
    {
      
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
                bill_save();
                return;
            }
            else if (e.Parameter.ToString().Equals("-1"))
            {
                bill_delete();
                return;
            }
            else if (e.Parameter.ToString().Equals("2"))
            {
                update_doc_total(false);
                return;
            }
            else if (e.Parameter.ToString().Equals("3"))
            {
                // When hf has no cbVal, control falls through to the end of the method and the
                // callback does nothing.
                if (hf.Get("cbVal") != null)
                {
                    update_doc_total(false);
                    return;
                }
            }
            else if (e.Parameter.ToString().Equals("4"))
            {
                set_doc_no(true);
                update_doc_total(true);

                return;
            }
            else if (e.Parameter.ToString().Equals("5"))//print
            {
                // Only a numeric tr_id is handed to the print page; anything else stores "" in
                // move_tr_id. The client is told to redirect through cp_redirect and
                // cp_redirect_url.
                long print_id;
                Session["move_tr_id"] = long.TryParse(tr_id.Text, out print_id) ? print_id.ToString() : "";

                Session["tr_type"] = 3;
                this.ASPxCallbackPanel1.JSProperties["cp_redirect"] = true;
                this.ASPxCallbackPanel1.JSProperties["cp_redirect_url"] = "print_move.aspx";

                return;
            }

            else if (e.Parameter.ToString().Equals("7"))//refresh target branches
            {
                // The target list is rebound, for example after a source branch change, the first
                // entry is selected, and balances are recomputed for the current source branch.
                to_br_name.DataBind();
                if (to_br_name.Items.Count > 0)
                {
                    to_br_name.SelectedIndex = 0;
                }
                item_qty_thread();


                return;
            }
            else
            {
                // Text that is neither numeric nor an existing item for the company opens the
                // add-item screen. Numeric or known text is ignored.
                if (!is_number(e.Parameter.ToString()) && check_item_exist(e.Parameter.ToString(), comp_id) == 0)
                {
                    add_item_screen(e.Parameter.ToString());
                    return;
                }

            }
        }
    }

    protected void account_money_ButtonClick(object source, DevExpress.Web.ButtonEditClickEventArgs e)
    {

    }

    protected void CancelEditing(CancelEventArgs e)
    {
        e.Cancel = true;
        ASPxGridView1.CancelEdit();
    }
    /// <summary>
    /// Applies a batch edit to items_temp in a fixed order: deletes, then inserts, then updates. If
    /// the grid already carries cpHasErrors=true after the deletes, it returns with e.Handled false
    /// and skips the inserts and updates. Otherwise e.Handled is set to true and balances are
    /// recomputed.
    /// </summary>
    protected void ASPxGridView1_BatchUpdate(object sender, ASPxDataBatchUpdateEventArgs e)
    {
        restore_fund_name();
        bool hasChange = false;
        DB.fun db_ = define_db();
        DevExpress.Web.Bootstrap.BootstrapGridView gridView = sender as DevExpress.Web.Bootstrap.BootstrapGridView;

        int records = 0;
        foreach (ASPxDataDeleteValues args in e.DeleteValues)
        {
            records = delete_row(args.Values, args.Keys);
        }
        if (gridView.JSProperties.ContainsKey("cpHasErrors") && ((bool)gridView.JSProperties["cpHasErrors"]))
        {
            e.Handled = false;
            return;
        }

        foreach (ASPxDataInsertValues args in e.InsertValues)
        {
            // A successful insert moves the grid to its last page, where new staged rows appear.
            // The change flags for the client are set even when insert_row returned 0.
            records = insert_row(args.NewValues);
            if (records > 0)
            {
                ASPxGridView1.PageIndex = ASPxGridView1.PageCount - 1;
            }
            gridView.JSProperties["cpHasChnage"] = true;
            hasChange = true;

        }

        foreach (ASPxDataUpdateValues args in e.UpdateValues)
        {

            records = update_row(args.NewValues, args.Keys);
        }
        if (hasChange)
        {
            gridView.JSProperties["cpNew"] = true;
            hasChange = false;
        }
        e.Handled = true;
        item_qty_thread();
        get_user_info();
    }
    protected void ASPxGridView1_CellEditorInitialize(object sender, ASPxGridViewEditorEventArgs e)
    {
    }

    protected void OnInit_unit(object sender, EventArgs e)
    {
    }
    /// <summary>
    /// Non-integer values are ignored; otherwise the combo is rebound from its configured source.
    /// </summary>
    protected void OnItemRequestedByValue(object source, ListEditItemRequestedByValueEventArgs e)
    {
        int id;
        if (e.Value == null || !Int32.TryParse(e.Value.ToString(), out id))
            return;

        ASPxComboBox comboBox = source as ASPxComboBox;
        comboBox.DataBind();
    }
    /// <summary>
    /// Serves two client requests. A numeric item id in h_item_id loads that item's units into the
    /// combo. Otherwise a cpVal of the form "-1|15|abc", with at least three parts, returns a price
    /// for item 15 and a fixed quantity of 10 as combo properties.
    /// </summary>
    protected void OnItemsRequestedByFilterCondition(object source, ListEditItemsRequestedByFilterConditionEventArgs e)
    {
        ASPxComboBox comboBox = source as ASPxComboBox;

        int item_id = GetCurrentCountry();
        string param_ = GetCurrentParam();
        if (item_id != -1)
        {
            // The id is reset to "-1" before binding, so the next request does not reload the same
            // units. Convert would yield -1 anyway if is_number accepted the sign.
            h_item_id.Set("cbVal", "-1");

            SqlDataSource_units.SelectParameters["item_id"].DefaultValue = item_id.ToString();
            comboBox.DataSource = SqlDataSource_units;
            comboBox.DataBind();
            return;
        }
        if (param_.Length > 0 && param_.Contains("|"))
        {
            string[] param__ = param_.Split('|');
            if (param__[0] == "-1" && param__.Length > 2)
            {
                DB.fun db_ = define_db();

                Session["r_tr_id"] = "0";
                double price = db_.get_item_price(
                    param__[1], "0", int.Parse(Session["tr_type"].ToString()), false, Session["r_tr_id"].ToString(), int.Parse(Session["tr_type"].ToString()), param__[2]
                    );
                double qty = 10;
                comboBox.JSProperties["cpPrice"] = price;
                comboBox.JSProperties["cpQty"] = qty;
            }

            return;
        }

    }
    /// <summary>
    /// Returns h_item_id's cbVal as an int when is_number accepts it; otherwise, or when the key is
    /// missing, it returns -1.
    /// </summary>
    private int GetCurrentCountry()
    {
        object value = null;
        if (h_item_id.TryGet("cbVal", out value))
        {
            if (is_number(value.ToString()))
                return Convert.ToInt32(value);
            else
                return -1;
        }
        return -1;
    }
    /// <summary>
    /// Reads the key "cpVal", not the "cbVal" used elsewhere on hf, and returns "" when it is
    /// absent.
    /// </summary>
    private string GetCurrentParam()
    {
        object value = null;
        if (hf.TryGet("cpVal", out value))
            return value.ToString();
        return "";
    }
    protected void ASPxGridView1_InitNewRow(object sender, ASPxDataInitNewRowEventArgs e)
    {

    }

    /// <summary>
    /// Outside batch mode, single-row edits and deletes go straight to the staging table through
    /// the same helpers.
    /// </summary>
    protected void ASPxGridView1_RowUpdating(object sender, ASPxDataUpdatingEventArgs e)
    {
        update_row(e.NewValues, e.Keys);
    }
    /// <summary>
    /// Checks a grid row against the available stock. Editor errors on unit_id and item_date are
    /// dropped so those fields are not enforced by their editors. Rows missing item, unit or
    /// quantity pass without errors.
    /// </summary>
    protected void ASPxGridView1_RowValidating(object sender, ASPxDataValidationEventArgs e)
   {
        e.EditorPropertiesErrors.Remove(ASPxGridView1.Columns["unit_id"]);
        e.EditorPropertiesErrors.Remove(ASPxGridView1.Columns["item_date"]);
        DB.fun db_ = define_db();
        col_names.Clear();
        col_names.Add("item_id");
        col_names.Add("unit_id");
        col_names.Add("qty");
        bool hasError = true;
        if (!hasError)
        {
            return;
        }
        if (e.NewValues["item_id"] == null || e.NewValues["unit_id"] == null || e.NewValues["qty"] == null)
        {
            return;
        }
        // Non-numeric item text gets an error and sets cpAddAccount and cpCusName, which the
        // client can use to offer adding the item.
        if (!is_number(e.NewValues["item_id"].ToString()))
        {
            e.Errors[ASPxGridView1.Columns["item_id"]] = e.NewValues["item_id"].ToString() + ":Not found";
            ASPxGridView1.JSProperties["cpHasErrors"] = true;
            ASPxGridView1.JSProperties["cpAddAccount"] = true;
            ASPxGridView1.JSProperties["cpCusName"] = e.NewValues["item_id"].ToString();
        }
        if (Session["param_7"] == null)
        {
            get_params();
        }
        // qty_max is the source branch's base-unit balance divided by the chosen unit's u_val. For
        // example, a balance of 24 with u_val 12 allows 2, so entering 3 fails. When no balance
        // row matches, qty_max stays 0 and any positive quantity fails.
        double qty_max = 0;
        double parent_u_val = db_.get_item_u_val(e.NewValues["item_id"].ToString(), e.NewValues["unit_id"].ToString(), comp_id);
        DataTable dtCust = System.Web.HttpContext.Current.Session["item_balance"] as DataTable;
        if (dtCust != null)
        {
            DataRow[] dr = null;
            // When setting "25" is "1", balances are matched per item_date as well as per item and
            // branch.
            if (get_sys_conf("25") == "1")
            {
                dr = dtCust.Select(string.Format("item_name={0} and br_id={1} and item_date='{2}' ", e.NewValues["item_id"], br_name.Value, e.NewValues["item_date"]));
            } else
            {
                dr = dtCust.Select(string.Format("item_name={0} and br_id={1}", e.NewValues["item_id"], br_name.Value));
            }
           

            if (dr.Length > 0)
                qty_max = double.Parse(dr[0]["item_qty"].ToString()) / parent_u_val;
        }
        if (double.Parse(e.NewValues["qty"].ToString())  > qty_max)
        {
            if (get_sys_conf("25") == "1")
            {
                e.Errors[ASPxGridView1.Columns["qty"]] = "الكمية المتاحة : (" + e.NewValues["item_date"]?.ToString() + ")" + qty_max.ToString();
            } else
            {
                e.Errors[ASPxGridView1.Columns["qty"]] = "الكمية المتاحة : " + qty_max.ToString();
            }

            ASPxGridView1.JSProperties["cpHasErrors"] = true;
        }
    }
    /// <summary>
    /// Keeps the first error recorded for a column; later texts for the same column are ignored.
    /// </summary>
    void AddError(Dictionary<GridViewColumn, string> errors, GridViewColumn column, string errorText)
    {
        if (errors.ContainsKey(column)) return;
        errors[column] = errorText;
    }

    protected void ASPxGridView1_RowDeleting(object sender, ASPxDataDeletingEventArgs e)
    {
        delete_row(e.Values, e.Keys);
    }
    protected void ASPxGridView1_FocusedRowChanged(object sender, EventArgs e)
    {

    }

    /// <summary>
    /// Tax and discount are fixed at "0", so the result equals the absolute C1_Sum total. For
    /// example, 37.5 gives 37.5. The configured rounding would only apply to the discount.
    /// </summary>
    protected double GetTotalSummaryValue_total()
    {
        int round = get_web_conf("round");
        string[] values = new string[3];
        values[0] = GetTotalSummaryValue1().ToString();
        /*0 item total*/
        values[1] = "0";
        values[2] = "0";
        double total_ = (double.Parse(values[1]) < 0 ? double.Parse(values[0]) - Math.Abs(double.Parse(values[1])) : double.Parse(values[0])) + Math.Abs(double.Parse(values[1])) - Math.Round(double.Parse(values[2]), round);

        return (total_);

    }
  
    /// <summary>
    /// Builds the summary text from resource labels. With tax and discount at "0", only the total
    /// line (when the sum is non-zero) and the net line appear. For example, a sum of 12 gives the
    /// total label "= 12", a newline, then the net label "  =  12".
    /// </summary>
    protected object GetTotalSummaryValue()
    {
        int round = get_web_conf("round");
        object value = Resources.Resource.total;
        string[] values = new string[3];
        values[0] = GetTotalSummaryValue1().ToString();
        /*0 item total*/
        values[1] = "0";
        values[2] = "0";
        if (values[0] != "0")
        {
            value = value.ToString() + "= " + (double.Parse(values[1]) < 0 ? double.Parse(values[0]) - Math.Abs(double.Parse(values[1])) : double.Parse(values[0])).ToString();
        }
        if (values[1] != "0")
        {
            value = value.ToString() + "\n" + Resources.Resource.tax + "=   "
                + Math.Abs(double.Parse(values[1])).ToString();

        }
        if (values[2] != "0")
        {
            value = value.ToString() + "\n" + Resources.Resource.discount
            + "   =  " + Math.Round(double.Parse(values[2]), 3).ToString();

        }
        value = value.ToString() + "\n" + Resources.Resource.net + "  =  " +
            ((double.Parse(values[1]) < 0 ? double.Parse(values[0]) - Math.Abs(double.Parse(values[1])) : double.Parse(values[0])) + Math.Abs(double.Parse(values[1])) - Math.Round(double.Parse(values[2]), round)).ToString()
            ;
        return value;

    }
    /// <summary>
    /// First throws InvalidOperationException if no summary item is tagged C1_Sum. The result is
    /// made positive with Math.Abs.
    /// </summary>
    protected object GetTotalSummaryValue1()
    {
        ASPxSummaryItem item = ASPxGridView1.TotalSummary.First(i => i.Tag == "C1_Sum");
        object val = Math.Abs(double.Parse(ASPxGridView1.GetTotalSummaryValue(item).ToString()));
        return val;

    }
    /// <summary>
    /// Unlike C1_Sum and C3_Sum, the C2_Sum value keeps its sign.
    /// </summary>
    protected object GetTotalSummaryValue2()
    {
        ASPxSummaryItem item = ASPxGridView1.TotalSummary.First(i => i.Tag == "C2_Sum");
        object val = double.Parse(ASPxGridView1.GetTotalSummaryValue(item).ToString());
        return val;

    }
    protected object GetTotalSummaryValue3()
    {
        ASPxSummaryItem item = ASPxGridView1.TotalSummary.First(i => i.Tag == "C3_Sum");
        object val = Math.Abs(double.Parse(ASPxGridView1.GetTotalSummaryValue(item).ToString()));
        return val;

    }
    /// <summary>
    /// The add and refresh buttons are hidden while the grid is in edit mode.
    /// </summary>
    protected void btnAdd_Load(object sender, EventArgs e)
    {
        ((ASPxButton)sender).Visible = !ASPxGridView1.IsEditing;
    }
    protected void btnRefresh_Load(object sender, EventArgs e)
    {
        ((ASPxButton)sender).Visible = !ASPxGridView1.IsEditing;
    }

    protected void ASPxGridView1_ParseValue(object sender, ASPxParseValueEventArgs e)
    {

    }


    /// <summary>
    /// Compares the amount editor's text with the summary text from GetTotalSummaryValue. On a
    /// mismatch the field is invalid and the error shows the expected text after "*".
    /// </summary>
    protected void amount_Validation(object sender, ValidationEventArgs e)
    {
        string actual_amount = GetTotalSummaryValue().ToString();
        if (actual_amount.Length == 0)
        {
            e.IsValid = true;
            return;
        }
        if (!(amount.Text.Equals(actual_amount)))
        {
            e.IsValid = false;
            e.ErrorText = "*" + actual_amount;
        }
        else
        {
            e.IsValid = true;
            if (amount.Text.Length == 0)
            {
                amount.Text = actual_amount;
            }
        }
    }
    protected void amount_ButtonClick(object source, DevExpress.Web.ButtonEditClickEventArgs e)
    {

    }

    protected void ASPxFormLayout1_DataBinding(object sender, EventArgs e)
    {

    }

    /// <summary>
    /// For each bound layout item, read_only_gv_formLayout is called with allow_edit_bill(3) for
    /// both the layout and the grid.
    /// </summary>
    protected void ASPxFormLayout1_LayoutItemDataBound(object sender, LayoutItemDataBoundEventArgs e)
    {
        read_only_gv_formLayout(ASPxFormLayout1, ASPxGridView1, allow_edit_bill(3));

    }
    protected void ASPxPager1_PageIndexChanged(object sender, EventArgs e)
    {

    }

    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {

    }

    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {

        // Only qty cells are reformatted, through format_number; other columns keep their default
        // text.
        if (e.Column.FieldName == "qty")
        {
            e.DisplayText = format_number(e.Value);

        }
    }
    protected void ASPxGridView1_CustomButtonInitialize(object sender, ASPxGridViewCustomButtonEventArgs e)
    {
        if (e.ButtonID == "item_help")
        {
            // The help button shows only on rows with a negative visible index, such as the
            // new-row editor, and is hidden on data rows.
            if (e.VisibleIndex < 0)
            {
                e.Visible = DevExpress.Utils.DefaultBoolean.True;
                BootstrapGridViewCommandColumnCustomButton command_ch = e.Column.CustomButtons[0] as BootstrapGridViewCommandColumnCustomButton;

            }
            else
            {
                e.Visible = DevExpress.Utils.DefaultBoolean.False;
                BootstrapGridViewCommandColumnCustomButton command_ch = e.Column.CustomButtons[0] as BootstrapGridViewCommandColumnCustomButton;
            }
        }
    }

    protected void ASPxGridView1_DataBound(object sender, EventArgs e)
    {
        // Sends the numeric net total to the client after each bind as cpSummary.
        this.ASPxGridView1.JSProperties["cpSummary"] = GetTotalSummaryValue_total();
    }
}
