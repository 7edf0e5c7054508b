/*
 * Drives an editing screen for one kind of document stored in bills3 with detail lines in
 * bill_transactions3, where Session["tr_type"] "41" gives one title and every other value gives
 * another. While the user edits, detail lines live in items_temp rows keyed by the session id and
 * user, and the batch-editing grid writes straight into those rows. Saving copies the header into
 * bills3 and the temporary lines into bill_transactions3; opening an existing document copies its
 * lines back into items_temp. Session["bill3_tr_id"] holds the open document's id, and the hidden
 * field hf_opt ("1" new, "2" existing) tells bill_save whether to insert or update. get_user_info
 * must run at the start of each request path because the id fields are only filled from the
 * session there. Most actions arrive as ASPxCallbackPanel1 callbacks, whose parameter code picks
 * the action.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Web;
using DevExpress.Web.Data;
using fun = DB.fun;
using DevExpress.Web.Rendering;
using Microsoft.AspNet.Identity;
using Microsoft.AspNet.Identity.Owin;
using System.Resources;
using System.Threading;
using DevExpress.Web.Internal;
using DevExpress.Web.Bootstrap;
using Resources;

/// <summary>
/// Summary description for userControls_design_edit
/// </summary>
public partial class userControls_design_edit : dortenor.ControlBase
{
    /// <summary>
    /// Defaults only; get_user_info overwrites all three from the session, and they are formatted
    /// into SQL text directly.
    /// </summary>
    private string comp_id = "0";
    private string user_id = "1";
    private string br_id = "0";
    /// <summary>
    /// Filled by get_params, which can also run on a background thread started by
    /// get_params_thread, so this field may be assigned from that thread.
    /// </summary>
    private DataTable dt_param;
    /// <summary>
    /// Product search query with {0} as the company id; callers may append a where clause on the
    /// outer alias a. acc_parent is the name of the account_tree row matching acc_p_id, and gsm is
    /// coalesced to '' so a missing phone does not turn the whole PostgreSQL || concatenation used
    /// by the filter into null.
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
    /// Rebuilt on every row validation as the four editor field names checked there.
    /// </summary>
    List<String> col_names = new List<string>();



    #region #GeneralFunc

    /// <summary>
    /// reset_sessions_info runs before the reads; if comp_id, user_id or br_id is missing from the
    /// session, ToString throws a NullReferenceException here.
    /// </summary>
    private void get_user_info()
    {
        reset_sessions_info();
        comp_id = Session["comp_id"].ToString();
        user_id = Session["user_id"].ToString();
        br_id = Session["br_id"].ToString();

    }
    /// <summary>
    /// Points the item_id column's combo at SqlDataSource_items, showing the name field and
    /// submitting item_id as an Int32.
    /// </summary>
    private void bind_items()
    {
        GridViewDataComboBoxColumn column = ((GridViewDataComboBoxColumn)(ASPxGridView1.Columns["item_id"]));

        column.PropertiesComboBox.DataSource = SqlDataSource_items;
        column.PropertiesComboBox.TextField = "name";
        column.PropertiesComboBox.ValueField = "item_id";
        column.PropertiesComboBox.ValueType = typeof(System.Int32);

    }

    /// <summary>
    /// Doubles single quotes so the value can sit inside a '...' SQL literal, and turns null into
    /// an empty string; for example O'Neil becomes O''Neil.
    /// </summary>
    private string sql_str(object value)
    {
        return value == null ? "" : value.ToString().Replace("'", "''");
    }

    /// <summary>
    /// ASP.NET does not keep event wiring between requests, so the header button's Click handler
    /// has to be attached again in every Init, before postback events are raised.
    /// </summary>
    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1);                  
        ASPxGridView1.SettingsBehavior.AllowFocusedRow = false;
        ASPxFormLayout1.DataSource = SqlDataSource1;
        //bind buttons events
        
        ((ASPxButton)((BootstrapButton)get_uc_control("header_bill", "btn_add_m"))).Click += new EventHandler(btn_add_m_Click);

    }
    /// <summary>
    /// True when the posted __CALLBACKID names ASPxCallbackPanel1 or a control inside it, since
    /// Contains also matches longer ids that include the panel's UniqueID.
    /// </summary>
    public bool check_panel_callback()
    {
        return Request["__CALLBACKID"] != null && 
            Request["__CALLBACKID"].Contains(ASPxCallbackPanel1.UniqueID);
    }
    /// <summary>
    /// Session ids are read first because everything after them formats comp_id and user_id into
    /// queries.
    /// </summary>
    protected void Page_Load(object sender, EventArgs e)
    {
        get_user_info();
        // Only the first plain GET sets up the document; postbacks and callbacks keep the state
        // already held in the session and controls.
        if (!IsPostBack && !Page.IsCallback)
        {

            on_load_page();
        }

        if (Session["tr_type"] != null)
        {
            check_permissions();
        }

        // Refreshed on every request, callbacks included, so client script always reads the
        // current tr_type and sys_conf entries 25 and 16, plus entry 15 when the type is "41".
        if (Session["tr_type"] != null)
        {
            hf_tr_type.Set("cbVal", Session["tr_type"]);
            hf_end_date.Set("cbVal", get_sys_conf("25"));
            hf.Set("cbVal_16", get_sys_conf("16"));
            if (Session["tr_type"].ToString() == "41")
            {
                hf_item_price.Set("cbVal", get_sys_conf("15"));
            }
        }
    }
    /// <summary>
    /// Decides between opening the document remembered in Session["bill3_tr_id"] and starting a new
    /// one, then loads stock figures and sets titles and column visibility.
    /// </summary>
    private void on_load_page()
    {
        get_user_info();
        if (Session["mobile"] != null)
        {
            ASPxFormLayout1.SettingsAdaptivity.AdaptivityMode = DevExpress.Web.FormLayoutAdaptivityMode.SingleColumnWindowLimit;


        }


        // Clears any copy source left by the copy action ("6").
        Session["b_tr_id"] = "0";

        // When ?t= asks for a different type than the one in the session, the remembered id is
        // dropped, so edited_bill returns false and a new document is started.
        if (Session["tr_type"] != null && Session["tr_type"].ToString() != Request.QueryString["t"])
        {
            Session["bill3_tr_id"] = "";
            Session["tr_type"] = Request.QueryString["t"];
        }
        // Any ?id= also clears the remembered id and takes the type from ?t=; the id value itself
        // is not read here.
        if (Request.QueryString["id"] != null)
        {
            Session["bill3_tr_id"] = "";
            Session["tr_type"] = Request.QueryString["t"];

        }

        // Runs get_params synchronously before param_15 is read; the threaded get_params call that
        // follows is not waited for.
        check_item_price_edit();

        get_params_thread();

        // Edit path: the stored lines are copied into items_temp before the form is bound, then
        // hf_tr_id gets the bound document number and hf_b_tr_id the internal id.
        if (edited_bill())
        {
            tr_id.Text = Session["bill3_tr_id"].ToString();
            get_temp_TRS(Session["session_id"].ToString(), comp_id, user_id, tr_id.Text);
            ASPxFormLayout1.DataBind();
            hf_tr_id.Set("cbVal", doc_ref_no.Text);
            hf_b_tr_id.Set("cbVal", tr_id.Text);
            check_permissions();
            reset_fields(false);
        }
        else
        {
            Session["bill3_tr_id"] = "";
            hf_tr_id.Set("cbVal", null);
            hf_b_tr_id.Set("cbVal", null);
            if (Request.QueryString["t"] != null)
            {
                Session["tr_type"] = Request.QueryString["t"];
                check_permissions();
            }
            else
            {

                // Without ?t= the type is not changed here, and the check uses code 33, the same
                // code check_permissions uses for type "41".
                VerifyPermission(33);
            }
            reset_table();

            ASPxFormLayout1.DataBind();

            reset_fields(true);

        }


        // Blocks until the stock calculation finishes, because item_qty_thread joins its thread.
        item_qty_thread();

        if (Session["tr_type"] != null && Session["tr_type"].ToString() == "41")
        {
            Page.Title = "تصميم منتج";

        }
        else if (Session["tr_type"] != null && Session["tr_type"].ToString() == "42")
        {
            Page.Title = "أمر إنتاج";
        }

        // The item_date column is shown only when sys_conf entry 25 is "1" and the type is "41";
        // insert_row fills e_date from it under the same type test.
        if (get_sys_conf("25") == "1" && Session["tr_type"] != null && Session["tr_type"].ToString() == "41")
        {

            ASPxGridView1.Columns["item_date"].Visible = true;

        }
    }
    /// <summary>
    /// True only when a non-empty document id and a document type are both in the session.
    /// </summary>
    private bool edited_bill()
    {
        return Session["bill3_tr_id"] != null && Session["bill3_tr_id"].ToString() != ""
                    && Session["tr_type"] != null
                     && Session["bill3_tr_id"].ToString().Length > 0;
    }
    /// <summary>
    /// Starts get_params on a new thread and returns without waiting, so the session values it
    /// writes may appear after this method has returned.
    /// </summary>
    private void get_params_thread()
    {
        Thread th = new Thread(get_params);
        th.Start();
       
    }
    /// <summary>
    /// When sys_conf entry 15 is "0", the price and line total cannot be edited in the grid. If
    /// param_15 was never stored, ToString throws.
    /// </summary>
    void check_item_price_edit()
    {
        get_params();
        if (Session["param_15"].ToString() == "0")
        {
            ((GridViewDataColumn)ASPxGridView1.Columns["item_price"]).ReadOnly = true;
            ((GridViewDataColumn)ASPxGridView1.Columns["item_total"]).ReadOnly = true;
        }
    }
    /// <summary>
    /// Reads every sys_conf row once and copies entries 7, 13, 15, 16 and 17 into
    /// Session["param_N"]; an id with no row leaves any earlier session value in place.
    /// </summary>
    private void get_params()
    {
        fun pfun = define_db();
        dt_param = pfun.Get_Data("select id,value_ from sys_conf");

        if (dt_param != null)
        {
            DataRow[] rows = dt_param.Select("id = 7");
            if (rows.Length > 0)
                Session["param_7"] = rows[0]["value_"].ToString();
            rows = dt_param.Select("id = 13");
            if (rows.Length > 0)
                Session["param_13"] = rows[0]["value_"].ToString();
            rows = dt_param.Select("id = 15");
            if (rows.Length > 0)
                Session["param_15"] = rows[0]["value_"].ToString();

            rows = dt_param.Select("id = 16");
            if (rows.Length > 0)
                Session["param_16"] = rows[0]["value_"].ToString();

            rows = dt_param.Select("id = 17");
            if (rows.Length > 0)
                Session["param_17"] = rows[0]["value_"].ToString();

        }
    }
    /// <summary>
    /// Frame 1 of the stack trace is the method that called writeTrace; the message ends with
    /// minute:second:millisecond of the current time. Returns at once when page tracing is off.
    /// </summary>
    private void writeTrace(bool enteringFunction)
    {
        if (!Trace.IsEnabled) return;

        string methodName = "Undetermined method";
        string enterExit = (enteringFunction) ? "Entering" : "Exiting";
        try
        {
            System.Diagnostics.StackTrace callStack = new System.Diagnostics.StackTrace();
            methodName = callStack.GetFrame(1).GetMethod().Name;
        }
        catch (Exception)
        {
            // Ignore any errors when determining the name of the method
        }

        Trace.Write(enterExit + ":" + methodName + "#" + System.DateTime.Now.Minute.ToString()
            + ":" + System.DateTime.Now.Second.ToString() + ":" + System.DateTime.Now.Millisecond.ToString());
    }
    /// <summary>
    /// Grid callbacks skip the check. Type "41" checks code 33 and any other type code 34;
    /// Session["tr_type"] must be set, otherwise ToString throws.
    /// </summary>
    private void check_permissions()
    {
        if (ASPxGridView1.IsCallback)
            return;
        if (Session["tr_type"].ToString() == "41")
        {
            VerifyPermission(33);
        }
        else //production
        {
            VerifyPermission(34);
        }
          
    }
    private void check_permissions_thread()
    {
        Thread th = new Thread(check_permissions);
        th.Start();
      
    }
    /// <summary>
    /// Join makes this synchronous: the caller waits for update_item_qty even though it runs on
    /// another thread.
    /// </summary>
    private void item_qty_thread()
    {
        Thread th = new Thread(update_item_qty);
        th.Start();
        th.Join();
    }
    /// <summary>
    /// Rebuilds the item calculations, then stores the result of update_item_qty_balance in
    /// Session["item_balance"]; the last argument is true when sys_conf entry 25 is "1".
    /// </summary>
    private void update_item_qty()
    {
        fun pfun = define_db();
        pfun.recreate_items_calc();
        int p_id = 0;
        bool rdkh = false;
        if (Session["bill3_tr_id"] != null && Session["bill3_tr_id"].ToString() != "")
        {
            p_id = int.Parse(Session["bill3_tr_id"].ToString());
        }
        // This local br_id hides the field of the same name; the branch passed on comes from
        // get_br_id_param1, not from the session.
        int br_id = int.Parse(pfun.get_br_id_param1("-1", comp_id));

        Session["item_balance"] = pfun.update_item_qty_balance(0, 0, br_id, 1, false, false, Session["user_id"].ToString(), Session["session_id"].ToString(), (get_sys_conf("25") == "1"));

    }
    /// <summary>
    /// Starts the recalculation without waiting for it.
    /// </summary>
    private void update_items_calc_thread()
    {
        Thread th = new Thread(update_items_calc);
        th.Start();
    }
    private void update_items_calc()
    {
        fun pfun = define_db();
        pfun.recreate_items_calc();
    }
    /// <summary>
    /// b is true when an existing document is shown and false for a new one. All three header
    /// buttons get UseSubmitBehavior false so clicks go through client script instead of a form
    /// submit. Their final visibility comes from the pageAdd, pageEdit, pageDelete and pageView
    /// flags.
    /// </summary>
    public void hide_controls(Boolean b)
    {
        ((ASPxButton)((BootstrapButton)get_uc_control("header_bill", "btn_add"))).ClientVisible = true;

        ((ASPxButton)((BootstrapButton)get_uc_control("header_bill", "btn_delete"))).ClientVisible = b;
        ((ASPxButton)((BootstrapButton)get_uc_control("header_bill", "btn_print"))).ClientVisible = true;

        ((ASPxButton)((BootstrapButton)get_uc_control("header_bill", "btn_add"))).UseSubmitBehavior =  false;
        ((ASPxButton)((BootstrapButton)get_uc_control("header_bill", "btn_delete"))).UseSubmitBehavior = false;
        ((ASPxButton)((BootstrapButton)get_uc_control("header_bill", "btn_print"))).UseSubmitBehavior =  false;
        
        if (b)
            remarks.Focus();


        // For an existing document, btn_add_m's badge shows how many type 42 documents point at
        // this one through order_id; a zero count leaves the badge text unchanged.
        if (b)
        {
            ((ASPxButton)((BootstrapButton)get_uc_control("header_bill", "btn_add"))).ClientVisible = pageEdit;
            ((ASPxButton)((BootstrapButton)get_uc_control("header_bill", "btn_delete"))).ClientVisible = pageDelete;
            ((ASPxButton)((BootstrapButton)get_uc_control("header_bill", "btn_add_m"))).ClientVisible = pageView;
            fun pfun = define_db();
            string mm_cnt = pfun.excute_query(string.Format(@"select count(*) from bills3 where tr_type=42 
and order_id=(select b.id from bills3 b where b.tr_type=41 and b.id={0})", tr_id.Text));
            if (!mm_cnt.Equals("0"))
            {
                ((BootstrapButton)get_uc_control("header_bill", "btn_add_m")).Badge.Text = mm_cnt;
            }
        }
        else
        {
            ((ASPxButton)((BootstrapButton)get_uc_control("header_bill", "btn_add"))).ClientVisible = pageAdd;
        }
        // With no remembered document there is nothing to link to, so btn_add_m is hidden whatever
        // the flags say.
        if (!edited_bill())
        {
            ((ASPxButton)((BootstrapButton)get_uc_control("header_bill", "btn_add_m"))).ClientVisible = false;

        }
        // bill_save reads hf_opt: "1" inserts a new document, "2" updates the remembered one.
        if (!b)
            hf_opt.Set("cbVal", "1");
        else
            hf_opt.Set("cbVal", "2");
    }

    /// <summary>
    /// Deletes this session's temporary lines for which check_user(user_id, current user) holds.
    /// </summary>
    private void reset_table()
    {
        fun pfun = define_db();
        string sqldel = string.Format(@"delete from items_temp where check_user(user_id,{0}) and session_id='{1}' ", user_id, Session["session_id"]);

        pfun.excute_query_update_del(sqldel);
    }
    /// <summary>
    /// Only builds the statement; update_row runs it after a successful line change. It fills in
    /// the header remarks on tr_p_temps rows of this session and user whose remarks are empty and
    /// whose p_id matches tr_id.
    /// </summary>
    private string update_p_remarks()
    {
        string sqldel = string.Format(@"update tr_p_temps set remarks='{2}' where (remarks is null or remarks='') and user_id={0} and session_id='{1}' and p_id='{3}' ",
            user_id, Session["session_id"], sql_str(remarks.Text), sql_str(tr_id.Text));
        return sqldel;
    }
    /// <summary>
    /// Loads a stored document's lines into items_temp for editing. The delete and the insert go
    /// through ExecuteTransaction together, so the temporary table is not left half-filled.
    /// </summary>
    private void get_temp_TRS(String session_id, String comp_id_, string user_id_,string tr_id_)
    {
       
        reset_table();
        fun pfun = define_db();
   
        string sqldel = string.Format(@"delete from items_temp where  session_id='{1}' 
and check_user(user_id,{2}) ", new string[]{tr_id_, session_id, user_id_});

        // Placeholders are 0 = document id, 2 = session id and 3 = user id; comp_id_ at index 1 is
        // not used in the text. The working price is cost_price plus sls_u_price of the stored
        // line.
        string sqlins = string.Format(@"
insert into items_temp(item_id,item_type_id,qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,
base_unit,tax_id,t_val,discount_id,d_val,session_id,user_id)
             select item_id,item_type_id,qty,qty_t,qty_pr,cost_price+sls_u_price,curr_id,remark,unit_id,u_val,
base_unit,tax_id,t_val,discount_id,d_val,'{2}','{3}'
             from bill_transactions3 
where bill_id={0}  ", new string[] {tr_id_,comp_id_,session_id,user_id_});
        pfun.ExecuteTransaction(new string[] { sqldel, sqlins });           

       
    }



    
    /// <summary>
    /// Loads the sys_conf parameters only when param_17 is not yet in the session.
    /// </summary>
    private void set_default_bill_type()
    {
        if (Session["param_17"] == null)
            get_params();

      

        
    }
    /// <summary>
    /// isNew true clears the document id and temporary lines and blanks the header fields; false
    /// keeps them and refills the unit list for the selected product. set_default_bill_type and the
    /// type assignment must run before update_title and set_doc_no, which both read
    /// Session["tr_type"].
    /// </summary>
    private void reset_fields(bool isNew)
    {
        ASPxGridView1.Columns["selected"].Visible = false;
        if (isNew)
        {
            Session["bill3_tr_id"] = "";
            reset_table();
        }
        hide_controls(!isNew);
        fun pfun = define_db();
        h_comp_id.Text = comp_id;

        // cus_name's value is used as the produced item's id (bill_save writes it to
        // bills3.item_id); int.Parse throws if it is not numeric.
        if (!isNew)
            FillCityCombo(tr_unit, int.Parse(cus_name.Value.ToString()));

        if (isNew)
        {
            // Keeps a date or currency already chosen and defaults only empty ones, to today's
            // date and currency 0.
            date_.Value = date_.Value == null ? DateTime.Now.Date : date_.Value;
            curr.Value = curr.Value == null ? 0 : curr.Value;
            int curr_id = (int)curr.Value;
            tr_qty.Text = "1";
            remarks.Text = "";
            tr_id.Text = "";
            cus_name.Value = "";
            cost1.Text = "0";
            cost2.Text = "0";
            cost3.Text = "0";
            if (doc_ref_no.Text.ToString().Length == 0)
                doc_ref_no.Focus();
        }

        if (doc_ref_no.Text.ToString().Length == 0)
            doc_ref_no.Focus();
        // The type is stored as an int here and as a string elsewhere; every comparison goes
        // through ToString, so ?t=42 and 42 behave the same. Without ?t= the type becomes 41.
        if (isNew)
        {
            set_default_bill_type();

            if (Request.QueryString["t"] != null)
            {
                Session["tr_type"] = int.Parse(Request.QueryString["t"]);
            }
            else
                Session["tr_type"] = 41;
        }
        update_title();
        if (isNew)
        {
            set_doc_no(isNew);
        }


        // When sys_conf entry 13 is "1", item calculations are rebuilt in the background after
        // each reset.
        if (Session["param_13"] == null)
            get_params();
        if (Session["param_13"].ToString() == "1")
        {
            update_items_calc_thread();
        }

    }
 
    /// <summary>
    /// Matches the typed filter anywhere in phone, number and name run together; only quotes are
    /// escaped, so % and _ typed by the user act as LIKE wildcards. Placeholder 0 is the company
    /// id, 1 the filter.
    /// </summary>
    protected void ASPxComboBox_OnItemsRequestedByFilterCondition_SQL(object source, ListEditItemsRequestedByFilterConditionEventArgs e)
    {

        fun pfun = define_db();
        get_user_info();
        if (comp_id == null)
            return; //session expired

        string sql_search_ = string.Format(sql_search + " where (a.phone||a.acc_id::text||a.acc_name) like '%{1}%'"
                            , new object[]{comp_id, sql_str(e.Filter)});
        DataTable dt = pfun.Get_Data(sql_search_);


         cus_name.DataSource = dt;

        cus_name.DataBind();

    }

    protected void ASPxComboBox_OnItemRequestedByValue_SQL(object source, ListEditItemRequestedByValueEventArgs e)
    {
    }
    /// <summary>
    /// Binds cus_name to every product row of the company, with no filter.
    /// </summary>
    private void populate_search_data()
    {
        fun pfun = define_db();
        CustomUserManager manager = Context.GetOwinContext().GetUserManager<CustomUserManager>();
        if (comp_id == null)
            return; //session expired
        string sql_search_ = string.Format(sql_search, comp_id);
        DataTable dt = pfun.Get_Data(sql_search_);

        cus_name.DataSource = dt;

        cus_name.DataBind();

    }
    /// <summary>
    /// Next number = highest bill_no2, cast to numeric, plus 1 within this company and type; for
    /// example existing 7 and 12 give "13". An empty result gives "1".
    /// </summary>
    private void set_doc_no(bool force_update)
    {
        fun pfun = define_db();
        string sql_ = string.Format(@"select max(COALESCE(bill_no2,0)::numeric)+1  from bills3 where comp_id={0} and tr_type={1}", comp_id,Session["tr_type"]);
        string curr = pfun.excute_query(sql_);
        doc_ref_no.Text = curr == null || curr.Length == 0 ? "1" : curr;
    }



    /// <summary>
    /// Returns 0 without writing when item, unit, quantity or price is missing or the item id is
    /// not an integer. Quantity and price are made positive; qty, qty_t and qty_pr all get the
    /// quantity. The unit column carries a unit name, which is resolved to units.id. Tax id is -1
    /// and the price is computed by get_item_base_price.
    /// </summary>
    private int insert_row(System.Collections.Specialized.OrderedDictionary NewValues)
    {
        if (NewValues["item_id"] == null || NewValues["unit_id"] == null || NewValues["qty"] == null || NewValues["item_price"] == null)
            return 0;

        int item_id;
        if (!int.TryParse(NewValues["item_id"].ToString(), out item_id))
            return 0;

        fun pfun = define_db();
        // Placeholders: 0 item, 1 unit name, 2 quantity, 3 price, 4 remark, 5 tax id, 10 user, 11
        // session, 12 currency, 13 the e_date expression. For example quantity -3 and price 2.5
        // put 3 and 2.5 in the row and get_tax_value(-1,3*2.5) in t_val.
        string sqlstr = string.Format(@"insert into items_temp(item_id,item_type_id,
qty,qty_t,price,curr_id,remark,unit_id,u_val,
base_unit,qty_pr,tax_id,t_val,tax_type_id,e_date,
user_id,session_id)
            values('{0}',(select item_type_id from items where id='{0}'),
'{2}','{2}',
get_item_base_price({0},'{1}',{3})
,'{12}','{4}',(select id from units where name='{1}')
            ,(select u_val from unit_item where item_id='{0}' and unit_id=(select id from units where name='{1}')),
(select unit_id from items where id={0}),{2},{5},
get_tax_value({5},{2}*{3}),(select tax_type_id from tax where id={5}),{13},
{10},'{11}')",
              item_id,
              sql_str(NewValues["unit_id"]),
              Math.Abs(double.Parse(NewValues["qty"].ToString())),
              Math.Abs(double.Parse(NewValues["item_price"].ToString())),
              NewValues["remark"] == null ? "" : sql_str(NewValues["remark"]),
              -1,
              NewValues["item_total"],
              comp_id,
              null,
              null,
              user_id,
              Session["session_id"],
              curr.Value
             , Session["tr_type"].ToString() == "41" ? NewValues["item_date"] == null || NewValues["item_date"].ToString().Length == 0 ? "null" : "date('" + Convert.ToDateTime(NewValues["item_date"]).ToString("yyyy-MM-dd") + "')" : "");

        int result = pfun.excute_query_update_del(sqlstr);

        return result;
    }
    /// <summary>
    /// Same required-field checks as insert_row. The grid key Keys["id"] matches items_temp.no_,
    /// and only rows of this session and user are touched.
    /// </summary>
    private int update_row(System.Collections.Specialized.OrderedDictionary NewValues,
                System.Collections.Specialized.OrderedDictionary Keys)
    {

        if (NewValues["item_id"] == null || NewValues["unit_id"] == null || NewValues["qty"] == null || NewValues["item_price"] == null)
            return 0;
        int item_id;
        if (!int.TryParse(NewValues["item_id"].ToString(), out item_id))
            return 0;
        fun pfun = define_db();

        object[] wf_vars = new object[] {     item_id,
                    sql_str(NewValues["unit_id"]),
                    Math.Abs(double.Parse(NewValues["qty"].ToString())),
                    Math.Abs(double.Parse(NewValues["item_price"].ToString())),
              sql_str(NewValues["remark"]),
              -1,
              NewValues["item_total"],
              comp_id,
              null,
              null,
              user_id,
              Session["session_id"],
              curr.Value,null,null,null,
              sql_str(Keys["id"]),
              NewValues["selected"]
          };

        string sqlstr = "";
        // A "selected" value of "0" removes the line instead of updating it.
        if (wf_vars[17] != null && wf_vars[17].ToString() == "0")
        {
            sqlstr = string.Format(@"delete from items_temp where no_='{16}' and session_id='{11}' 
and user_id={10};", wf_vars);
        }
        else
        {
        
            sqlstr = string.Format(@"update items_temp set item_id='{0}',
item_type_id=(select item_type_id from items where id='{0}'),unit_id=(select id from units where name='{1}'),qty={2},qty_t={2},qty_pr={2},
price=get_item_base_price({0},'{1}',{3})
,remark='{4}',
u_val=(select u_val from unit_item where item_id={0} 
and unit_id=(select id from units where name='{1}')
)
,curr_id={12},
tax_id={5},t_val=get_tax_value({5},{2}*{3})

,user_id='{10}',session_id='{11}'

where no_='{16}' and session_id='{11}' and user_id={10};", wf_vars);
        }
        // The remarks statement runs only when the line statement reported a change.
        string sqlstr2 = update_p_remarks();
        int result = pfun.excute_query_update_del(sqlstr);
        if(result > 0)
            pfun.excute_query_update_del(sqlstr2);
        return result;
    }
    /// <summary>
    /// Returns 0 when the grid key is missing; the no_ matched in the SQL comes from the id in the
    /// passed values collection, and only this session's and user's rows match.
    /// </summary>
    private int delete_row(System.Collections.Specialized.OrderedDictionary NewValues,
               System.Collections.Specialized.OrderedDictionary Keys)
    {
        if (Keys["id"] == null)
            return 0;
        fun pfun = define_db();

        object[] wf_vars = new object[] {
              null,
              null,
              null,
              null,
              null,
              null,
              null,
              comp_id,
              null,
              null,
              user_id,
              Session["session_id"],
             sql_str(NewValues["id"])
             };

        string sqlstr = string.Format(@"delete from  items_temp  where no_='{12}' and session_id='{11}'
        and user_id={10};", wf_vars);

        int result = pfun.excute_query_update_del(sqlstr);
        return result;
    }
    private void refresh_gv()
    {
        ASPxGridView1.DataBind();

    }
    protected void UserControlChild1_AccountAdded(object sender, EventArgs e)
    {
    }
    public void ListnerMethod(String message)
    {
    }

    /// <summary>
    /// Depth-first: tries FindControl on the parent, then recurses into each child in order and
    /// returns the first match, or null when nothing matches.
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
                    break;


            }
        }


        return control;
    }
    /// <summary>
    /// Walks add_account → ASPxCallbackPanel2 → ASPxPopupControl2 → ASPxPanel1 to reach the popup's
    /// fields; any control missing on the way leaves null from the as-cast and throws on the next
    /// member access. It pre-fills the name, passes the company id and shows the popup on the next
    /// render.
    /// </summary>
    private void add_account_screen(string acc_name_add)
    {
        get_user_info();

        ASPxCallbackPanel ASPxCallbackPanel12 = add_account.FindControl("ASPxCallbackPanel2") as ASPxCallbackPanel;
        ASPxPopupControl ASPxPopupControl2 =
                 ASPxCallbackPanel12.FindControl("ASPxPopupControl2") as ASPxPopupControl;
         
        ASPxPanel ASPxPanel1 =
                ASPxPopupControl2.FindControl("ASPxPanel1") as ASPxPanel;
        
        ASPxTextBox add_cust =
                   ASPxPanel1.FindControl("acc_name_add") as ASPxTextBox;
        ASPxComboBox acc_parent =
                   ASPxPanel1.FindControl("acc_parent_add") as ASPxComboBox;
        ASPxButton btn_add =
                   ASPxPanel1.FindControl("btn_add") as ASPxButton;
        ASPxHiddenField hfc =
                   ASPxPanel1.FindControl("hf_comp_id") as ASPxHiddenField;
        hfc.Set("cpVal", comp_id);
       
        ASPxPopupControl2.ShowOnPageLoad = true;
        add_cust.Text = acc_name_add;
        // Chooses the default parent account value by document type: "221" for type "2", "123"
        // otherwise.
        if (Session["tr_type"].ToString() == "2")
            acc_parent.Value = "221";
        else
        acc_parent.Value = "123";
        acc_parent.Focus();
    }
    /// <summary>
    /// Opens the add-item popup with the unknown text pre-filled; an empty text opens nothing. It
    /// uses the same nested control path as add_account_screen.
    /// </summary>
    private void add_item_screen(string doc_ref_no_add)
    {
        if (doc_ref_no_add.Length == 0)
            return;

     
        ASPxCallbackPanel ASPxCallbackPanel12 = add_item.FindControl("ASPxCallbackPanel2") as ASPxCallbackPanel;
        ASPxPopupControl ASPxPopupControl2 =
                 ASPxCallbackPanel12.FindControl("ASPxPopupControl2") as ASPxPopupControl;

        ASPxPanel ASPxPanel1 =
                ASPxPopupControl2.FindControl("ASPxPanel1") as ASPxPanel;

        ASPxTextBox add_cust =
                   ASPxPanel1.FindControl("acc_name_add") as ASPxTextBox;
        ASPxComboBox acc_parent =
                   ASPxPanel1.FindControl("acc_parent_add") as ASPxComboBox;
        ASPxHiddenField hfc =
                  ASPxPanel1.FindControl("hf_comp_id") as ASPxHiddenField;
        hfc.Set("cpVal", comp_id);
        
        ASPxPopupControl2.ShowOnPageLoad = true;
        add_cust.Text = doc_ref_no_add;
        acc_parent.Focus();
    }

    /// <summary>
    /// Currency 0 needs no exchange rate, so no popup opens; otherwise the popup is pre-filled with
    /// the currency name and the document date.
    /// </summary>
    private void add_currency_price()
    {
        if (curr.Value.ToString() == "0")
            return;
        ASPxCallbackPanel ASPxCallbackPanel_add_curr = add_curr_price.FindControl("ASPxCallbackPanel_add_curr") as ASPxCallbackPanel;
        ASPxPopupControl ASPxPopupControl_add_curr =
                 ASPxCallbackPanel_add_curr.FindControl("ASPxPopupControl_add_curr") as ASPxPopupControl;
        ASPxPanel ASPxPanel1 =
                ASPxPopupControl_add_curr.FindControl("ASPxPanel1") as ASPxPanel;

        ASPxTextBox curr_name_add =
                   ASPxPanel1.FindControl("curr_name_") as ASPxTextBox;
        ASPxTextBox curr_price_date_add =
                   ASPxPanel1.FindControl("curr_price_date_") as ASPxTextBox;
        ASPxSpinEdit curr_price_value_add =
                   ASPxPanel1.FindControl("curr_price_value") as ASPxSpinEdit;
        ASPxHiddenField hfc =
                 ASPxPanel1.FindControl("hf_comp_id") as ASPxHiddenField;
        hfc.Set("cpVal", comp_id);
      
        ASPxPopupControl_add_curr.ShowOnPageLoad = true;
        curr_name_add.Text = curr.Text;
        curr_price_date_add.Text = date_.Text;
        curr_price_value_add.Focus();

    }
    protected void ASPxGridView1_RowDeleted(object sender, DevExpress.Web.Data.ASPxDataDeletedEventArgs e)
    {
        refresh_gv();
    }
    /// <summary>
    /// A missing type gets the same title as "41"; any other type gets the second title.
    /// </summary>
    private void update_title()
    {
        if (Session["tr_type"] == null || Session["tr_type"].ToString() == "41")
        {
            ((ASPxLabel)get_uc_control("header_bill", "bill_title")).Text = "تصميم منتج";
        }
        else
        {
            ((ASPxLabel)get_uc_control("header_bill", "bill_title")).Text = "أمر إنتاج";
        }
    }
    /// <summary>
    /// Copies the header currency onto all of this session's temporary lines and rebinds the grid
    /// only if a row changed. A null currency is written as ''.
    /// </summary>
    private void update_doc_total(bool new_p_id)
    {

        fun pfun = define_db();

        string sqlstr = "";

        double cost2_val = Math.Abs(double.Parse(cost2.Text.Length == 0 ? "0" : cost2.Text));
        sqlstr = string.Format(@"update items_temp set  curr_id='" + curr.Value?.ToString() + @"'   where session_id='{0}' and user_id={1}", Session["session_id"], user_id);

        int result = pfun.excute_query_update_del(sqlstr);
        if (result > 0)
        {
            refresh_gv();
        }
    }
    #endregion

    /// <summary>
    /// The license check and a non-empty grid are both required before anything is written. hf_opt
    /// "2" together with a remembered id updates that document: header update, old line delete and
    /// line re-insert run in one transaction. Any other state inserts a new document.
    /// </summary>
    private void bill_save(bool reset)
    {
        fun pfun = define_db();
        if (!pfun.check_lisence())
        {
            ASPxWebControl.RedirectOnCallback("/pages/contact_us.aspx");
            return;
        }

        if (ASPxGridView1.VisibleRowCount == 0)
        {
            return;
        }

        bool update_all = hf_opt.Get("cbVal").ToString() == "1" ? true : false;

        // (int)curr.Value unboxes the combo value, so it must hold an int.
        double curr_price = pfun.get_currency_price(((int)curr.Value).ToString(), date_.Text);
                
        // Key slots: 1 line total plus costs, 3 document number, 4 date, 8 session, 9 and 11 user,
        // 10 company, 12 type, 16 product id, 17 currency, 21 document id, 24 produced quantity,
        // 25 unit name, 26-28 the three costs, 29 their sum, 30 exchange rate, 31 curr_mod.
        // curr_mod is 1 only when the currency is not 0 and its rate is not 0; for example
        // currency 0 gives rate "0" and mode 0.
        object[] new_vars = new object[] {
                 tr_id.Text,GetTotalSummaryValue_total(),
                 sql_str(remarks.Text),
                doc_ref_no.Text,
                date_.Text,
                 null,null,null,
                Session["session_id"],user_id,comp_id,user_id,Session["tr_type"],0,null,0,
                cus_name.Value,curr.Value,"",null,"0",
                null,sql_str(cus_name.Text),cost2.Text.Length == 0?"0":cost2.Text,tr_qty.Text
                ,tr_unit.Text,cost1.Text.Length == 0 ? "0":cost1.Text
                ,cost2.Text.Length == 0 ? "0" : cost2.Text
                ,cost3.Text.Length == 0 ? "0" : cost3.Text,
                GetTotalSummaryValue4(),
                (((int)curr.Value) == 0)?"0" : curr_price.ToString(),
                (((int)curr.Value) == 0 || curr_price.ToString().Equals("0")) ? 0 : 1
          };
        // A unit picked earlier through the "-1000" callback or the unit combo, remembered in
        // Session["bill42_tr_unit"], overrides the posted unit text.
        if (Session["bill42_tr_unit"] != null && !Session["bill42_tr_unit"].ToString().Equals(new_vars[25].ToString()))
        {
            new_vars[25] = Session["bill42_tr_unit"];
        }
        new_vars[25] = sql_str(new_vars[25]);

        int result = 0;

        if (hf_opt.Get("cbVal").ToString() == "2" && Session["bill3_tr_id"] != null && Session["bill3_tr_id"].ToString() != "")//update all or some
        {
            new_vars[21] = Session["bill3_tr_id"];
            string sqlstr =
                    string.Format(@"update bills3 set date_=date('{4}')
,amount={1},tax_amount={13},qty={24},
unit_id=(select id from units where name='{25}'),
base_unit=(select unit_id from items where id={16} and comp_id='{10}'),
u_val=(select u_val from unit_item where item_id={16} and unit_id=(select id from units where name='{25}')),
item_id={16},tran_status=2,bill_type=2,
bill_no2='{3}',remarks='{2}',curr_id={17},
bill_no={20},user_id={10} ,param2='{22}'
,cost1={26},cost2={27},cost3={28},cost_t={29},curr_price={30},curr_mod={31}

where id={21}", new_vars);

            // Old lines are deleted and re-inserted from items_temp, so lines removed in the grid
            // disappear from the stored document.
            string sqlstr2 = string.Format(@"delete from bill_transactions3 where bill_id={21}", new_vars);
            string sqlstr3 = ""; 
            if (Session["tr_type"].ToString() == "41" ||
                Session["tr_type"].ToString() == "42")     
                {
                 sqlstr3 = string.Format(@"insert into bill_transactions3(bill_id,item_id,item_type_id,
qty,qty_t,qty_pr,cost_price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val)
select {21},item_id,item_type_id,
qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val
 from items_temp where session_id='{8}' and user_id='{9}' ", new_vars);
            }
            
            result = pfun.ExecuteTransaction(new string[] { sqlstr, sqlstr2, sqlstr3 });


        }
        else
        {
            // The new id is the current maximum plus 1, read in its own query before the insert;
            // for example a highest id of 120 gives "121", and an empty table gives 1.
            new_vars[21] = pfun.excute_query("select COALESCE(max(id),0) +1  from bills3 ");

            string sqlstr = string.Format(@"insert into bills3(id,tr_type,date_,amount,tax_amount,item_id,tran_status,
bill_type,bill_no2,remarks,curr_id,bill_no,comp_id,user_id,r_user_id,param2
,qty,unit_id,u_val,base_unit,cost1,cost2,cost3,cost_t,curr_price,curr_mod)
values({21},{12},date('{4}'),{1},{13}
,{16},'2',2,'{3}','{2}',{17},{20},{10},{11},{11},'{22}',{24},
(select id from units where name='{25}'),
(select u_val from unit_item where item_id={16} and unit_id=(select id from units where name='{25}')),
(select unit_id from items where id={16} and comp_id='{10}')
,{26},{27},{28},{29},{30},{31}
)", new_vars);
            string sqlstr2 = "";
            if (Session["tr_type"].ToString() == "41" ||
                Session["tr_type"].ToString() == "42")
            {
                sqlstr2 = string.Format(@"insert into bill_transactions3(bill_id,item_id,item_type_id,
qty,qty_t,qty_pr,cost_price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val)
select {21},item_id,item_type_id,
qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val
 from items_temp where session_id='{8}' and user_id='{9}' ", new_vars);
            }
            result = pfun.ExecuteTransaction(new string[] { sqlstr, sqlstr2});

        }

        // On success the saved id becomes the remembered document and reset_fields(false) switches
        // the screen, and hf_opt, into edit mode.
        if (result > 0)
        {
            ASPxCallbackPanel1.JSProperties["cp_bill_succ"] = true;
            Session["bill3_tr_id"] = new_vars[21];
            tr_id.Text = Session["bill3_tr_id"].ToString();
            ASPxFormLayout1.DataBind();
            reset_fields(false);
        }
        else
        {
            ASPxCallbackPanel1.JSProperties["cp_error"] = true;
        }

        // A previous-page entry in Context.Items sends the client there after the save.
        if (this.Context.Items["prevPage"] != null)
            ASPxWebControl.RedirectOnCallback(this.Context.Items["prevPage"].ToString());
     
    }
    /// <summary>
    /// Needs a license, a non-empty grid and an integer document id. Both deletes run only if the
    /// header matches this company and type and check_user(r_user_id, user) holds; they run in one
    /// transaction, and on success the screen resets to a new document.
    /// </summary>
    private void bill_delete()
    {
        fun pfun = define_db();
        if (!pfun.check_lisence())
        {
            ASPxWebControl.RedirectOnCallback("/pages/contact_us.aspx");
            return;
        }

        if (ASPxGridView1.VisibleRowCount == 0)
        {
            return;
        }


        int tr_id_num;
        if (!int.TryParse(tr_id.Text, out tr_id_num))
        {
            return;
        }
        object[] vars = new object[] {
                 tr_id_num,GetTotalSummaryValue(),
                 remarks.Text,
                doc_ref_no.Text,
                date_.Text,
                -3,Session["tr_type"],
                null,
                Session["session_id"],
             user_id ,comp_id
           };
        string sqldel = string.Format(@"delete from bill_transactions3 
where bill_id={0} and exists(select 1 from bills3 where id={0} and comp_id='{10}' and tr_type={6} and check_user(r_user_id,{9}))
", vars);

        string sqlupd3 = string.Format(@"delete from bills3 
where id={0} and comp_id='{10}' " +
@" and tr_type={6} and check_user(r_user_id,{9})
", vars);

        int result = pfun.ExecuteTransaction(new string[] { sqldel, sqlupd3 });
        if (result > 0)
        {
            tr_id.Text = "";
            reset_fields(true);
            refresh_gv();
        }
    }

    /// <summary>
    /// Saves first, so after a successful save of a new document hf_opt is already "2" and
    /// Session["p_tr_id"] gets the new id before the client is sent to print_bill.aspx.
    /// </summary>
    private void print_bill()
    {

        bill_save(false);
        if (hf_opt.Get("cbVal").ToString() == "2")
        {
            Session["p_tr_id"] = tr_id.Text;
        }
        ASPxCallbackPanel1.JSProperties["cp_redirect"] = true;
        ASPxCallbackPanel1.JSProperties["cp_redirect_url"] = "print_bill.aspx";
    }
    /// <summary>
    /// Same as print_bill except that true is passed to bill_save.
    /// </summary>
    private void print_bill2()
    {
        bill_save(true);
        if (hf_opt.Get("cbVal").ToString() == "2")
        {
            Session["p_tr_id"] = tr_id.Text;
        }
        ASPxCallbackPanel1.JSProperties["cp_redirect"] = true;
        ASPxCallbackPanel1.JSProperties["cp_redirect_url"] = "print_bill.aspx";
    }

    /// <summary>
    /// Dispatches on the callback parameter: "-200" and "-300" switch the screen mode, "1" saves,
    /// "-1" deletes, "2", "3", "11" and "14" push the currency onto the lines, "5" and "13" print,
    /// "6" copies, "7" refreshes stock. "^|"-joined parameters set the unit. Any other non-numeric
    /// text that is not an existing item opens the add-item popup.
    /// </summary>
    protected void ASPxCallbackPanel1_Callback(object sender, DevExpress.Web.CallbackEventArgsBase e)
    {
        get_user_info();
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
            else if (e.Parameter.ToString().Equals("-600"))
            {



                return;
            }
            else if (e.Parameter.ToString().Equals("1")) //save
            {
                // Before saving, a non-zero currency needs a rate for the document date, otherwise
                // the rate popup opens instead of the save.
                if (curr.Value.ToString() != "0" && check_curr_price_exist
                            (curr.Value.ToString(),
                            date_.Text.ToString()) == 0)
                {
                    add_currency_price();
                    return;
                }
                if (cus_name.Value == null)
                {
                    cus_name.ErrorText = "*";
                    return;

                }
                // The produced item may not also appear among its own detail lines; cus_name is
                // cleared and the client gets cp_error.
                if (check_product_in_details())
                {
                    cus_name.ErrorText = "*Exist in details";
                    cus_name.Text = "";
                    ASPxCallbackPanel1.JSProperties["cp_error"] = true;
                    return;
                }

                bill_save(true);

                return;
            }

            else if (e.Parameter.ToString().Equals("-1")) //delete
            {
                bill_delete();

                return;
            }
            else if (e.Parameter.ToString().Equals("2"))
            {

                update_doc_total(false);


                return;
            }
            else if (e.Parameter.ToString().Equals("3")) //load
            {
                // When hf has no cbVal value, "3" falls through to the end without doing anything.
                if (hf.Get("cbVal") != null)
                {
                    update_doc_total(false);
                    return;
                }
            }

            else if (e.Parameter.ToString().Equals("4"))
            {
                return;


            }
            else if (e.Parameter.ToString().Equals("5"))//print
            {
                print_bill();

                return;


            }
            else if (e.Parameter.ToString().Equals("13"))//print
            {
                print_bill2();

                return;


            }
            else if (e.Parameter.ToString().Equals("6"))//copy
            {
                // The source id is kept in b_tr_id and hf_b_tr_id before reset_fields(true) clears
                // bill3_tr_id, and that reset also deletes the temporary lines.
                Session["b_tr_id"] = Session["bill3_tr_id"];
                hf_b_tr_id.Set("cbVal", Session["bill3_tr_id"].ToString());
                reset_fields(true);
                date_.Value = DateTime.Now.Date;
                item_qty_thread();
                return;


            }
            else if (e.Parameter.ToString().Equals("7"))//item qty change
            {


                item_qty_thread();
                return;
            }


            else if (e.Parameter.ToString().Equals("10"))
            {
                ASPxGridView1.UpdateEdit();
                return;
            }
            else if (e.Parameter.ToString().Equals("11"))
            {
                //curr or amount changed 
                if (hf_change.Contains("cbVal") && hf_change.Get("cbVal").ToString() == "1")
                {
                    update_doc_total(false);
                }
                update_reset_amount();

                return;
            }
            else if (e.Parameter.ToString().Equals("12"))
            {
                update_reset_amount();
                return;
            }
            else if (e.Parameter.ToString().Equals("14"))
            {
                int curr_id = (int)curr.Value;
                {
                    update_doc_total(false);
                    return;
                }

            }
            else if (e.Parameter.Split(new string[] { "^|" },
                    StringSplitOptions.None).Length > 3)
            {
                if (e.Parameter.Split(new string[] { "^|" },
                StringSplitOptions.None)[0].Equals("-1000"))
                {

                    tr_unit.Value = e.Parameter.Split(new string[] { "^|" },
                StringSplitOptions.None)[1];

                    tr_unit.Text = e.Parameter.Split(new string[] { "^|" },
               StringSplitOptions.None)[2];
                    Session["bill42_tr_unit"] = e.Parameter.Split(new string[] { "^|" },
               StringSplitOptions.None)[2];
                    FillCityCombo(tr_unit, int.Parse(e.Parameter.Split(new string[] { "^|" },
                            StringSplitOptions.None)[3]));
                    return;
                }

            }
            else
            {

                // A number, or the name of an item that already exists, does nothing here.
                if (!is_number(e.Parameter.ToString()) && check_item_exist(e.Parameter.ToString(), comp_id) == 0)
                {
                    add_item_screen(e.Parameter.ToString());

                    return;
                }

            }


        }

    }

    /// <summary>
    /// Opens add_manu.aspx for a type 42 document whose r parameter is this document's id and n its
    /// number; Response.Redirect ends the current response. Does nothing while no document id is
    /// shown.
    /// </summary>
    protected void btn_add_m_Click(object sender, EventArgs e)
    {
        if (tr_id.Text.Length > 0)
        {
            Session["bill4_tr_id"] = "";
            Response.Redirect("add_manu.aspx?t=42&r=" + tr_id.Text + "&n="+ doc_ref_no.Text);
        }
    }

    /// <summary>
    /// True when the chosen product id already appears as an item_id among this session's temporary
    /// lines for the current user.
    /// </summary>
    private bool check_product_in_details()
    {
        bool result = false;
        fun pfun = define_db3();

        string sql_ = string.Format(@"select count(*)
from items_temp where check_user(user_id,{0}) and session_id='{1}' and item_id='{2}' ", user_id, Session["session_id"], cus_name.Value);
        int acc_cnt = int.Parse(pfun.excute_query(sql_));
        if (acc_cnt > 0)
        {
            return true;
        }

        return result;
    }

    private void update_reset_amount()
    {           
    }
    protected void account_money_ButtonClick(object source, ButtonEditClickEventArgs e)
    {
    }

    /// <summary>
    /// Marks the event cancelled and closes the grid's edit form.
    /// </summary>
    protected void CancelEditing(System.ComponentModel.CancelEventArgs e)
    {
        e.Cancel = true;
        ASPxGridView1.CancelEdit();
    }

    /// <summary>
    /// Applies the grid's batch changes to items_temp in the order deletes, inserts, updates.
    /// e.Handled stops the grid from writing through its own data source. The currency is then
    /// pushed onto the lines and stock is recalculated synchronously.
    /// </summary>
    protected void ASPxGridView1_BatchUpdate(object sender, DevExpress.Web.Data.ASPxDataBatchUpdateEventArgs e)
    {
        get_user_info();
        bool isnew = false;
            fun pfun = define_db();
        DevExpress.Web.Bootstrap.BootstrapGridView gridView = sender as DevExpress.Web.Bootstrap.BootstrapGridView;
        int result = 0;
        foreach (var values in e.DeleteValues)
        {
            result = delete_row(values.Values, values.Keys);
            gridView.JSProperties["cpHasChnage"] = true;
        }
        // When row validation earlier in this request flagged an error, inserts and updates are
        // skipped, but deletions have already run.
        if (gridView.JSProperties.ContainsKey("cpHasErrors") && (bool)gridView.JSProperties["cpHasErrors"])
        {
            gridView.JSProperties["cpHasErrors"] = true;
            e.Handled = true;
            return;
        }


        // After each successful insert the grid moves to its last page.
        foreach (var values in e.InsertValues)
        {
            result = insert_row(values.NewValues);
            if (result > 0)
            {
                ASPxGridView1.PageIndex = ASPxGridView1.PageCount - 1;
                isnew = true;
                gridView.JSProperties["cpHasChnage"] = true;
            }
        }
        foreach (var values in e.UpdateValues)
        {
            result = update_row(values.NewValues, values.Keys);
            gridView.JSProperties["cpHasChnage"] = true;
            isnew = true;
        }
        // cpNew tells the client that an insert succeeded or an update was attempted.
        if (isnew)
        {
            gridView.JSProperties["cpNew"] = true;
            isnew = false;
        }
        e.Handled = true;

        update_doc_total(false);
        item_qty_thread();
    }

    protected void OnInit_unit(object sender, EventArgs e)
    {
       
    }
    /// <summary>
    /// Rebinds the combo only for an integer value; anything else leaves it unchanged.
    /// </summary>
    protected void OnItemRequestedByValue(object source, ListEditItemRequestedByValueEventArgs e)
    {
        int value = 0;
        if (e.Value == null || !int.TryParse(e.Value.ToString(), out value))
            return;

        ASPxComboBox comboBox = source as ASPxComboBox;

        comboBox.DataBind();

    }
   

    /// <summary>
    /// Two modes. If h_item_id holds a number, the units of that item are loaded and h_item_id is
    /// reset to "-1". Otherwise a "-1|item|x" parameter in hf's cpVal triggers a price lookup sent
    /// back as cpPrice, with cpQty fixed at 10. Session["r_tr_id"] must exist for that lookup.
    /// </summary>
    protected void OnItemsRequestedByFilterCondition(object source, ListEditItemsRequestedByFilterConditionEventArgs e)
    {
        ASPxComboBox comboBox = source as ASPxComboBox;


        int cont_id = GetCurrentCountry();
        string param = GetCurrentParam();
        if(cont_id != -1)
        {
            h_item_id.Set("cbVal", "-1");
            SqlDataSource_units.SelectParameters["item_id"].DefaultValue = cont_id.ToString();
            comboBox.DataSource = SqlDataSource_units;

            comboBox.DataBind();
        }
        else if(param.Length > 0 && param.Contains("|"))
        {
            
            // This writes hf's cbVal key, while GetCurrentParam reads cpVal.
            hf.Set("cbVal", "-1");
            string[] vals = param.Split('|');
            if (vals[0] == "-1" && vals.Length > 2)
            {
                fun pfunc = define_db();
                Session["b_tr_id"] = "0";
                double item_price_ = pfunc.get_item_price(vals[1], "0", int.Parse(Session["tr_type"].ToString()), false, Session["r_tr_id"].ToString(), int.Parse(Session["tr_type"].ToString()), vals[2]);
                double qty_ = 10;
                comboBox.JSProperties["cpPrice"] = item_price_;
                comboBox.JSProperties["cpQty"] = qty_;
                ASPxHint1.Content =qty_.ToString();
                ASPxHint1.TargetSelector = "qty";
            }

        }
         
       
    }

    /// <summary>
    /// Returns h_item_id's cbVal as an int when is_number accepts it, otherwise -1, the value
    /// callers treat as no item.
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
    /// Returns hf's cpVal as text, or an empty string when it is not set.
    /// </summary>
    private string GetCurrentParam()
    {
        object value = null;
        if (hf.TryGet("cpVal", out value))
        {
            return value.ToString();
        }
        return "";
    }

    protected void ASPxGridView1_InitNewRow(object sender, DevExpress.Web.Data.ASPxDataInitNewRowEventArgs e)
    {
    }

    protected void ASPxGridView1_RowUpdating(object sender, DevExpress.Web.Data.ASPxDataUpdatingEventArgs e)
    {
        
        update_row(e.NewValues, e.Keys);

    }

    /// <summary>
    /// The unit_id and item_date editors' own errors are removed, so those fields never block the
    /// row. Rows without item or unit pass. A non-numeric item gets an error, and cpHasErrors,
    /// cpAddAccount and cpCusName tell the client to offer adding it; BatchUpdate reads cpHasErrors
    /// later in the same request.
    /// </summary>
    protected void ASPxGridView1_RowValidating(object sender, DevExpress.Web.Data.ASPxDataValidationEventArgs e)
    {
        e.EditorPropertiesErrors.Remove(ASPxGridView1.Columns["unit_id"]);
        e.EditorPropertiesErrors.Remove(ASPxGridView1.Columns["item_date"]);
        fun pfun = define_db();
        col_names.Clear();
       
        col_names.Add("item_id");
        col_names.Add("unit_id");
        col_names.Add("qty");
        col_names.Add("item_price");

        if (e.NewValues["item_id"] == null || e.NewValues["unit_id"] == null)
            return;
        if (!is_number(e.NewValues["item_id"].ToString()))
        {
            e.Errors[ASPxGridView1.Columns["item_id"]] = e.NewValues["item_id"].ToString() + ":Not found";

            ASPxGridView1.JSProperties["cpHasErrors"] = true;
            ASPxGridView1.JSProperties["cpAddAccount"] = true;
            ASPxGridView1.JSProperties["cpCusName"] = e.NewValues["item_id"].ToString();
        }
       
    }

    /// <summary>
    /// Keeps the first error set for a column; later ones for the same column are ignored.
    /// </summary>
    void AddError(Dictionary<GridViewColumn, string> errors, GridViewColumn column, string errorText)
    {
        if (errors.ContainsKey(column)) return;
        errors[column] = errorText;
    }


    protected void ASPxGridView1_RowDeleting(object sender, DevExpress.Web.Data.ASPxDataDeletingEventArgs e)
    {
        delete_row(e.Values, e.Keys);
    }



    /// <summary>
    /// Slots 1 and 2 are fixed at "0", so the result reduces to the C1 sum plus the rounded sum of
    /// the three costs. For example 250.4 and costs 10.6+0+4 give 250.4+15 = 265.4. Math.Round
    /// rounds halves to even, so costs of 14.5 add 14.
    /// </summary>
    protected double GetTotalSummaryValue_total()
    {

        string[] val_arr = new string[4];
        val_arr[0] = GetTotalSummaryValue1().ToString();
        val_arr[1] = "0";
        val_arr[2] = "0";
        val_arr[3] = GetTotalSummaryValue4().ToString();
        double ret_val = (double.Parse(val_arr[1]) < 0 ? double.Parse(val_arr[0]) - Math.Abs(double.Parse(val_arr[1])) : double.Parse(val_arr[0]))
            + Math.Abs(double.Parse(val_arr[1]))
            - Math.Round(double.Parse(val_arr[2])) + Math.Round(double.Parse(val_arr[3])); //amount


        return ret_val;
    }


    /// <summary>
    /// Builds display text from the resource label: "= " and the formatted line sum when it is not
    /// 0, then a new line with the other-cost label and the rounded costs when they are not 0.
    /// amount_Validation compares against this text.
    /// </summary>
    protected object GetTotalSummaryValue()
    {
        object wf_ret = Resources.Resource.total;
        string[] val_arr = new string[6];
        val_arr[0] = GetTotalSummaryValue1().ToString();
        val_arr[1] = "0";
        val_arr[3] = GetTotalSummaryValue4().ToString();

        if (val_arr[0] != "0")
            wf_ret += @"= " + format_number((double.Parse(val_arr[1]) < 0 ? double.Parse(val_arr[0]) - Math.Abs(double.Parse(val_arr[1])) : double.Parse(val_arr[0])));

        if (val_arr[3] != "0")
            wf_ret += "\n" + Resources.Resource.other_cost + "   =  " + format_number(Math.Round(double.Parse(val_arr[3])));
        return (wf_ret);
    }
    /// <summary>
    /// Absolute value of the summary tagged C1_Sum; a null or unparsable value gives "0". First
    /// throws outside the try when no summary has that tag.
    /// </summary>
    protected object GetTotalSummaryValue1()
    {
        ASPxSummaryItem it = ASPxGridView1.TotalSummary.First(
        i => i.Tag == "C1_Sum");
        try
        {
            if (ASPxGridView1.GetTotalSummaryValue(it) == null)
                return "0";
            object val = Math.Abs(double.Parse(ASPxGridView1.GetTotalSummaryValue(it).ToString()));
            return val;
        }
        catch(Exception)
        {
            return "0";
        }
    }
    /// <summary>
    /// Unlike GetTotalSummaryValue1, nothing guards a null or unparsable summary here, so those
    /// cases throw.
    /// </summary>
    protected object GetTotalSummaryValue2X()
    {
        ASPxSummaryItem it = ASPxGridView1.TotalSummary.First(
        i => i.Tag == "C2_Sum");
        object val = double.Parse(ASPxGridView1.GetTotalSummaryValue(it).ToString());
        return val;
    }
    protected object GetTotalSummaryValue3X()
    {
        ASPxSummaryItem it = ASPxGridView1.TotalSummary.First(
        i => i.Tag == "C3_Sum");
        object val = Math.Abs(double.Parse(ASPxGridView1.GetTotalSummaryValue(it).ToString()));
        return val;
    }
    /// <summary>
    /// Adds the absolute values of the three cost boxes, with empty boxes counted as 0; non-numeric
    /// text throws from double.Parse.
    /// </summary>
    protected object GetTotalSummaryValue4()
    {

        object val = Math.Abs(double.Parse(cost1.Text.Length == 0 ? "0" : cost1.Text))
            + Math.Abs(double.Parse(cost2.Text.Length == 0 ? "0" : cost2.Text))
            + Math.Abs(double.Parse(cost3.Text.Length == 0 ? "0" : cost3.Text));

        return val;
    }

    protected void btnAdd_Load(object sender, EventArgs e)
    {
        var button = (ASPxButton)sender;
        button.Visible = !ASPxGridView1.IsEditing;
    }

    /// <summary>
    /// Valid only when the amount text equals the summary text exactly; otherwise the expected text
    /// is shown after "*".
    /// </summary>
    protected void amount_Validation(object sender, ValidationEventArgs e)
    {
        string val = GetTotalSummaryValue().ToString();
        if(val.Length == 0)
        {
            e.IsValid = true;
            return;
        }
        if (!amount.Text.Equals(val))
        {
            e.IsValid = false;
            e.ErrorText = "*" + val;
        }
        else
        {
            e.IsValid = true;

            if (amount.Text.Length == 0)
            {
                amount.Text = val;
            }
        }
        
    }

    protected void amount_ButtonClick(object source, ButtonEditClickEventArgs e)
    {
       
    }

    protected void ASPxFormLayout1_LayoutItemDataBound(object sender, LayoutItemDataBoundEventArgs e)
    {
    }

    protected void ASPxPager1_PageIndexChanged(object sender, EventArgs e)
    {

    }

    /// <summary>
    /// The first button stores the chosen product in the session; the value "-" is stored as "0".
    /// </summary>
    protected void cus_name_ButtonClick(object source, ButtonEditClickEventArgs e)
    {
        if (e.ButtonIndex == 0 && cus_name.Value != null)
        {
            Session["cus_details_id"] = cus_name.Value.ToString() == "-" ? "0" : cus_name.Value.ToString();
            Session["cus_details_name"] = cus_name.Text.ToString();
        }
    }

    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        if (e.Column.FieldName == "item_price"
           || e.Column.FieldName == "qty"
           || e.Column.FieldName == "item_total")
        {
            e.DisplayText = format_number(e.Value);
        }
    }

    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
    }

    /// <summary>
    /// Only the tr_unit editor is handled, and only while the grid is editing. It subscribes the
    /// unit callback and, for an existing row, fills the list from that row's comp_id value, which
    /// must be a boxed int.
    /// </summary>
    protected void grid_CellEditorInitialize(object sender, ASPxGridViewEditorEventArgs e)
    {
        if (!ASPxGridView1.IsEditing || e.Column.FieldName != "tr_unit")
         return;
        BootstrapComboBox combo = e.Editor as BootstrapComboBox;
        combo.Callback += new CallbackEventHandlerBase(cmbCity_OnCallback);
        if (e.KeyValue == DBNull.Value || e.KeyValue == null)
            return;
        object val = ASPxGridView1.GetRowValuesByKeyValue(e.KeyValue, "comp_id");
     
        if (val == DBNull.Value)
            return;
        int country = (int)val;
        FillCityCombo(combo, country);
    }
    /// <summary>
    /// Binds SqlDataSource_branches with item_id = country, then selects the item whose text equals
    /// tr_unit's text, or else the first item. The choice is always mirrored into tr_unit,
    /// whichever combo was passed.
    /// </summary>
    protected void FillCityCombo(BootstrapComboBox cmb, int country)
    {
        
        if (string.IsNullOrEmpty(country.ToString()))
            return;
        SqlDataSource_branches.SelectParameters["item_id"].DefaultValue = country.ToString();
        cmb.DataBindItems();
        cmb.DataBind();

        string acc = tr_unit.Text;
        if (acc != null)
        {
            for (int i = 0; i < cmb.Items.Count; i++)
            {
                if (cmb.Items[i].Text.ToString().Equals(acc.ToString()))
                {
                    cmb.SelectedIndex = i;
                    tr_unit.Value = cmb.Items[i].Value;
                    tr_unit.Text = cmb.Items[i].Text;
                    return;
                }
            }
        }


        if (cmb.Items.Count > 0)
        {
            cmb.SelectedIndex = 0;
            tr_unit.Value = cmb.Items[0].Value;
            tr_unit.Text = cmb.Items[0].Text;
        }
       
    }
    /// <summary>
    /// A non-numeric parameter makes TryParse write 0 over the -1 start value, so the list is
    /// filled for id 0.
    /// </summary>
    private void cmbCity_OnCallback(object source, CallbackEventArgsBase e)
    {
        int country = -1;
        int.TryParse(e.Parameter, out country);
        FillCityCombo(source as BootstrapComboBox, country);
    }

    /// <summary>
    /// Looks up the product's id from cus_name's text and fills the unit list for it; int.Parse
    /// throws if the lookup is not numeric.
    /// </summary>
    protected void tr_unit_ItemsRequestedByFilterCondition(object source, ListEditItemsRequestedByFilterConditionEventArgs e)
    {

        fun pfun = define_db3();
        if (cus_name.Text != null && cus_name.Text.Length > 0)
        {
            int made_item_id = int.Parse(get_item_id(cus_name.Text.ToString(), comp_id.ToString()));

            FillCityCombo(source as BootstrapComboBox, made_item_id);
        }
    }




    protected void tr_unit_ItemRequestedByValue(object source, ListEditItemRequestedByValueEventArgs e)
    {
    }

    protected void btnRefresh_Load(object sender, EventArgs e)
    {
        var button = (ASPxButton)sender;
        button.Visible = !ASPxGridView1.IsEditing;
    }

    /// <summary>
    /// The item_help button shows on rows with a negative visible index and is hidden on ordinary
    /// data rows.
    /// </summary>
    protected void ASPxGridView1_CustomButtonInitialize(object sender, ASPxGridViewCustomButtonEventArgs e)
    {
        if(e.ButtonID == "item_help")
        {
            if(e.VisibleIndex < 0)
            {
                e.Visible = DevExpress.Utils.DefaultBoolean.True; //show help for edit item
                DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumnCustomButton itemHelpBtn = e.Column.CustomButtons[0] as DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumnCustomButton;
            }
            else
            {
                e.Visible = DevExpress.Utils.DefaultBoolean.False;
                    DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumnCustomButton itemHelpBtn = e.Column.CustomButtons[0] as DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumnCustomButton;
            }
               
        }
    }

    /// <summary>
    /// Each grid bind sends the combined total to the client as cpSummary.
    /// </summary>
    protected void ASPxGridView1_DataBound(object sender, EventArgs e)
    {
        ASPxGridView1.JSProperties["cpSummary"] = GetTotalSummaryValue_total();
    }

    protected void ASPxGridView1_HtmlRowPrepared(object sender, ASPxGridViewTableRowEventArgs e)
    {
        if (e.RowType != GridViewRowType.Data)
            return;
        
       
      
    }

    protected void ASPxFormLayout1_LayoutItemDataBinding(object sender, BootstrapLayoutItemDataBindingEventArgs e)
    {
        
    }

    protected void tr_unit_Callback(object sender, CallbackEventArgsBase e)
    {
    }

    /// <summary>
    /// String version bound to tr_unit itself: it keeps the current value when an item matches it,
    /// compared with object == on the two Value objects, or else selects the first item.
    /// </summary>
    protected void FillCityCombo(string country)
    {
        if (string.IsNullOrEmpty(country))
            return;
        SqlDataSource_branches.SelectParameters["item_id"].DefaultValue = country;
        tr_unit.DataBindItems();
            

        if (tr_unit.Value != null)
        {
            for (int i = 0; i <tr_unit.Items.Count; i++)
            {
                if (((ListEditItem)tr_unit.Items[i]).Value
                     == tr_unit.Value)
                {
                    ((ASPxComboBox)tr_unit).SelectedIndex = i;
                    tr_unit.Value = tr_unit.Items[i].Value;
                    tr_unit.Text = tr_unit.Items[i].Text;
                    return;
                }
            }
        }


          if (tr_unit.Items.Count > 0)
        {
            ((ASPxComboBox)tr_unit).SelectedIndex = 0;
            tr_unit.Value = tr_unit.Items[0].Value;
            tr_unit.Text = tr_unit.Items[0].Text;
        }

    }

    /// <summary>
    /// Remembers the chosen unit text; bill_save prefers this over the posted text.
    /// </summary>
    protected void tr_unit_SelectedIndexChanged(object sender, EventArgs e)
    {
        Session["bill42_tr_unit"] = (((ASPxComboBox)tr_unit).SelectedItem).Text;
    }
}
