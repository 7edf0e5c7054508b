/*
 * Drives a screen for creating, editing, deleting and printing stock bills of transaction type 11
 * or 21, with the type taken from query string "t" or from the stored bill. Bill lines are staged
 * in the items_temp table, scoped by session_id and user_id. Grid batch edits write that table
 * through insert_row, update_row and delete_row, and bill_save copies the staged rows into bills
 * and bill_transactions inside database transactions. Page_Load picks a new bill or an existing
 * one from Session["adj2_tr_id"], and ASPxCallbackPanel1_Callback dispatches numeric client codes,
 * answering through cp_ JSProperties. Settings are cached in Session as param_N, and the issue
 * quantity checks read a balance table kept in Session["item_balance"].
 */
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Data;
using System.Linq;
using System.Reflection;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Data.Filtering;
using DevExpress.Web;
using System.Threading;
using System.Diagnostics;

using DortenorWA.Resources;
using DB;
using DevExpress.Web.Data;
using Microsoft.AspNet.Identity.Owin;




public partial class userControls_adj2_edit : dortenor.ControlBase
{
    #region Variables & get user info
    /// <summary>
    /// These defaults are replaced by get_user_info from Session at the start of every request and
    /// callback handler; they are strings formatted directly into SQL text, so they must hold the
    /// numeric ids the queries expect.
    /// </summary>
    string comp_id= "0";
    string user_id="1";
    string br_id = "0";
    DataTable dt_param;
    /// <summary>
    /// Customer lookup over a derived table aliased a; {0} is filled with comp_id by string.Format,
    /// and callers may append a where clause on a.phone, a.acc_id or a.acc_name after the closing
    /// alias.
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
    /// Cleared and refilled with four column names on each RowValidating call, so its contents only
    /// reflect the latest validated row.
    /// </summary>
    List<string> col_names = new List<string>();
    /// <summary>
    /// reset_sessions_info runs first, then the three ids are read; a missing Session key makes
    /// ToString throw a NullReferenceException, so this must not run before the session is
    /// populated.
    /// </summary>
    void get_user_info()
    {
        reset_sessions_info();
        comp_id = Session["comp_id"].ToString();
        user_id = Session["user_id"].ToString();
        br_id = Session["br_id"].ToString();
        
    }

    /// <summary>
    /// Points the item_id combo column at SqlDataSource_items, displaying "name" and posting the
    /// integer "item_id" as the value.
    /// </summary>
    void bind_items()
    {
        GridViewDataComboBoxColumn itemNameColumn = (GridViewDataComboBoxColumn)ASPxGridView1.Columns["item_id"];
        itemNameColumn.PropertiesComboBox.DataSource = SqlDataSource_items;
        itemNameColumn.PropertiesComboBox.TextField = "name";
        itemNameColumn.PropertiesComboBox.ValueField = "item_id";
        itemNameColumn.PropertiesComboBox.ValueType = typeof(int);
    }

    /// <summary>
    /// get_params runs synchronously here so Session["param_15"] exists before it is read; when the
    /// setting is "0" the price and total columns become read-only. If sys_conf has no row with id
    /// 15, the key stays null and ToString throws.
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
    #endregion
    #region Page events
    /// <summary>
    /// Identity is reloaded on every request, including callbacks. The first-load block chooses
    /// between a new bill and an existing one; the code after it runs on every request and keeps
    /// tr_type, permissions and the hidden fields used by client script in step with the session.
    /// </summary>
    protected void Page_Load(object sender, EventArgs e)
    {

        get_user_info();
        if (!IsPostBack && !Page.IsCallback)
        {


            get_user_info();
            if (Session["mobile"] != null)
            {
                ASPxFormLayout1.SettingsAdaptivity.AdaptivityMode = DevExpress.Web.FormLayoutAdaptivityMode.SingleColumnWindowLimit;
            }
            // b_tr_id is reset on every fresh load; callback "6" and the unit lookup set it again
            // later.
            Session["b_tr_id"] = "0";

           
            // A page opened with a different "t" than the last stored type clears the edited bill
            // id, so edited_bill() becomes false below and a new bill of the requested type
            // starts.
            if (Session["tr_type"] != null && Session["tr_type"].ToString() != Request.QueryString["t"])
            {
                Session["adj2_tr_id"] = "";
                Session["tr_type"] = Request.QueryString["t"];
            }
            // Any "id" query parameter also clears the edited bill; only its presence is checked,
            // its value is not read here.
            if(Request.QueryString["id"] != null)
            {
                Session["adj2_tr_id"] = "";
                Session["tr_type"] = Request.QueryString["t"];

            }
            
            // check_item_price_edit loads settings synchronously; get_params_thread then reloads
            // them on a background thread that this method does not wait for.
            check_item_price_edit();
            get_params_thread();  
        
            // Existing bill: its stored lines are copied into items_temp, tr_type is reloaded from
            // the bills row so SqlDataSource1 filters by the stored type, the form is rebound and
            // the hidden fields receive the document number and bill id for client script.
            if (edited_bill())
            {
                tr_id.Text = Session["adj2_tr_id"].ToString();
                get_temp_TRS(Session["session_id"].ToString(), comp_id, user_id, tr_id.Text);
                fun d_ = define_db();
                // excute_query returns the value as text, so Session["tr_type"] holds the stored
                // type as a string here.
                Session["tr_type"] = d_.excute_query("select tr_type from bills where id=" + Session["adj2_tr_id"]);
                SqlDataSource1.SelectParameters["tr_type"].DefaultValue = Session["tr_type"].ToString();
                ASPxFormLayout1.DataBind();
                // Set after DataBind so doc_ref_no already shows the bound document number.
                hf_tr_id.Set("cbVal", doc_ref_no.Text);
                hf_b_tr_id.Set("cbVal", tr_id.Text);
                check_permissions();
                reset_fields(false);

            }
            else
            {
                // New bill: the hidden ids are cleared and reset_table removes any lines this
                // session and user left staged; without "t" only permission 28 is checked.
                Session["adj2_tr_id"] = "";
                hf_tr_id.Set("cbVal", null);
                hf_b_tr_id.Set("cbVal", null);
                if (Request.QueryString["t"] != null)
                {
                    Session["tr_type"] = Request.QueryString["t"];
                    check_permissions();

                }
                else
                {
                    VerifyPermission(28);  
                }
                reset_table();
                ASPxFormLayout1.DataBind();
                reset_fields(true);

            }
            // Balances are recomputed and stored in Session["item_balance"] before the response,
            // because item_qty_thread joins its worker thread.
            item_qty_thread();
           
            // Only types "11" and "21" change the page title; any other type keeps the default
            // title.
            if (Session["tr_type"] != null && Session["tr_type"].ToString() == "11")
            {
                this.Page.Title = "صرف مخزني";
            }
            else if (Session["tr_type"] != null && Session["tr_type"].ToString() == "21")
            {
                this.Page.Title = "توريد مخزني";

            }
            // When sys_conf 25 is "1", receipts (21) show the e_date column and issues (11) show
            // item_date; insert_row, update_row and the balance filter in RowValidating read those
            // same columns.
            if (get_sys_conf("25") == "1")
            {
                if (Session["tr_type"] != null && Session["tr_type"].ToString() == "21")
                {
                    ((GridViewDataColumn)ASPxGridView1.Columns["e_date"]).Visible = true;
                }
                else if (Session["tr_type"] != null && Session["tr_type"].ToString() == "11")
                {
                    ((GridViewDataColumn)ASPxGridView1.Columns["item_date"]).Visible = true;
                }

            }

        }
      
        // Repeated on every request, including callbacks, so Session["tr_type"] always follows the
        // stored bill while one is being edited.
        if (edited_bill())
        {
            fun d_ = define_db();
            Session["tr_type"] = d_.excute_query("select tr_type from bills where id=" + Session["adj2_tr_id"]);
        }

        if (Session["tr_type"] != null)
        {


            check_permissions();
            

        }
       
        if (Session["tr_type"] != null)
        {
            // Client script reads these hidden values; the item price setting (sys_conf 15) is
            // sent only for type "11".
            hf_tr_type.Set("cbVal", Session["tr_type"]);
            hf_end_date.Set("cbVal", get_sys_conf("25"));
            if (Session["tr_type"].ToString() == "11")
            {
                hf_item_price.Set("cbVal", get_sys_conf("15"));
            }
            hf_tax_id.Set("cbVal", get_def_tax());
        }
    }
    /// <summary>
    /// Runs before Page_Load; the shared grid setup is applied first, then focused rows are turned
    /// off for this grid.
    /// </summary>
    protected void Page_Init(
   object sender,
   EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, "", false);
        ASPxGridView1.SettingsBehavior.AllowFocusedRow = false;
    }
    #endregion
    #region functions
    /// <summary>
    /// Stages the open quantities of a tr_type 42 bill from bills3 as lines of the current session.
    /// The inner query subtracts the branch's net movement from each ordered quantity: types
    /// starting with 2 add, types starting with 1 subtract, type 3 subtracts from the source branch
    /// and adds to the target, and type 4 adds for adj_id 2 or 4 and subtracts otherwise. Example:
    /// qty_pr 10, u_val 1, c_val 1 and a type-2 receipt of 4 give item_qty 10 - 4 = 6. Items with
    /// no movement fall back to qty_pr*u_val*c_val.
    /// </summary>
    public void get_item_order_balance_insert(string tr_id_, string br_id_, string comp_id_, string session_id_, string user_id_)
    {
        string sql6 = @"insert into items_temp  (session_id,user_id,item_id,item_type_id  ,qty,qty_t, price,curr_id,remark,unit_id,u_val,base_unit,qty_pr ) select  
'" + session_id_ + "','" + user_id_ + @"',a.item_id,a.item_type_id  ,COALESCE(b.item_qty,a.qty_pr*a.u_val*a.c_val)  qty,COALESCE(b.item_qty,a.qty_pr*a.u_val*a.c_val)   qty_t, COALESCE(b.cost_price,a.cost_price) price,
COALESCE(b.curr_id,a.curr_id_) curr_id ,COALESCE(b.remarks,a.remark) remarks ,a.unit_id,a.u_val,a.base_unit, COALESCE(b.item_qty,a.qty_pr*a.u_val*a.c_val)  qty_pr  
from  (select a.*,b.curr_id curr_id_ from bill_transactions3_v a,bills3 b   where a.bill_id=b.id and b.id= " + tr_id_ +
            @" and comp_id=" + comp_id_ + @" and b.tr_type=42 ) 
a left join (" +
            @"select  d.id item_id,d.item_type_id,c.name _id,d.name item_name , f. qty_pr- round(sum(case when substring(a.tr_type::text,1,1)='2' and a.is_back=0 then b.qty_pr*b.u_val*b.c_val  
when a.tr_type=2 and a.is_back=1 then b.qty_pr*-1*b.u_val*b.c_val 
when substring(a.tr_type::text,1,1)='1' and a.is_back=0 then b.qty_pr*-1*b.u_val*b.c_val when a.tr_type=1 and a.is_back=1 then b.qty_pr*b.u_val*b.c_val
when substring(a.tr_type::text,1,1)='3' and a.is_back=0 and c.id=a.br_id then b.qty_pr*-1*b.u_val*b.c_val 
when a.tr_type=4 and a.adj_id in(2,4) and c.id=a.br_id then b.qty_pr*b.u_val*b.c_val 
when a.tr_type=4 and a.adj_id not in(2,4) and c.id=a.br_id then b.qty_pr*-1*b.u_val*b.c_val 
when substring(a.tr_type::text,1,1)='3' and a.is_back=0 and c.id=a.to_br_id then b.qty_pr*b.u_val*b.c_val else 0 
end )::numeric,2)*f.u_val*f.c_val  as item_qty,h.curr_id,'' remarks,f.unit_id,f.u_val,f.base_unit,f.cost_price from bills a,bill_transactions_v b,branches c,items d 
,bill_transactions3_v f,bills3 h
where a.id=b.bill_id  and (c.id=a.br_id or c.id=a.to_br_id)  and b.item_id=d.id
and f.item_id=d.id and f.bill_id=h.id and h.tr_type=42
and c.id= " + br_id_ + @" and c.comp_id= " + comp_id_ +
@" and h.id=" + tr_id_ + @" and h.comp_id=" + comp_id_ +
@" and c.comp_id=h.comp_id 
 group by c.name,d.name,d.id ,d.item_type_id,f.item_id,h.curr_id,f.unit_id,f.u_val,f.c_val,f.base_unit,f.qty_pr,f.cost_price) b on (a.item_id=b.item_id ) 
  where COALESCE(b.item_qty,a.qty_pr)  >0 ";
        // This method uses the define_db3 connection, unlike the rest of the control, which uses
        // define_db.
        fun d1 = define_db3();

        // The affected-row count decides whether the grid is rebound; if no rows had a positive
        // open quantity, the where clause inserts nothing and the grid stays as it is.
        int val1 = d1.excute_query_update_del(sql6);
        if (val1 > 0)
        {

            refresh_gv();
        }

    }
    /// <summary>
    /// Starts get_params on a new thread and returns at once, so the Session values it writes may
    /// arrive after the code that follows.
    /// </summary>
    void get_params_thread()
    {
        ThreadStart job = new ThreadStart(get_params);
        Thread thread = new Thread(job);
        thread.Start();
    }
    /// <summary>
    /// Reads every sys_conf row and copies the value_ of ids 7, 13, 15, 16, 17 and 25 into
    /// Session["param_N"] as strings. An id with no row leaves its Session key as it was, and a
    /// null table leaves all of them unchanged; dt_param keeps the full table for the instance.
    /// </summary>
    void get_params()
    {
        

        fun d = define_db();
        dt_param = d.Get_Data("select id,value_ from sys_conf");
        if (dt_param != null)
        {
            DataRow[] result = dt_param.Select("id = 7");
            if (result.Length != 0)
            {
                Session["param_7"] = result[0]["value_"].ToString();
            }
            result = dt_param.Select("id = 13");
            if (result.Length != 0)
            {
                Session["param_13"] = result[0]["value_"].ToString();
            }
            result = dt_param.Select("id = 15");
            if (result.Length != 0)
            {
                Session["param_15"] = result[0]["value_"].ToString();
            }
            result = dt_param.Select("id = 16");
            if (result.Length != 0)
            {
                Session["param_16"] = result[0]["value_"].ToString();
            }
            result = dt_param.Select("id = 17");
            if (result.Length != 0)
            {
                Session["param_17"] = result[0]["value_"].ToString();
            }
            result = dt_param.Select("id = 25");
            if (result.Length != 0)
            {
                Session["param_25"] = result[0]["value_"].ToString();
            }
        }
    }
    /// <summary>
    /// With tracing on, a call from Page_Load with true writes text such as
    /// Entering:Page_Load#12:5:300, meaning minute, second and millisecond without zero padding.
    /// </summary>
    void writeTrace(bool enteringFunction)
    {
        // If tracing is not turned on, leave quietly
        if (!Trace.IsEnabled)
            return;

        // Get information about this method
        string callingMethodName = "Undetermined method";
        string enterString = enteringFunction ? "Entering" : "Exiting";

        // Create a StackTrace object to evaluate the stack frames
        try
        {
            StackTrace stackTrace = new StackTrace();

            // The zeroth stack frame belongs to this method, 
            // so we grab the first frame, which belongs
            // to the calling method.

            StackFrame theCallingFrame = stackTrace.GetFrame(1);
            MethodBase theCallingMethod = theCallingFrame.GetMethod();
            callingMethodName = theCallingMethod.Name;
        }
        catch (Exception)
        {
            // Didn't work, but no worries
        }
        // Write the trace so we know when the function was 
        // entered and what method called the function.

        Trace.Write(enterString + ":" + callingMethodName + "#" + DateTime.Now.Minute + ":" + DateTime.Now.Second + ":" + DateTime.Now.Millisecond);
    }
    /// <summary>
    /// Skipped during grid callbacks; type "21" requires permission 28 and every other type
    /// requires 29. Session["tr_type"] must be set, or ToString throws.
    /// </summary>
    void check_permissions()
    {
        if (ASPxGridView1.IsCallback)
        {
            return;
        }
        else
        {
            if (Session["tr_type"].ToString() == "21")
            {
                VerifyPermission(28);
            }
            else
            {
                VerifyPermission(29);
            }
        }
    }
    /// <summary>
    /// Runs check_permissions on a separate thread and does not wait for it.
    /// </summary>
    void check_permissions_thread()
    {

        ThreadStart job = new ThreadStart(check_permissions);
        Thread thread = new Thread(job);
        thread.Start();
    }
    /// <summary>
    /// The worker thread is joined right away, so the call blocks like a direct call and
    /// Session["item_balance"] is ready when it returns.
    /// </summary>
    void item_qty_thread()
    {
        ThreadStart job = new ThreadStart(update_item_qty);
        Thread thread = new Thread(job);
        thread.Start();
        thread.Join();
    }
    /// <summary>
    /// Rebuilds the item calculation data, then asks for balances for the edited bill id (0 for a
    /// new bill), the selected branch and the current type, with the last flag true when sys_conf
    /// 25 is "1". The DataTable stored in Session["item_balance"] is read by RowValidating through
    /// its item_name, br_id, item_date and item_qty columns. br_name.Value and tr_type must parse
    /// as integers.
    /// </summary>
    private void update_item_qty()
    {
        fun d = define_db();
        d.recreate_items_calc();
        int tr_id_ = 0;
        if (Session["adj2_tr_id"] != null && Session["adj2_tr_id"].ToString() != "")
        {
            tr_id_ = int.Parse(Session["adj2_tr_id"].ToString());
        }

        Session["item_balance"] = d.update_item_qty_balance(tr_id_, 0, int.Parse(br_name.Value.ToString()), int.Parse(Session["tr_type"].ToString()), false, false, Session["user_id"].ToString(), Session["session_id"].ToString(), get_sys_conf("25") == "1");
    }
    /// <summary>
    /// Fire-and-forget version of update_items_calc; reset_fields uses it when param_13 is "0".
    /// </summary>
    void update_items_calc_thread()
    {

        ThreadStart job = new ThreadStart(update_items_calc);
        Thread thread = new Thread(job);
        thread.Start();
    }
    void update_items_calc()
    {

        fun d = define_db();
        d.recreate_items_calc();
    }
    /// <summary>
    /// b true means an existing bill is shown. Default visibility is set first and then narrowed by
    /// page permissions: edit mode shows add only with pageEdit, delete only with pageDelete and
    /// allow_edit_bill(11), and print only with pageView; new mode shows add only with pageAdd.
    /// Errors finding header controls are swallowed, but hf_opt is still set afterwards.
    /// </summary>
    public void hide_controls(bool b)
    {
        try
        {
            ((ASPxButton)get_uc_control("header_bill", "btn_add") as ASPxButton).ClientVisible = true;
            ((ASPxButton)get_uc_control("header_bill", "btn_delete") as ASPxButton).ClientVisible = b;
            ((ASPxButton)get_uc_control("header_print", "btn_add") as ASPxButton).ClientVisible = b;
            ((ASPxButton)get_uc_control("header_bill", "btn_info") as ASPxButton).ClientVisible = b;
            ((ASPxButton)get_uc_control("header_bill", "btn_add") as ASPxButton).UseSubmitBehavior = false;
            ((ASPxButton)get_uc_control("header_bill", "btn_delete") as ASPxButton).UseSubmitBehavior = false;
            ((ASPxButton)get_uc_control("header_bill", "btn_print") as ASPxButton).UseSubmitBehavior = false;
            if (b)
            {
                remarks.Focus();
            }

            if (b)
            {
                ((ASPxButton)get_uc_control("header_bill", "btn_add") as ASPxButton).ClientVisible = pageEdit;
                ((ASPxButton)get_uc_control("header_bill", "btn_delete") as ASPxButton).ClientVisible = pageDelete;
                ((ASPxButton)get_uc_control("header_bill", "btn_print") as ASPxButton).ClientVisible = pageView;
                // Delete is hidden when allow_edit_bill(11) refuses, even if pageDelete is
                // granted.
                if (pageDelete)
                {
                    ((ASPxButton)get_uc_control("header_bill", "btn_delete") as ASPxButton).ClientVisible = allow_edit_bill(11);
                }


            }
            else
            {
                ((ASPxButton)get_uc_control("header_bill", "btn_add") as ASPxButton).ClientVisible = pageAdd;



            }
        }
        catch
        {

        }

        // bill_save reads this value: "2" updates the bill in Session["adj2_tr_id"], while "1"
        // inserts a new bill.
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
    /// Removes only this session's staged lines whose user_id passes the database check_user
    /// function for the current user.
    /// </summary>
    void reset_table()
    {
        fun dd = define_db();
        string sql1 = string.Format("delete from items_temp where check_user(user_id,{0}) and session_id='{1}' ", user_id, Session["session_id"]);

        dd.excute_query_update_del(sql1);

    }
    /// <summary>
    /// Only builds the statement, with quotes doubled in the remark and bill id. It fills remarks
    /// only on tr_p_temps rows whose remarks are empty, for this user, session and p_id; update_row
    /// runs it after a successful line change.
    /// </summary>
    string update_p_remarks()
    {
        string sql1 = string.Format("update tr_p_temps set remarks='" + remarks.Text?.Replace("'", "''") + "' where (remarks is null or remarks='') and user_id={0} and session_id='{1}' and p_id='" + tr_id.Text?.Replace("'", "''") + "' ", user_id, Session["session_id"]);
        return sql1;
    }
    /// <summary>
    /// reset_table and the first statement clear the same staged lines, and then the bill's stored
    /// lines are inserted; the delete and insert run in one transaction.
    /// </summary>
    void get_temp_TRS(string session_id, string comp_id_, string user_id_, string tr_id_)
    {
        reset_table();
        fun d = define_db();
        string sql1 = string.Format("delete from items_temp where  session_id='{1}' " +
            "and check_user(user_id,{2}) ", tr_id_, session_id, user_id_);

        // The staged price is cost_price + sls_u_price of each stored line, and bill_save later
        // writes the staged price back into cost_price.
        string sql2 = string.Format(@"
insert into items_temp(item_id,item_type_id,qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,
base_unit,tax_id,t_val,discount_id,d_val,u_cost2,e_date,session_id,user_id)
             select item_id,item_type_id,qty,qty_t,qty_pr,cost_price+sls_u_price,curr_id,remark,unit_id,u_val,
base_unit,tax_id,t_val,discount_id,d_val,u_cost2,e_date,'{2}','{3}'
             from bill_transactions 
where bill_id={0}  ", tr_id_, comp_id_, session_id, user_id_);
        d.ExecuteTransaction(new string[] { sql1, sql2 });
    }
    /// <summary>
    /// Only makes sure settings are loaded when param_17 is missing from Session.
    /// </summary>
    void set_default_bill_type()
    {
        if (Session["param_17"] == null)
        {
            get_params();
        }
        

    }
    /// <summary>
    /// isNew clears the edited bill and its staged lines and fills default header values. Both
    /// modes then set toolbar and title, and a new bill gets the next document number. tr_type must
    /// be assigned before set_doc_no, because its max query filters by that type.
    /// </summary>
    void reset_fields(bool isNew)
    {

        if (isNew)
        {
            Session["adj2_tr_id"] = "";
            reset_table();
        }
        hide_controls(!isNew);
        fun d = define_db();
       
        h_comp_id.Text = comp_id;
        // The default cost field is the name of customer -24 for this company; bill_save also
        // falls back to id -24 when cost_id has no value.
        if (cost_id.Text.Length == 0 & isNew)
        {
            cost_id.Text = d.excute_query("select name from customers where id=-24 and comp_id=" + comp_id);
        }
        if (isNew)
        {
            date_.Value = date_.Value == null ? DateTime.Now.Date : date_.Value;
            curr.Value = curr.Value == null ? 0 : curr.Value;
            date_.Value = date_.Value == null ? DateTime.Now.Date : date_.Value;
            remarks.Text = "";
            tr_id.Text = "";
            cus_name.Value = "";
            // Defaults to the user's branch; int.Parse throws if Session["br_id"] is not numeric.
            br_name.Value = br_name.Value == null ? int.Parse(br_id) : br_name.Value;
            if (doc_ref_no.Text.ToString().Length == 0)
            {
                doc_ref_no.Focus();
            }
            // "1" is a fixed-amount type in GetTotalSummaryValue3 and update_doc_total, since only
            // "0" is treated as a percentage.
            discount_type.Value = discount_type.Value == null ? "1" : discount_type.Value;
            discount.Text = "";
            cost2.Text = "";


        }
        if (doc_ref_no.Text.ToString().Length == 0)
        {
            doc_ref_no.Focus();
        }

        // A new bill takes its type from "t", parsed as an int, so non-numeric text throws;
        // without "t" the type is 1. The value is stored as an int here, but every reader compares
        // via ToString.
        if (isNew)
        {
            set_default_bill_type();
            if (Request.QueryString["t"] != null)
            {
                Session["tr_type"] = int.Parse(Request.QueryString["t"]);
            }
            else
            {
                Session["tr_type"] = 1;
            }
        }
        update_title();
        if (isNew)
        {
            set_doc_no(isNew);
        }
        // When param_13 is "0", item calculations are refreshed in the background; a missing
        // sys_conf 13 row leaves the key null and ToString throws.
        if (Session["param_13"] == null)
        {
            get_params();
        }

        if (Session["param_13"].ToString() == "0")
        {
            update_items_calc_thread();
        }
        // The first argument is true for a new bill or whenever no bill is being edited.
        if (allow_edit_bill(11))
        {
            hide_curr_price_bill(isNew || !edited_bill(), curr, date_, tr_id.Text);
        }

    }
    /// <summary>
    /// The filter has its quotes doubled and goes into {1}, matching as a substring of the
    /// concatenated phone, acc_id and acc_name. Example: phone 0551, acc_id 7 and name X give
    /// 05517X, which matches the filters 055, 17 and 7X, since matches can cross field boundaries.
    /// </summary>
    protected void ASPxComboBox_OnItemsRequestedByFilterCondition_SQL(object source, ListEditItemsRequestedByFilterConditionEventArgs e)
    {
        fun d = define_db();
        get_user_info();
        if (comp_id == null)
            return;

        string sql = string.Format(sql_search + " where (a.phone||a.acc_id::text||a.acc_name) like '%{1}%'", comp_id, e.Filter?.Replace("'", "''"));

        DataTable dt = d.Get_Data(sql);
        this.cus_name.DataSource = dt;
      
        this.cus_name.DataBind();
    }
    protected void ASPxComboBox_OnItemRequestedByValue_SQL(object source, ListEditItemRequestedByValueEventArgs e)
    {

    }
    /// <summary>
    /// Binds the full customer list of the company, with no filter.
    /// </summary>
    void populate_search_data()
    {
        fun d = define_db();
        CustomUserManager manager = Context.GetOwinContext().GetUserManager<CustomUserManager>();
        if (comp_id == null)
            return;
        string sql = string.Format(sql_search, comp_id);
        DataTable dt = d.Get_Data(sql);
        this.cus_name.DataSource = dt;
       
        this.cus_name.DataBind();
    }

    /// <summary>
    /// The next number is the highest numeric bill_no2 plus one for this company and type; COALESCE
    /// counts a null bill_no2 as 0. Example: existing 5 and 9 give 10. No matching bills gives an
    /// empty result, and the text becomes "1".
    /// </summary>
    void set_doc_no(bool force_update)
    {

        fun d = define_db();
        string doc_no_ = d.excute_query(string.Format("select max(COALESCE(bill_no2,0)::numeric)+1  from bills where comp_id={0} and tr_type={1}", comp_id, Session["tr_type"]));
        doc_ref_no.Text = doc_no_ != null && doc_no_.Length > 0 ? doc_no_ : "1";
    }
    /// <summary>
    /// Returns 0 without writing when editing is refused, when item, unit, qty or price is missing,
    /// or when item_id or tax_id is not an integer; a missing tax_id becomes "" and fails TryParse.
    /// qty and price are stored as absolute values. The unit column holds a unit name, which is
    /// resolved through the units table.
    /// </summary>
    int insert_row(OrderedDictionary NewValues)
    {
        if (!allow_edit_bill(11))
        {
            return 0;
        }
        if (NewValues["item_id"] == null || NewValues["unit_id"] == null || NewValues["qty"] == null || NewValues["item_price"] == null)
        {
            return 0;
        }
        int item_id_, tax_id_;
        if (!int.TryParse(NewValues["item_id"].ToString(), out item_id_) || !int.TryParse(Convert.ToString(NewValues["tax_id"]), out tax_id_))
        {
            return 0;
        }
        fun d = define_db();

        // Each slot index must match the {n} placeholders of the insert below; slot 13 starts null
        // and becomes either a SQL date('yyyy-MM-dd') expression or the literal null.
        object[] obj = { item_id_, NewValues["unit_id"].ToString().Replace("'", "''"), Math.Abs(double.Parse(NewValues["qty"].ToString())), Math.Abs(double.Parse((NewValues["item_price"].ToString()))), NewValues["remark"]?.ToString().Replace("'", "''"), tax_id_, NewValues["item_total"], comp_id, null, null, user_id, Session["session_id"], curr.Value, null, null, null };
        if (Session["tr_type"].ToString() == "21")
        {
            // Receipts take e_date and issues take item_date; for other types slot 13 stays null,
            // which string.Format renders as empty text.
            obj[13] = (NewValues["e_date"] == null || NewValues["e_date"].ToString().Length == 0) ? "null" : "date('" + Convert.ToDateTime(NewValues["e_date"]).ToString("yyyy-MM-dd") + "')";
        }
        else if (Session["tr_type"].ToString() == "11")
        {
            obj[13] = (NewValues["item_date"] == null || NewValues["item_date"].ToString().Length == 0) ? "null" : "date('" + Convert.ToDateTime(NewValues["item_date"]).ToString("yyyy-MM-dd") + "')";
        }

        // The single qty value fills qty, qty_t and qty_pr, while price and t_val are computed in
        // the database by get_item_base_price and get_tax_value from qty*price.
        String sql1 = string.Format(@"insert into items_temp(item_id,item_type_id,qty,qty_t,price,curr_id,remark,unit_id,u_val,
base_unit,qty_pr,tax_id,t_val,e_date,
user_id,session_id)
            values('{0}',(select item_type_id from items where id='{0}'),'{2}','{2}',
get_item_base_price({0},'{1}',{3})
,'{12}','{4}',(select id from units where name='{1}')
            ,(select u_val from unit_item where item_id='{0}' and unit_id=(select id from units where name='{1}')),
(select unit_id from items where id={0}),{2},{5},
get_tax_value({5},{2}*{3}),{13},
{10},'{11}')", obj);

        int count = d.excute_query_update_del(sql1);
        return count;
    }
    /// <summary>
    /// Same guards as insert_row. The grid key Keys["id"] goes into slot 16 and is matched against
    /// no_, and the e_date expression sits in slot 18.
    /// </summary>
    int update_row(OrderedDictionary NewValues, OrderedDictionary Keys)
    {
        if (!allow_edit_bill(11))
        {
            return 0;
        }
        if (NewValues["item_id"] == null || NewValues["unit_id"] == null || NewValues["qty"] == null || NewValues["item_price"] == null)
        {
            return 0;
        }
        int item_id_, tax_id_;
        if (!int.TryParse(NewValues["item_id"].ToString(), out item_id_) || !int.TryParse(Convert.ToString(NewValues["tax_id"]), out tax_id_))
        {
            return 0;
        }
        fun d = define_db();

        object[] obj = { item_id_, NewValues["unit_id"].ToString().Replace("'", "''"), Math.Abs(double.Parse(NewValues["qty"].ToString())), Math.Abs(double.Parse((NewValues["item_price"].ToString()))), NewValues["remark"]?.ToString().Replace("'", "''"), tax_id_, NewValues["item_total"], comp_id, null, null, user_id, Session["session_id"], curr.Value, null, null, null, Keys["id"]?.ToString().Replace("'", "''"), NewValues["selected"], null, null };
        if (Session["tr_type"].ToString() == "21")
        {
            obj[18] = (NewValues["e_date"] == null || NewValues["e_date"].ToString().Length == 0) ? "null" : "date('" + Convert.ToDateTime(NewValues["e_date"]).ToString("yyyy-MM-dd") + "')";
        }
        else if (Session["tr_type"].ToString() == "11")
        {
            obj[18] = (NewValues["item_date"] == null || NewValues["item_date"].ToString().Length == 0) ? "null" : "date('" + Convert.ToDateTime(NewValues["item_date"]).ToString("yyyy-MM-dd") + "')";
        }

        String sql1 = "";
        // A "selected" value of "0" removes the staged line instead of updating it.
        if (obj[17] != null && obj[17].ToString() == "0")
        {
            sql1 = string.Format(@"delete from items_temp where no_='{16}' and session_id='{11}' 
and user_id={10};", obj);
        }
        else
        {
            sql1 = string.Format(@"update items_temp set item_id='{0}',
item_type_id=(select item_type_id from items where id='{0}'),unit_id=(select id from units where name='{1}'),qty={2},qty_t={2},qty_pr={2},
price=get_item_base_price({0},'{1}',{3})
,remark='{4}',
u_val=(select u_val from unit_item where item_id={0} 
and unit_id=(select id from units where name='{1}')
)
,curr_id={12},
tax_id={5},t_val=get_tax_value({5},{2}*{3})
,e_date={18}
,user_id='{10}',session_id='{11}'

where no_='{16}' and session_id='{11}' and user_id={10};", obj);
        }
        // The remarks statement runs only when the line statement affected at least one row.
        string sql2 = update_p_remarks();
        int count = d.excute_query_update_del(sql1);
        if (count > 0) { d.excute_query_update_del(sql2); }

        return count;
    }
    /// <summary>
    /// Needs edit rights and a key; the statement deletes the staged line by no_, limited to this
    /// session and user, and returns the affected count.
    /// </summary>
    int delete_row(OrderedDictionary NewValues, OrderedDictionary Keys)
    {
        if (!allow_edit_bill(11))
        {
            return 0;
        }
        if (Keys["id"] == null)
        {
            return 0;
        }
        fun d = define_db();

        object[] obj = { null,null,null,null,null,null,null,null,null,null,user_id,Session["session_id"] ,NewValues["id"]?.ToString().Replace("'", "''")};
      


        String sql1 = string.Format(@"delete from  items_temp  where no_='{12}' and session_id='{11}'
        and user_id={10};", obj);

        int count = d.excute_query_update_del(sql1);
        return count;
    }
    /// <summary>
    /// Rebinding makes the grid reload from its data source and recompute the footer totals that
    /// the GetTotalSummaryValue methods read.
    /// </summary>
    void refresh_gv()
    {
        ASPxGridView1.DataBind();
    }
    #endregion
    #region account add




    protected void UserControlChild1_AccountAdded(object sender, EventArgs e)
    {

    }
    /// <summary>
    /// Changes the header add button's text to "focus"; a missing control is ignored.
    /// </summary>
    public void ListnerMethod(String message)
    {
        try
        {
            ((ASPxButton)get_uc_control("header_bill", "btn_add") as ASPxButton).Text = "focus";

        }
        catch { }
    }
    /// <summary>
    /// Depth-first search: a direct FindControl on the parent first, then each child in order,
    /// returning the first match or null.
    /// </summary>
    public Control FindControlDeep(Control parent, string id)
    {
        Control child = parent.FindControl(id);

        if (child == null)
        {
            for (int i = 0; i < parent.Controls.Count; i++)
            {
                child = FindControlDeep(parent.Controls[i], id);
                if (child != null)
                    break;
            }
        }
        return child;
    }
    /// <summary>
    /// Tells the client, through cp_add_account, which typed customer name has no account.
    /// </summary>
    void add_account_screen(string acc_name_add)
    {
        get_user_info();
        ASPxCallbackPanel1.JSProperties["cp_add_account"] = acc_name_add;
        ASPxCallbackPanel1.JSProperties["cp_comp_id"] = comp_id;
    }
    /// <summary>
    /// Empty text is ignored; otherwise the client receives the unknown item text in cp_add_item.
    /// </summary>
    void add_item_screen(string doc_ref_no_add)
    {
        if (doc_ref_no_add.Length == 0)
        {
            return;
        }
        ASPxCallbackPanel1.JSProperties["cp_add_item"] = doc_ref_no_add;
        ASPxCallbackPanel1.JSProperties["cp_comp_id"] = comp_id;
    }
    /// <summary>
    /// The base currency "0" needs no price; for other currencies the client receives the currency
    /// text and the bill date.
    /// </summary>
    void add_currency_price()
    {
        if (curr.Value.ToString() == "0")
        {
            return;
        }
        ASPxCallbackPanel1.JSProperties["cp_add_curr"] = curr.Text;
        ASPxCallbackPanel1.JSProperties["cp_comp_id"] = comp_id;
        ASPxCallbackPanel1.JSProperties["cp_add_curr_date"] = date_.Text;
    }

    #endregion
    #region gridview events
    protected void ASPxGridView1_RowDeleted(object sender, DevExpress.Web.Data.ASPxDataDeletedEventArgs e)
    {
        refresh_gv();
    }

    /// <summary>
    /// A null type or "11" gets one header title and every other type gets the other; a missing
    /// header label is ignored.
    /// </summary>
    void update_title()
    {
        try
        {

            if (Session["tr_type"] == null || Session["tr_type"].ToString() == "11")

            {
                (get_uc_control("header_bill", "bill_title") as ASPxLabel).Text = "صرف مخزني";
            }
            else
            {
                (get_uc_control("header_bill", "bill_title") as ASPxLabel).Text = "توريد مخزني"; ;
            }
        }
        catch { }
    }
    /// <summary>
    /// Writes currency, discount type, per-line discount and other cost into every staged line of
    /// this session and user. Type "0" passes the full discount value to get_disc_value for each
    /// line; other types split it evenly. Example: discount 30, type 1 and 3 staged lines give 10
    /// per line. Other cost is always split evenly with type 1. The grid rebinds when any line
    /// changed.
    /// </summary>
    void update_doc_total(bool new_p_id)
    {
        fun d = define_db();
        String sql1 = "";
        // Negative input is made positive; non-numeric text throws a FormatException.
        double double_discount = Math.Abs(double.Parse(discount.Text.Length == 0 ? "0" : discount.Text));
        double double_cost2 = Math.Abs(double.Parse(cost2.Text.Length == 0 ? "0" : cost2.Text));
        sql1 = string.Format(@"update items_temp set  curr_id='" + curr.Value?.ToString() +
         "',discount_id='" + discount_type.Value + "',d_val=" + (discount_type.Value.ToString() == "0" ?
         "get_disc_value(" + discount_type.Value + ", " + double_discount.ToString() + ", (qty * price * u_val)::numeric)" :
         "get_disc_value(" + discount_type.Value + ", " + double_discount.ToString() +
         "/(select count(*)::numeric from items_temp where session_id='{0}' and user_id={1}), (qty * price * u_val)::numeric)")
         + ",u_cost2=get_disc_value(1, " + double_cost2.ToString() +
         "/(select count(*)::numeric from items_temp where session_id='{0}' and user_id={1}), (qty * price * u_val)::numeric)" +
        "   where session_id='{0}' and user_id={1}", Session["session_id"], user_id);

        int count_temp = d.excute_query_update_del(sql1);

        if (count_temp > 0)
        {
            refresh_gv();
        }
    }
    /// <summary>
    /// Guards run in order: license, which redirects, then a non-empty grid, then edit rights. Then
    /// the bill header is updated or inserted and the staged lines are copied into
    /// bill_transactions. reset chooses between starting a fresh bill and staying on the saved one.
    /// </summary>
    void bill_save(bool reset)
    {
        fun d = define_db();
        if (!d.check_lisence())
        {
            ASPxWebControl.RedirectOnCallback("/pages/contact_us.aspx");
            return;
        }
        if (ASPxGridView1.VisibleRowCount == 0)
        {
            return;
        }
        if (!allow_edit_bill(11))
        {
            return;
        }


        // Slot map used by the SQL below: 0 bill id text, 1 net total, 2 remarks, 3 document
        // number, 4 date text, 8 session, 9 and 11 user, 10 company, 12 type, 13 absolute tax sum,
        // 14 discount type, 15 discount amount, 16 customer, 17 currency, 18 branch, 21 bill id,
        // 22 customer text, 23 other cost, 25 cost id, 26 raw discount.
        object[] obj = { tr_id.Text,
                       GetTotalSummaryValue_total(), remarks.Text?.Replace("'", "''"), doc_ref_no.Text?.Replace("'", "''"), date_.Text?.Replace("'", "''"), null, null, null, Session["session_id"],user_id,comp_id,user_id,Session["tr_type"]
,Math.Abs(double.Parse(GetTotalSummaryValue2().ToString()))
,discount_type.Value,GetTotalSummaryValue3()
,cus_name.Value,curr.Value,br_name.Value,null,null,null,cus_name.Text?.Replace("'", "''"),cost2.Text.Length == 0? "0":cost2.Text,null,cost_id.Value,discount.Text.Length == 0? "0":discount.Text
            };
        // A missing cost id uses -24, the same customer whose name reset_fields shows by default.
        if (obj[25] == null)
        {
            obj[25] = -24;
        }

        int count_bill = 0;
        // The update path requires hf_opt "2" and an edited bill id. The header is updated, all
        // its lines are deleted and then rewritten from items_temp in one transaction. Without
        // pageEdit, or for types other than 11 and 21, nothing runs, count_bill stays 0 and the
        // client gets cp_error.
        if (hf_opt.Get("cbVal").ToString() == "2" && Session["adj2_tr_id"] != null && Session["adj2_tr_id"].ToString() != "")
        {
            obj[21] = Session["adj2_tr_id"];
            if (Session["tr_type"].ToString() == "21" || Session["tr_type"].ToString() == "11")
            {
                string sql1 = string.Format(@"update bills set date_=date('{4}')
,amount={1},discount_id={14},d_amount={15},d_val={26},tax_amount={13},cost2={23}
,cus_id={16},tran_status=2,bill_type=2,
bill_no2='{3}',remarks='{2}',curr_id={17},br_id={18},
user_id={11} ,param2='{22}',cost_id={25}
where id={21}", obj);
                string sql2 = string.Format(@"delete from bill_transactions where bill_id={21}", obj);


                string sql3 = "";
                sql3 = string.Format(@"insert into bill_transactions(bill_id,item_id,item_type_id,
qty,qty_t,qty_pr,cost_price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val,u_cost2,e_date)
select {21},item_id,item_type_id,
qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val,u_cost2,e_date
 from items_temp where session_id='{8}' and user_id='{9}' ", obj);

                if (pageEdit)
                {
                    count_bill = d.ExecuteTransaction(new string[] { sql1, sql2, sql3 });
                }
            }
        }
        else
        {
            // Inserting needs pageAdd; otherwise the user is sent to login and nothing is written.
            if (!pageAdd)
            {
                redirect_login();
                return;
            }
            // The new id is the highest id over all bills plus one, or 1 for an empty table.
            // Example: max 41 gives 42. It is read before the insert transaction runs.
            obj[21] = d.excute_query("select COALESCE(max(id),0) +1  from bills ");
            string sql1 = string.Format(@"insert into bills(id,tr_type,date_,amount,discount_id
,d_amount,d_val,tax_amount,cus_id,tran_status,bill_type,
bill_no2,remarks,curr_id,br_id,comp_id,user_id,r_user_id,param2,cost2,cost_id
)
values({21},{12},date('{4}'),{1},{14},{15},{26},{13}
,{16},'2',2,'{3}','{2}',{17},{18},{10},{11},{11},'{22}',{23},{25}

)", obj);
            string sql2 = "";
            if (Session["tr_type"].ToString() == "21" || Session["tr_type"].ToString() == "11")
            {
                sql2 = string.Format(@"insert into bill_transactions(bill_id,item_id,item_type_id,
qty,qty_t,qty_pr,cost_price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val,u_cost2,e_date)
select {21},item_id,item_type_id,
qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val,u_cost2,e_date
 from items_temp where session_id='{8}' and user_id='{9}' ", obj);
            }

            count_bill = d.ExecuteTransaction(new string[] { sql1, sql2 });
        }

        // The follow-up statement assigns cost2 and d_amount to themselves, leaving the values as
        // they are; it runs only when other cost or discount is non-zero.
        if (count_bill > 0)
        {
            if (obj[23].ToString() != "0" || obj[15].ToString() != "0")
            {
                d.ExecuteTransaction(new string[] { "update bills set cost2=cost2,d_amount=d_amount where id=" + obj[21] });
            }
            ((Dictionary<string, object>)ASPxCallbackPanel1.JSProperties)["cp_bill_succ"] = true;
            // reset true: Session["p_tr_id"] keeps the saved id, the form is cleared for a new
            // bill and balances are recomputed. reset false: the saved bill becomes the edited
            // bill.
            if (reset)
            {
                check_item_price_edit();
                Session["p_tr_id"] = obj[21];
                tr_id.Text = "";
                hf_tr_id.Set("cbVal", null);
                ASPxFormLayout1.DataBind();
                reset_fields(true);
                item_qty_thread();
            }
            else
            {
                Session["adj2_tr_id"] = obj[21];
                tr_id.Text = Session["adj2_tr_id"].ToString();
                ASPxFormLayout1.DataBind();
                reset_fields(false);
            }
            refresh_gv();



        }
        else
        {
            ((Dictionary<string, object>)ASPxCallbackPanel1.JSProperties)["cp_error"] = true;
        }

        // A prevPage entry in Context.Items redirects the callback after the save, whether it
        // succeeded or failed.
        if (Context.Items["prevPage"] != null)
        {
            ASPxWebControl.RedirectOnCallback(Context.Items["prevPage"].ToString());
        }
    }
    /// <summary>
    /// Needs a license, a non-empty grid, pageDelete and a numeric bill id. Lines and then the
    /// header are deleted in one transaction, both limited to this company, type and a check_user
    /// match on r_user_id. The form resets only when the bill row is really gone.
    /// </summary>
    void bill_delete()
    {
        fun d = define_db();
        if (!d.check_lisence())
        {
            ASPxWebControl.RedirectOnCallback("/pages/contact_us.aspx");
            return;
        }
        if (ASPxGridView1.VisibleRowCount == 0)
        {
            return;
        }
        if (!pageDelete)
        {
            redirect_login();
            return;
        }
        int tr_id_num;
        if (!int.TryParse(tr_id.Text, out tr_id_num))
        {
            return;
        }
        // Only slots 0 (id), 6 (type), 9 (user) and 10 (company) appear in the statements below.
        object[] obj = { tr_id_num,
                       GetTotalSummaryValue(), remarks.Text,doc_ref_no.Text ,date_.Text, "-3",Session["tr_type"],null,Session["session_id"],user_id,comp_id};
        string sql1 = string.Format(@"delete from bill_transactions 
where bill_id={0} and  
exists(select * from bills b where b.id=bill_transactions.bill_id and b.tr_type={6} and b.comp_id='{10}' and check_user(b.r_user_id,{9}))
", obj);
        string sql2 = string.Format(@"delete from bills 
where id={0} and comp_id='{10}'  and tr_type={6} and check_user(r_user_id,{9})
", obj);


        int count_bill = d.ExecuteTransaction(new string[] { sql1, sql2 });
        string count = d.excute_query("select count(*) from bills where id=" + obj[0]);
        if (count_bill > 0 && count.Equals("0"))
        {
            tr_id.Text = "";
            reset_fields(true);

            refresh_gv();
        }
    }
    /// <summary>
    /// The client's cp_info flag is set before saving; saving with reset false keeps the bill open.
    /// </summary>
    void bill_info()
    {
        if (ASPxGridView1.VisibleRowCount == 0)
        {
            return;
        }


        ((Dictionary<string, object>)ASPxCallbackPanel1.JSProperties)["cp_info"] = true;
        bill_save(false);



    }

    /// <summary>
    /// bill_save(false) ends in reset_fields(false), which sets hf_opt to "2", and tr_id already
    /// holds the saved id. So the check below passes, and p_tr_id becomes the saved bill before the
    /// client is redirected to print_bill.aspx.
    /// </summary>
    void print_bill()
    {
        if (ASPxGridView1.VisibleRowCount == 0)
        {
            return;
        }
        bill_save(false);
        if (hf_opt.Get("cbVal").ToString() == "2")
        {
            Session["p_tr_id"] = tr_id.Text;
        }
        ((Dictionary<string, object>)ASPxCallbackPanel1.JSProperties)["cp_redirect"] = true;
        ((Dictionary<string, object>)ASPxCallbackPanel1.JSProperties)["cp_redirect_url"] = "print_bill.aspx";
    }
    /// <summary>
    /// bill_save(true) stores the saved id in Session["p_tr_id"] and then calls reset_fields(true),
    /// which sets hf_opt to "1". So the check below is false and p_tr_id keeps the saved id instead
    /// of the cleared tr_id.
    /// </summary>
    void print_bill2()
    {
        if (ASPxGridView1.VisibleRowCount == 0)
        {
            return;
        }
        bill_save(true);
        if (hf_opt.Get("cbVal").ToString() == "2")
        {
            Session["p_tr_id"] = tr_id.Text;
        }
        ((Dictionary<string, object>)ASPxCallbackPanel1.JSProperties)["cp_redirect"] = true;
        ((Dictionary<string, object>)ASPxCallbackPanel1.JSProperties)["cp_redirect_url"] = "print_bill.aspx";
    }
    /// <summary>
    /// Dispatches client codes: -200 edit toolbar, -300 refresh keeping the bill, 1 save, -1
    /// delete, 2, 3, 11 and 14 recompute totals, 5 and 13 print, 6 start a new bill after the
    /// current one, 7 balances, 10 commit the grid edit, 16 currency visibility, 20 info. Any other
    /// non-numeric text is an item lookup. An empty parameter does nothing.
    /// </summary>
    protected void ASPxCallbackPanel1_Callback(object sender, CallbackEventArgsBase e)
    {

        get_user_info();
        if (e.Parameter.Length > 0)
        {
            if (e.Parameter.ToString().Equals("-200"))
            {
                hide_controls(true);
            }
            else if (e.Parameter.ToString().Equals("-300"))
            {
                reset_fields(false);
            }
            else if (e.Parameter.ToString().Equals("1"))
            {
                // Before saving, a non-base currency with no price on the bill date opens currency
                // price entry. Customer text that is not a number opens account creation if
                // unknown, or is resolved to its id if known. Only then is the bill saved.
                if (curr.Value.ToString() != "0" && check_curr_price_exist(curr.Value.ToString(), date_.Text.ToString()) == 0)
                {
                    add_currency_price();
                    return;
                }


                if (!is_number(cus_name.Value.ToString()))
                {
                    if (check_cus_exist(cus_name.Text, comp_id) == 0)
                    {
                        add_account_screen(cus_name.Text);
                        return;
                    }
                    else
                    {

                        cus_name.Value = get_cus_id(cus_name.Value.ToString(), comp_id);
                    }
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
                if (hf.Get("cbVal") != null)
                {
                    update_doc_total(false);

                }

            }
            else if (e.Parameter.ToString().Equals("4"))
            {

            }
            else if (e.Parameter.ToString().Equals("5"))
            {
                print_bill();
            }
            else if (e.Parameter.ToString().Equals("13"))
            {
                print_bill2();
            }
            else if (e.Parameter.ToString().Equals("6"))
            {
                // The current bill id must be copied into b_tr_id before reset_fields(true) clears
                // Session["adj2_tr_id"] and its staged lines.
                Session["b_tr_id"] = Session["adj2_tr_id"];
                hf_b_tr_id.Set("cbVal", Session["adj2_tr_id"].ToString());
                reset_fields(true);
                date_.Value = DateTime.Now.Date;
                item_qty_thread();

            }
            else if (e.Parameter.ToString().Equals("7"))
            {
                item_qty_thread();
            }
            else if (e.Parameter.ToString().Equals("10"))
            {
                ASPxGridView1.UpdateEdit();
            }
            else if (e.Parameter.ToString().Equals("11"))
            {
                // Totals are rewritten only when the client marks a change with hf_change "1".
                if (hf_change.Contains("cbVal") && hf_change.Get("cbVal").ToString() == "1")
                {
                    update_doc_total(false);

                }
                update_reset_amount();

            }
            else if (e.Parameter.ToString().Equals("12"))
            {

                update_reset_amount();
            }
            else if (e.Parameter.ToString().Equals("14"))
            {

                update_doc_total(false);

                if (edited_bill())
                {
                    hide_curr_price_bill(false, curr, date_, tr_id.Text);
                }
            }
            else if (e.Parameter.ToString().Equals("20"))
            {
                bill_info();
            }
            else if (e.Parameter.ToString().Equals("16"))
            {
                if (edited_bill())
                {
                    hide_curr_price_bill(false, curr, date_, tr_id.Text);
                }

            }
            else
            {
                // Non-numeric text with no matching item asks the client to create one; numbers
                // and known items fall through with no action.
                if (!is_number(e.Parameter.ToString()))
                {
                    if (check_item_exist(e.Parameter.ToString(), comp_id) == 0)
                    {
                        add_item_screen(e.Parameter.ToString());
                        return;
                    }

                }
            }
        }
    }

    private bool edited_bill()
    {
        // True only when a non-empty edited bill id and a transaction type are both in Session.
        return (Session["adj2_tr_id"] != null && Session["adj2_tr_id"].ToString() != "" && Session["tr_type"] != null && Session["adj2_tr_id"].ToString().Length > 0);
    }

    void update_reset_amount()
    {
        if (cost2.Text.Length == 0)
        {
            return;
        }

        double total = GetTotalSummaryValue_total();

    }

    #endregion
    protected void account_money_ButtonClick(object source, ButtonEditClickEventArgs e)
    {

    }
    /// <summary>
    /// Cancels the pending operation and closes the grid's edit form.
    /// </summary>
    protected void CancelEditing(System.ComponentModel.CancelEventArgs e)
    {
        e.Cancel = true;
        ASPxGridView1.CancelEdit();
    }

    /// <summary>
    /// Order matters. Deletes run first, then the handler stops if RowValidating set cpHasErrors,
    /// then inserts and updates run. Totals and balances are recomputed at the end. e.Handled stops
    /// the grid from also writing through its own data source.
    /// </summary>
    protected void ASPxGridView1_BatchUpdate(object sender, ASPxDataBatchUpdateEventArgs e)
    {

        get_user_info();
        bool CallbackCalled = false;
        fun d = define_db();
        ASPxGridView myGrid = sender as ASPxGridView;
        int count = 0;
        foreach (var args in e.DeleteValues)
        {
            count = delete_row(args.Values, args.Keys);
            ((Dictionary<string, object>)myGrid.JSProperties)["cpHasChnage"] = true;
        }
        // cpHasErrors is set by RowValidating in the same request; when true, inserts and updates
        // are skipped, but the deletes above have already run.
        if (((Dictionary<string, object>)myGrid.JSProperties).ContainsKey("cpHasErrors") && (bool)((Dictionary<string, object>)myGrid.JSProperties)["cpHasErrors"])
        {
            ((Dictionary<string, object>)myGrid.JSProperties)["cpHasErrors"] = true;
            e.Handled = true;
            return;
        }
        foreach (var args in e.InsertValues)
        {
            count = insert_row(args.NewValues);
            if (count > 0)
            {
                // After an accepted insert, the grid moves to its last page.
                ASPxGridView1.PageIndex = ASPxGridView1.PageCount - 1;
            }
            ((Dictionary<string, object>)myGrid.JSProperties)["cpHasChnage"] = true;
            CallbackCalled = true;

        }
        foreach (var args in e.UpdateValues)
        {
            count = update_row(args.NewValues, args.Keys);
            ((Dictionary<string, object>)myGrid.JSProperties)["cpHasChnage"] = true;

        }
        if (CallbackCalled)
        {
            ((Dictionary<string, object>)myGrid.JSProperties)["cpNew"] = true;
            CallbackCalled = false;
        }
        e.Handled = true;
        update_doc_total(false);
        item_qty_thread();
    }
    protected void OnInit_unit(object sender, EventArgs e)
    {

    }
    /// <summary>
    /// Null or non-integer values are ignored; otherwise the combo is rebound from its own data
    /// source.
    /// </summary>
    protected void OnItemRequestedByValue(
                object source,
                ListEditItemRequestedByValueEventArgs e)
    {


        int id;
        if (e.Value == null
            || !int.TryParse(e.Value.ToString(), out id))
            return;
        ASPxComboBox comboBox = source as ASPxComboBox;
        comboBox.DataBind();

    }
    /// <summary>
    /// When h_item_id holds a numeric item id, the unit list for that item is bound and h_item_id
    /// is set to -1, so the next request does not reuse it. Otherwise a parameter of the form
    /// -1|a|b with at least three parts fetches a price through get_item_price and sends it, along
    /// with a quantity of 10, to the client. That path requires Session["r_tr_id"].
    /// </summary>
    protected void OnItemsRequestedByFilterCondition(object source, ListEditItemsRequestedByFilterConditionEventArgs e)
    {
        ASPxComboBox comboBox = source as ASPxComboBox;
        int itemID = GetCurrentCountry();
        string currentParam = GetCurrentParam();
        if (itemID != -1)
        {
            h_item_id.Set("cbVal", "-1");
            SqlDataSource_units.SelectParameters["item_id"].DefaultValue = itemID.ToString();
            comboBox.DataSource = SqlDataSource_units;

            comboBox.DataBind();
        }
        else if (currentParam.Length > 0 && currentParam.Contains("|"))
        {
            hf.Set("cbVal", "-1");
            string[] p_array = currentParam.Split('|');
            if (p_array[0] == "-1" && p_array.Length > 2)
            {
                fun d = define_db();
                Session["b_tr_id"] = "0";
                double item_price_ = d.get_item_price(p_array[1], "0", int.Parse(Session["tr_type"].ToString()), false, Session["r_tr_id"].ToString(), int.Parse(Session["tr_type"].ToString()), p_array[2]);
                double qty_ = 10;

                comboBox.JSProperties["cpPrice"] = item_price_;

                comboBox.JSProperties["cpQty"] = qty_;
                ASPxHint1.Content = qty_.ToString();

                ASPxHint1.TargetSelector = "qty";
            }
        }
    }
    /// <summary>
    /// Returns the integer in h_item_id's cbVal, or -1 when it is missing or not numeric.
    /// </summary>
    int GetCurrentCountry()
    {
        object unit_item = null;
        if (h_item_id.TryGet("cbVal", out unit_item))
        {
            if (is_number(unit_item.ToString()))
                return Convert.ToInt32(unit_item);
            else

                return -1;
        }
        return -1;
    }
    /// <summary>
    /// Returns hf's cpVal as text, or an empty string when absent.
    /// </summary>
    string GetCurrentParam()
    {
        object unit_item = null;
        if (hf.TryGet("cpVal", out unit_item))
        {
            return unit_item.ToString();
        }
        return "";
    }
    /// <summary>
    /// -1 lets insert_row's integer tax check pass when the user never touches the tax column.
    /// </summary>
    protected void ASPxGridView1_InitNewRow(object sender, ASPxDataInitNewRowEventArgs e)
    {
        e.NewValues["tax_id"] = -1;


    }
    /// <summary>
    /// The non-batch update path writes the staged line directly.
    /// </summary>
    protected void ASPxGridView1_RowUpdating(object sender, ASPxDataUpdatingEventArgs e)
    {

        update_row(e.NewValues, e.Keys);

    }

    /// <summary>
    /// Unit and item_date editor errors are dropped and cpHasErrors is reset to false. A
    /// non-numeric item becomes an error with cpAddAccount and cpCusName flags. For issues (type
    /// 11) the quantity is checked against the stored balance, and when param_13 is "0" the price
    /// is checked against adjusted cost.
    /// </summary>
    protected void ASPxGridView1_RowValidating(object sender, ASPxDataValidationEventArgs e)
    {
        e.EditorPropertiesErrors.Remove(ASPxGridView1.Columns["unit_id"]);
        e.EditorPropertiesErrors.Remove(ASPxGridView1.Columns["item_date"]);

        fun d = define_db();
        ((Dictionary<string, object>)ASPxGridView1.JSProperties)["cpHasErrors"] = false;
        col_names.Clear();
        col_names.Add("item_id");
        col_names.Add("unit_id");
        col_names.Add("qty");
        col_names.Add("item_price");
        bool validate_col_values = true;

        if (!validate_col_values)
        {
            return;
        }
        if (e.NewValues["item_id"] == null || e.NewValues["unit_id"] == null)
        {

            return;
        }

        if (!is_number(e.NewValues["item_id"].ToString()))
        {
            e.Errors[ASPxGridView1.Columns["item_id"]] = e.NewValues["item_id"].ToString() + ":Not found";
            ((Dictionary<string, object>)ASPxGridView1.JSProperties)["cpHasErrors"] = true;
            ((Dictionary<string, object>)ASPxGridView1.JSProperties)["cpAddAccount"] = true;
            ((Dictionary<string, object>)ASPxGridView1.JSProperties)["cpCusName"] = e.NewValues["item_id"].ToString();
        }
        if (Session["tr_type"] != null && Session["tr_type"].ToString() == "11")
        {
            if (Session["param_7"] == null)
            {
                get_params();
            }

            double item_balance_ = 0;
            // The unit factor converts the balance from base units into the chosen unit. A result
            // of 0 makes the double division give Infinity or NaN instead of throwing.
            double div_u_val__ = d.get_item_u_val(e.NewValues["item_id"].ToString(), e.NewValues["unit_id"].ToString(), comp_id);
            DataTable dt = HttpContext.Current.Session["item_balance"] as DataTable;
            if (dt != null)
            {
                DataRow[] dt_filtered = null;
                if (get_sys_conf("25") == "1")
                {
                    // When sys_conf 25 is "1", the balance must also match the row's item_date, so
                    // each dated batch is checked on its own.
                    dt_filtered = dt.Select(string.Format("item_name={0} and br_id={1} and item_date='{2}' ", e.NewValues["item_id"], br_name.Value, e.NewValues["item_date"]));
                }
                else
                {
                    dt_filtered = dt.Select(string.Format("item_name={0} and br_id={1}", e.NewValues["item_id"], br_name.Value));
                }
                if (dt_filtered.Length > 0)
                {
                    // Example: 24 base units in balance and a unit factor of 12 give 2 available;
                    // entering qty 3 then fails the check below.
                    item_balance_ = double.Parse(dt_filtered[0]["item_qty"].ToString()) / div_u_val__;
                }


            }


            // With no matching balance row the available quantity stays 0, so any positive
            // quantity raises the error.
            if (double.Parse(e.NewValues["qty"].ToString()) > item_balance_)
            {
                if (get_sys_conf("25") == "1")
                {
                    e.Errors[ASPxGridView1.Columns["qty"]] = "الكمية المتاحة : (" + e.NewValues["item_date"] + ")" + item_balance_;

                }
                else
                {
                    e.Errors[ASPxGridView1.Columns["qty"]] = "الكمية المتاحة : " + item_balance_;
                }
                ((Dictionary<string, object>)ASPxGridView1.JSProperties)["cpHasErrors"] = true;
            }

            if (Session["tr_type"] != null && Session["tr_type"].ToString() == "11")
            {
                if (Session["param_13"] == null)
                {
                    get_params();
                }
                if (Session["param_13"].ToString() == "0")
                {
                    double div_u_val__2 = d.get_item_u_val(e.NewValues["item_id"].ToString(), e.NewValues["unit_id"].ToString(), comp_id);
                    double item_cost_adj_ = d.get_item_cost_adj(e.NewValues["item_id"].ToString(), date_.Text.ToString(), comp_id, e.NewValues["unit_id"].ToString(), curr.Value.ToString());
                    double cur_item_price_ = double.Parse(e.NewValues["item_price"].ToString());
                    // A price below adjusted cost, after round_number, adds an error but leaves
                    // cpHasErrors as it is, so BatchUpdate does not stop on it.
                    if (round_number(cur_item_price_) < round_number(item_cost_adj_))
                    {
                        e.Errors[ASPxGridView1.Columns["item_price"]] = "سعر التكلفة : " + item_cost_adj_.ToString() + ":" + cur_item_price_.ToString(); ;
                    }
                }
            }
        }


    }

    /// <summary>
    /// Keeps the first message for a column and ignores later ones.
    /// </summary>
    private void AddError(Dictionary<GridViewColumn, string> errors, GridViewColumn column, string errorText)
    {
        if (errors.ContainsKey(column)) return;
        errors[column] = errorText;

    }
    /// <summary>
    /// The single-row delete path removes the staged line.
    /// </summary>
    protected void ASPxGridView1_RowDeleting(object sender, DevExpress.Web.Data.ASPxDataDeletingEventArgs e)
    {
        delete_row(e.Values, e.Keys);
    }


    /// <summary>
    /// Net = base + |tax| - round(discount, 3) + round(other cost, 3), where base is the line sum
    /// minus |tax| when the tax sum is negative. Example: sum 100 and tax -15 give base 85 and net
    /// 100; sum 100 and tax 15 give 115.
    /// </summary>
    protected double GetTotalSummaryValue_total()
    {
        string[] total_summary = new string[4];
        total_summary[0] = GetTotalSummaryValue1().ToString();
        total_summary[1] = GetTotalSummaryValue2().ToString();
        total_summary[2] = GetTotalSummaryValue3().ToString();
        total_summary[3] = GetTotalSummaryValue4().ToString();
        double totalSummaryValue = (double.Parse(total_summary[1]) < 0 ? (double.Parse(total_summary[0]) - Math.Abs(double.Parse(total_summary[1]))) : double.Parse(total_summary[0])) + Math.Abs(double.Parse(total_summary[1])) - Math.Round(double.Parse(total_summary[2]), 3) + Math.Round(double.Parse(total_summary[3]), 3);

        return totalSummaryValue;
    }
    /// <summary>
    /// Builds the labelled summary text with the same formula as GetTotalSummaryValue_total,
    /// rounding to the "round" web setting. A line appears only for parts whose text is not "0";
    /// the net line is always added.
    /// </summary>
    protected Object GetTotalSummaryValue()
    {
        int w_r = get_web_conf("round");
        Object totalSummaryValue = Resources.Resource.total;
        string[] total_summary = new string[4];
        total_summary[0] = GetTotalSummaryValue1().ToString();
        total_summary[1] = GetTotalSummaryValue2().ToString();
        total_summary[2] = GetTotalSummaryValue3().ToString();
        total_summary[3] = GetTotalSummaryValue4().ToString();
        if (total_summary[0] != "0")
        {
            totalSummaryValue += "= " + format_number((double.Parse(total_summary[1]) < 0 ? (double.Parse(total_summary[0]) - Math.Abs(double.Parse(total_summary[1]))) : double.Parse(total_summary[0])));
        }
        if (total_summary[1] != "0")
        {
            totalSummaryValue += "\n" + Resources.Resource.tax + "=   " + format_number(Math.Abs(double.Parse(total_summary[1])));
        }
        if (total_summary[2] != "0")
        {
            totalSummaryValue += "\n" + Resources.Resource.discount + "   =  " + format_number(Math.Round(double.Parse(total_summary[2]), w_r));
        }
        if (total_summary[3] != "0")
        {
            totalSummaryValue += "\n" + Resources.Resource.other_cost + "   =  " + format_number(Math.Round(double.Parse(total_summary[3]), w_r));
        }
        totalSummaryValue += "\n" + Resources.Resource.net + "  =  " + format_number((double.Parse(total_summary[1]) < 0 ? (double.Parse(total_summary[0]) - Math.Abs(double.Parse(total_summary[1]))) : double.Parse(total_summary[0])) + Math.Abs(double.Parse(total_summary[1])) - Math.Round(double.Parse(total_summary[2]), w_r) + Math.Round(double.Parse(total_summary[3]), w_r));
        return totalSummaryValue;
    }
    /// <summary>
    /// Absolute value of the grid summary tagged C1_Sum; First throws if no summary carries that
    /// tag.
    /// </summary>
    protected Object GetTotalSummaryValue1()
    {
        ASPxSummaryItem item = ASPxGridView1.TotalSummary.First(i => i.Tag == "C1_Sum");
        object totalSummaryValue = Math.Abs(double.Parse(ASPxGridView1.GetTotalSummaryValue(item).ToString()));
        return totalSummaryValue;
    }
    /// <summary>
    /// Keeps its sign, because the total formulas treat a negative tax sum differently from a
    /// positive one.
    /// </summary>
    protected Object GetTotalSummaryValue2()
    {
        ASPxSummaryItem item = ASPxGridView1.TotalSummary.First(i => i.Tag == "C2_Sum");
        object totalSummaryValue = double.Parse(ASPxGridView1.GetTotalSummaryValue(item).ToString());
        return totalSummaryValue;
    }
    /// <summary>
    /// Discount type "0" with a value up to 100 is a percentage of the line sum. Example: 10 with
    /// sum 250 gives 25. Type "0" above 100 gives 0, and other types keep the entered amount.
    /// </summary>
    protected Object GetTotalSummaryValue3()
    {
        object totalSummaryValue = Math.Abs(double.Parse(discount.Text.Length == 0 ? "0" : discount.Text));
        if (discount_type.Value != null)
        {
            if (discount_type.Value.ToString() == "0" && double.Parse(totalSummaryValue.ToString()) <= 100)
            {
                totalSummaryValue = double.Parse(totalSummaryValue.ToString()) * double.Parse(GetTotalSummaryValue1().ToString()) / 100;
            }
            else if (discount_type.Value.ToString() == "0" && double.Parse(totalSummaryValue.ToString()) > 100)
            {
                totalSummaryValue = 0;

            }
        }
        return totalSummaryValue;
    }
    /// <summary>
    /// Other cost as an absolute value, 0 when the field is empty.
    /// </summary>
    protected Object GetTotalSummaryValue4()
    {
        object totalSummaryValue = Math.Abs(double.Parse(cost2.Text.Length == 0 ? "0" : cost2.Text));
        return totalSummaryValue;
    }
    /// <summary>
    /// Add and refresh buttons are hidden while a grid row is in edit mode.
    /// </summary>
    protected void btnAdd_Load(object sender, EventArgs e)
    {
        ((DevExpress.Web.ASPxButton)sender).Visible = !ASPxGridView1.IsEditing;
    }
    protected void btnRefresh_Load(object sender, EventArgs e)
    {
        ((DevExpress.Web.ASPxButton)sender).Visible = !ASPxGridView1.IsEditing;
    }

    /// <summary>
    /// The amount text must equal the whole labelled summary text, not just the number; on a
    /// mismatch, the expected text is shown after "*".
    /// </summary>
    protected void amount_Validation(object sender, ValidationEventArgs e)
    {
        string amount_value_original = GetTotalSummaryValue().ToString();
        if (amount_value_original.Length == 0)
        {
            e.IsValid = true;
            return;
        }
        if (!amount.Text.Equals(amount_value_original))
        {
            e.IsValid = false;
            e.ErrorText = "*" + amount_value_original;
        }
        else
        {
            e.IsValid = true;
            if (amount.Text.Length == 0)
            {
                amount.Text = amount_value_original;
            }
        }
    }
    protected void amount_ButtonClick(object source, ButtonEditClickEventArgs e)
    {

    }

    /// <summary>
    /// Every bound layout item reapplies the read-only state given by allow_edit_bill(11) to the
    /// form and grid.
    /// </summary>
    protected void ASPxFormLayout1_LayoutItemDataBound(object sender, LayoutItemDataBoundEventArgs e)
    {
        read_only_gv_formLayout(ASPxFormLayout1, ASPxGridView1, allow_edit_bill(11));
    }
    protected void ASPxPager1_PageIndexChanged(object sender, EventArgs e)
    {

    }

    /// <summary>
    /// Button 0 stores the selected customer id, with "-" mapped to "0", and its text in the
    /// cus_details_id and cus_details_name session keys.
    /// </summary>
    protected void cus_name_ButtonClick(object source, ButtonEditClickEventArgs e)
    {
        if (e.ButtonIndex == 0)
        {
            if (cus_name.Value != null)
            {
                Session["cus_details_id"] = cus_name.Value.ToString() == "-" ? "0" : cus_name.Value.ToString();
                Session["cus_details_name"] = cus_name.Text.ToString();
            }
        }
    }
    /// <summary>
    /// Price, qty and total cells are formatted through format_number.
    /// </summary>
    protected void ASPxGridView1_CustomColumnDisplayText(object sender, DevExpress.Web.ASPxGridViewColumnDisplayTextEventArgs e)
    {
        if (e.Column.FieldName == "item_price" || e.Column.FieldName == "qty" || e.Column.FieldName == "item_total")
        {
            e.DisplayText = format_number(e.Value);
        }
    }
    protected void ASPxGridView1_CustomCallback(object sender, DevExpress.Web.ASPxGridViewCustomCallbackEventArgs e)
    {
        switch (e.Parameters.Length)
        {
        }
    }
    /// <summary>
    /// Every space-separated word must be contained in at least one of name, acc_no or gsm.
    /// Example: "ab 12" matches a row whose name contains ab and whose gsm contains 12. Each word
    /// is highlighted in all three columns.
    /// </summary>
    protected void cusName_CustomFiltering(object sender, DevExpress.Web.ListEditCustomFilteringEventArgs e)
    {
        string[] words = e.Filter.Split(new char[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
        string[] columns = new string[] { "name", "acc_no", "gsm" };
        e.FilterExpression = CriteriaOperator.And(
            words.Select(w => CriteriaOperator.Or(
                columns.Select(c => new FunctionOperator(FunctionOperatorType.Contains, new OperandProperty(c), w))))).ToString();
        e.CustomHighlighting = columns.ToDictionary(c => c, c => words);
    }
    /// <summary>
    /// With ten footer cells, removing at Count-1, then Count-3, then Count-4 drops original cells
    /// 9, 6 and 4. Original cell 7 is then second from the end and spans four columns, filling the
    /// freed width.
    /// </summary>
    protected void ASPxGridView1_HtmlRowPrepared(object sender, ASPxGridViewTableRowEventArgs e)
    {
        if (e.RowType == GridViewRowType.Footer)
        {
            e.Row.Cells.RemoveAt(e.Row.Cells.Count - 1);
            e.Row.Cells.RemoveAt(e.Row.Cells.Count - 3);
            e.Row.Cells.RemoveAt(e.Row.Cells.Count - 4);
            e.Row.Cells[e.Row.Cells.Count - 2].ColumnSpan = 4;
        }
    }
    protected void ASPxGridView1_DataBound(object sender, EventArgs e)
    {
        
    }
}
