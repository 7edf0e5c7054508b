/*
 * Edits one production record in the bills3 table, with tr_type 41 or 42, together with its
 * material lines. While the record is open, its lines sit in items_temp, keyed by the session id
 * and the user. Saving copies them into bill_transactions3 under the bills3 header. Page_Load
 * reads the company, user and branch from Session. It then either reopens the record named by
 * Session["bill4_tr_id"] or starts a new one. A type 41 record can also seed the lines, scaled to
 * the requested quantity. Grid batch edits write straight to items_temp.
 * ASPxCallbackPanel1_Callback turns numeric codes from the client into saving, deleting, printing
 * and status changes. State is shared through the Session keys bill4_tr_id, tr_type and param_*
 * and through hidden fields such as hf_opt and hf_factor.
 */
using System.Data;

using System;
using System.Data.SqlClient;

using DevExpress.Web;
using DB;
using Resources;

using dortenor;
using System.Threading;
using System.Web;
using System.Web.UI;
using DevExpress.Web.Data;
using DevExpress.Web.Bootstrap;
using DevExpress.XtraPrinting;
using System.Web.UI.WebControls;
using System.Runtime.Remoting.Contexts;
using System.Collections.Specialized;
using System.Collections.Generic;
using System.Web.Configuration;

using Microsoft.AspNet.Identity.Owin;
using Microsoft.AspNet.Identity;
using Color = System.Drawing.Color;
using System.Linq;

public partial class userControls_manu_edit : ControlBase
{
    /// <summary>
    /// Holds every sys_conf row. get_params refills it on each call, including the background call
    /// started by get_params_thread.
    /// </summary>
    DataTable dt_param;
    /// <summary>
    /// These defaults last only until get_user_info replaces them from Session. Every query below
    /// depends on that call running first in the request.
    /// </summary>
    string comp_id = "0";
    string user_id = "1";
    string br_id = "0";
    /// <summary>
    /// Grid field names that RowValidating requires to be non-null. The list is cleared and rebuilt
    /// on each validation, so entries never pile up.
    /// </summary>
    List<string> col_names = new List<string>();


    /// <summary>
    /// Format template whose {0} is the company id. It lists the company's customers with acc_id,
    /// acc_name, the parent name looked up in account_tree, and phone defaulting to an empty
    /// string. The outer alias a lets callers append a where clause on a.phone, a.acc_id or
    /// a.acc_name.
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
    /// Turns null into an empty string. Otherwise it doubles each single quote so the value can sit
    /// inside a quoted SQL literal; O'Neil becomes O''Neil. Values taken from controls, Session and
    /// grid rows pass through here before string.Format builds the SQL text.
    /// </summary>
    string sql_text(object value_)
    {
        return value_ == null ? "" : value_.ToString().Replace("'", "''");
    }

    /// <summary>
    /// Refreshes the three ids from Session after calling the base class's reset_sessions_info.
    /// Because ToString is called directly, a missing comp_id, user_id or br_id key throws a
    /// NullReferenceException.
    /// </summary>
    private void get_user_info()
    {
        reset_sessions_info();
        comp_id = Session["comp_id"].ToString();
        user_id = Session["user_id"].ToString();
        br_id = Session["br_id"].ToString();
    }

    /// <summary>
    /// Points the grid's item_id combo column at SqlDataSource_items. Each item shows the name
    /// field and stores item_id as an Int32.
    /// </summary>
    void bind_items()
    {
        GridViewDataComboBoxColumn cmb_CountryNames = (GridViewDataComboBoxColumn)ASPxGridView1.Columns["item_id"];
        cmb_CountryNames.PropertiesComboBox.DataSource = this.SqlDataSource_items;
        cmb_CountryNames.PropertiesComboBox.TextField = "name";
        cmb_CountryNames.PropertiesComboBox.ValueField = "item_id";
        cmb_CountryNames.PropertiesComboBox.ValueType = typeof(System.Int32);
    }
    /// <summary>
    /// Runs before Page_Load. The form layout therefore already has SqlDataSource1 as its source
    /// when on_load_page or refresh_form_layout calls DataBind.
    /// </summary>
    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, "");
        ASPxGridView1.SettingsBehavior.AllowFocusedRow = false;
        ASPxFormLayout1.DataSource = SqlDataSource1;
    }
    /// <summary>
    /// Runs on every request, callbacks included. Full setup happens only on the first plain GET.
    /// Permissions are rechecked whenever a transaction type is already known in Session.
    /// </summary>
    protected void Page_Load(object sender, EventArgs e)
    {
        get_user_info();
        if (!IsPostBack && !Page.IsCallback)
        {
            on_load_page();
        }
        if (Session["tr_type"]!=null)
            check_permissions();
    }
    private void on_load_page()
    {
        get_user_info();
        // A mobile session switches the header form to a single column.
        if (Session["mobile"] != null)
        {
            ASPxFormLayout1.SettingsAdaptivity.AdaptivityMode = FormLayoutAdaptivityMode.SingleColumnWindowLimit;
        }

        ASPxGridView1.SettingsDataSecurity.AllowEdit = false;
        ASPxGridView1.SettingsDataSecurity.AllowDelete = false;

        // b_tr_id starts at "0" on each fresh load. Callback code "6" later stores the previous
        // record id in it.
        Session["b_tr_id"] = "0";
        // When the type in the query string differs from the remembered one, the remembered record
        // id is cleared. A record of one type is then not reopened under another.
        if ((Session["tr_type"] != null) && (Session["tr_type"].ToString() != Request.QueryString["t"]))
        {
            Session["bill4_tr_id"] = "";
            Session["tr_type"] = Request.QueryString["t"];
        }
        // An explicit id in the query string forces a fresh start. It clears both the open record
        // id and the item remembered by FillOrdersCombo.
        if (Request.QueryString["id"] != null)
        {
            Session["bill4_tr_id"] = "";
            Session["bill42_item_id"] = "";
            Session["tr_type"] = Request.QueryString["t"];
        }

        // check_item_price_edit loads sys_conf synchronously, so param_15 exists before it is
        // read. get_params_thread then rereads the same rows in the background without being
        // waited for.
        check_item_price_edit();
        get_params_thread();
        // Reopen path, taken only when a non-empty record id and a type are both in Session. The
        // saved lines are copied into items_temp before the form binds, so grid and header
        // describe the same record.
        if ((Session["bill4_tr_id"] != null) && (Session["bill4_tr_id"].ToString() != "") && (Session["tr_type"] != null) && (Session["bill4_tr_id"].ToString().Length > 0))
        {
            tr_id.Text = Session["bill4_tr_id"].ToString();
            get_temp_TRS(Session["session_id"].ToString(), comp_id, user_id, tr_id.Text);
            // SqlDataSource1 is filtered by tr_type. Setting this parameter before DataBind
            // decides which header row the form fields show.
            SqlDataSource1.SelectParameters["tr_type"].DefaultValue = (Session["tr_type"]).ToString();
            ASPxFormLayout1.DataBind();
            // The hidden fields pass the document number and the record id to client script.
            hf_tr_id.Set("cbVal", doc_ref_no.Text);
            hf_b_tr_id.Set("cbVal", tr_id.Text);
            check_permissions();
            // reset_fields(false) keeps the bound values and shows the buttons for an existing
            // record.
            reset_fields(false);

        }
        else
        {
            // New-record path. Any stale record id is cleared and the hidden ids are emptied for
            // the client.
            Session["bill4_tr_id"] = "";

            hf_tr_id.Set("cbVal", null);
            hf_b_tr_id.Set("cbVal", null);
            if (Request.QueryString["t"] != null)
            {
                Session["tr_type"] = Request.QueryString["t"];
                check_permissions();
            }
            else
                VerifyPermission(27);
            // Deletes any lines left in items_temp for this session before the blank form is
            // bound.
            reset_table();
            ASPxFormLayout1.DataBind();
            reset_fields(true);

        }
        
        // Rebuilds the item calculations on a separate thread. The page response does not wait for
        // it.
        item_qty_thread();
        // Sets the Arabic page title for type 41 or 42. Other types keep the default title.
        if ((Session["tr_type"] != null) && Session["tr_type"].ToString() == "41")
        {
            Page.Title = "تصميم منتج";
        }
        else if ((Session["tr_type"] != null) && Session["tr_type"].ToString() == "42")
        {
            Page.Title = "أمر إنتاج";
        }
        // A record reference in the query string pre-fills the item, unit, quantity and order from
        // a type 41 record and loads its lines.
        if (Request.QueryString["r"] != null)
        {
            fetch_order_det(Request.QueryString["r"]);
        }

    }

    /// <summary>
    /// Looks up the type 41 record by id within the company. cus_name receives item_id as text, or
    /// param2 when item_id is null. order_id gets the record id as its value and bill_no2 as its
    /// text.
    /// </summary>
    private void fetch_order_det(String r_id_)
    {
        DB.fun db135 = define_db3();
        DataTable dt3 = db135.Get_Data("select id,bill_no2, (select name from units where id=a.unit_id) unit_name,COALESCE(a.item_id::text,a.param2) cus_name,a.* from bills3 a where a.tr_type=41 and a.comp_id='" + comp_id + "' and a.id='" + sql_text(r_id_) + "'");
        if (dt3 != null && dt3.Rows.Count > 0)
        {
            cus_name.Value = dt3.Rows[0]["cus_name"].ToString();
            tr_unit.Value = dt3.Rows[0]["unit_id"];
            tr_unit.Text = dt3.Rows[0]["unit_name"].ToString();
            tr_qty.Text = dt3.Rows[0]["qty"].ToString();
            tr_qty.Value = dt3.Rows[0]["qty"];
            order_id.Value = dt3.Rows[0]["id"].ToString();
            order_id.Text = dt3.Rows[0]["bill_no2"].ToString();

        }
        // Runs even when no row was found, so values already in the controls still drive a reload.
        // get_temp_TRS2 receives the bill_no2 text, not the id.
        if ((order_id.Value != null) && (cus_name.Value != null))
        {
            get_temp_TRS2(Session["session_id"].ToString(), comp_id, user_id, cus_name.Value.ToString(), order_id.Text.ToString(),
               tr_unit.Text, tr_qty.Text);
        }
    }

    /// <summary>
    /// Starts a new thread on each call and never joins it. Code after the call continues while
    /// sys_conf is being reread.
    /// </summary>
    void get_params_thread()
    {
        ThreadStart job = new ThreadStart(get_params);
        Thread thread = new Thread(job);
        thread.Start();
    }
    /// <summary>
    /// A param_15 of "0" makes the price and total columns read-only. The setting must exist,
    /// because a missing session value makes ToString throw.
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
    /// Copies sys_conf ids 7, 13, 15, 16 and 17 into Session["param_N"] as strings. An id missing
    /// from the table leaves any earlier session value in place. If Get_Data returns null, nothing
    /// changes.
    /// </summary>
    void get_params()
    {
        DB.fun db1 = define_db();
        dt_param = db1.Get_Data("select id,value_ from sys_conf");
        if (dt_param != null)
        {
            DataRow[] rows1 = dt_param.Select("id = 7");
            if (rows1.Length != 0)
            {
                Session["param_7"] = rows1[0]["value_"].ToString();
            }
            rows1 = dt_param.Select("id = 13");
            if (rows1.Length != 0)
            {
                Session["param_13"] = rows1[0]["value_"].ToString();
            }
            rows1 = dt_param.Select("id = 15");
            if (rows1.Length != 0)
            {
                Session["param_15"] = rows1[0]["value_"].ToString();
            }
            rows1 = dt_param.Select("id = 16");
            if (rows1.Length != 0)
            {
                Session["param_16"] = rows1[0]["value_"].ToString();
            }
            rows1 = dt_param.Select("id = 17");
            if (rows1.Length != 0)
            {
                Session["param_17"] = rows1[0]["value_"].ToString();
            }
        }
    }

    /// <summary>
    /// Writes only when page tracing is on. Stack frame 1 is the caller, and if the frame lookup
    /// fails the placeholder name is written instead. Entry or exit is stamped with the minute,
    /// second and millisecond.
    /// </summary>
    void writeTrace(bool enteringFunction)
    {
        if (!Trace.IsEnabled)
        {
            return;
        }
        string methodName = "Undetermined method";
        string enterExitString = enteringFunction ? "Entering" : "Exiting";
        try
        {
            // Get the name of the method that is being entered/exited.
            System.Diagnostics.StackTrace stackTrace = new System.Diagnostics.StackTrace();
            methodName = stackTrace.GetFrame(1).GetMethod().Name;
        }
        catch (Exception)
        {
            // NOP
        }

        // Write the trace
        Trace.Write(enterExitString + ":" + methodName + "#" + DateTime.Now.Minute + ":"
                    + DateTime.Now.Second + ":" + DateTime.Now.Millisecond);

    }
    /// <summary>
    /// Skipped during grid callbacks. Type 41 checks permission 26, and every other type checks 27.
    /// Session["tr_type"] must be set, since ToString is called on it directly.
    /// </summary>
    void check_permissions()
    {
        if (ASPxGridView1.IsCallback)
            return;
        if (Session["tr_type"].ToString() == "41")
        {

            VerifyPermission(26);
        }
        else
        {

            VerifyPermission(27);
        }
    }
    void check_permissions_thread()
    {
        ThreadStart job = new ThreadStart(check_permissions);
        Thread thread = new Thread(job);
        thread.Start();
    }
    /// <summary>
    /// Runs update_item_qty on a new thread after saves, batch edits and new-record starts. Its
    /// caller does not wait for the recalculation.
    /// </summary>
    void item_qty_thread()
    {
        ThreadStart job = new ThreadStart(update_item_qty);
        Thread thread = new Thread(job);
        thread.Start();
    }
    void update_item_qty()
    {
        // Asks the data layer to rebuild the item calculations. This is the same call
        // update_items_calc makes.
        DB.fun db1 = define_db();
        db1.recreate_items_calc();
        int p_id = 0;
        bool new_p = false;
        if ((Session["bill4_tr_id"] != null) && (Session["bill4_tr_id"].ToString() != ""))
        {
            p_id = int.Parse(Session["bill4_tr_id"].ToString());
        }

    }

    void update_items_calc_thread()
    {
        ThreadStart job = new ThreadStart(update_items_calc);
        Thread thread = new Thread(job);
        thread.Start();
    }
    /// <summary>
    /// Background target used by reset_fields when param_13 is "1".
    /// </summary>
    void update_items_calc()
    {
        DB.fun db1 = define_db();
        db1.recreate_items_calc();
    }
    /// <summary>
    /// b is true when an existing record is shown. Button visibility is set in three layers:
    /// defaults first, then the page's add, edit and delete permissions, then the record's status.
    /// Each status check returns after it applies, so a later layer replaces the earlier ones.
    /// </summary>
    public void hide_controls(Boolean b)
    {
        (get_uc_control("header_bill", "btn_add") as BootstrapButton).ClientVisible = true;
        (get_uc_control("header_bill", "btn_delete") as BootstrapButton).ClientVisible = b;
        (get_uc_control("header_bill", "btn_print") as BootstrapButton).ClientVisible = true;
        (get_uc_control("header_bill", "btn_add") as BootstrapButton).UseSubmitBehavior = false;
        (get_uc_control("header_bill", "btn_delete") as BootstrapButton).UseSubmitBehavior = false;
        (get_uc_control("header_bill", "btn_print") as BootstrapButton).UseSubmitBehavior = false;
        if (b)
        {
            remarks.Focus();
        }
        // For an existing record, the add button follows the edit permission and delete follows
        // the delete permission. For a new record, add follows the add permission.
        if (b)
        {
            (get_uc_control("header_bill", "btn_add") as BootstrapButton).ClientVisible = pageEdit;
            (get_uc_control("header_bill", "btn_delete") as BootstrapButton).ClientVisible = pageDelete;

        }
        else
            (get_uc_control("header_bill", "btn_add") as BootstrapButton).ClientVisible = this.pageAdd;
        // hf_opt is "1" for a new record and "2" for an existing one. print_bill reads it back
        // after saving to decide whether to pass the record id to the print page.
        if (!b)
        {
            hf_opt.Set("cbVal", "1");
        }
        else
        {
            hf_opt.Set("cbVal", "2");
        }
        // Empty status means the record is not saved yet. No workflow buttons are shown, and the
        // header stays editable.
        if (this.tr_status.Text.Equals(""))
        {
            (get_uc_control("header_bill", "btn_start") as BootstrapButton).ClientVisible = false;
            (get_uc_control("header_bill", "btn_finish") as BootstrapButton).ClientVisible = false;
            (get_uc_control("header_bill", "btn_insert") as BootstrapButton).ClientVisible = false;
            read_only(false);
            return;
        }
        // Status "0" offers only start, and the header stays editable.
        if (this.tr_status.Text.Equals("0"))
        {
            (get_uc_control("header_bill", "btn_start") as BootstrapButton).ClientVisible = true;
            (get_uc_control("header_bill", "btn_finish") as BootstrapButton).ClientVisible = false;
            (get_uc_control("header_bill", "btn_insert") as BootstrapButton).ClientVisible = false;
            read_only(false);
            return;
        }
        // Status "1" offers only finish. Add and delete are hidden and the header is locked.
        if (this.tr_status.Text.Equals("1"))
        {
            (get_uc_control("header_bill", "btn_add") as BootstrapButton).ClientVisible = false;
            (get_uc_control("header_bill", "btn_start") as BootstrapButton).ClientVisible = false;
            (get_uc_control("header_bill", "btn_finish") as BootstrapButton).ClientVisible = true;
            (get_uc_control("header_bill", "btn_insert") as BootstrapButton).ClientVisible = false;
            (get_uc_control("header_bill", "btn_delete") as BootstrapButton).ClientVisible = false;
            read_only(true);
            return;
        }
        // Status "2" or "3" with quantity still remaining shows only the insert button, its badge
        // showing qty_rest. For example, a qty_rest of "40" shows 40 on the badge. Any other
        // status text falls through every block, leaving the header's read-only state unchanged.
        if ((this.tr_status.Text.Equals("2")) || (this.tr_status.Text.Equals("3")))
        {
            if (!this.qty_rest.Text.Equals("0"))
            {

                
                (get_uc_control("header_bill", "btn_add") as BootstrapButton).ClientVisible = false;
                (get_uc_control("header_bill", "btn_start") as BootstrapButton).ClientVisible = false;
                (get_uc_control("header_bill", "btn_finish") as BootstrapButton).ClientVisible = false;
                (get_uc_control("header_bill", "btn_insert") as BootstrapButton).ClientVisible = true;
                (get_uc_control("header_bill", "btn_delete") as BootstrapButton).ClientVisible = false;
                (get_uc_control("header_bill", "btn_insert") as BootstrapButton).Badge.Text = this.qty_rest.Text;

                read_only(true);
                return;
            }
        }
        // Same statuses with qty_rest exactly "0": every action button is hidden and the header is
        // locked.
        if ((this.tr_status.Text.Equals("2")) || (this.tr_status.Text.Equals("3")))
        {
            if (this.qty_rest.Text.Equals("0"))
            {
                (get_uc_control("header_bill", "btn_add") as BootstrapButton).ClientVisible = false;
                (get_uc_control("header_bill", "btn_start") as BootstrapButton).ClientVisible = false;
                (get_uc_control("header_bill", "btn_finish") as BootstrapButton).ClientVisible = false;
                (get_uc_control("header_bill", "btn_insert") as BootstrapButton).ClientVisible = false;
                (get_uc_control("header_bill", "btn_delete") as BootstrapButton).ClientVisible = false;
                read_only(true);
                return;

            }
        }
    }

    /// <summary>
    /// Locks or unlocks only the header editors. Grid rows are not affected.
    /// </summary>
    private void read_only(Boolean ck)
    {
        doc_ref_no.ReadOnly = ck;
        date_.ReadOnly = ck;
        br_name.ReadOnly = ck;
        cus_name.ReadOnly = ck;
        tr_unit.ReadOnly = ck;
        tr_qty.ReadOnly = ck;
        order_id.ReadOnly = ck;
        remarks.ReadOnly = ck;
    }
    /// <summary>
    /// Deletes this session's staged lines that the database function check_user matches for the
    /// current user id.
    /// </summary>
    private void reset_table()
    {
        fun db7 = define_db();
        string cmd = string.Format("delete from items_temp where check_user(user_id,{0}) and session_id='{1}' ", user_id, Session["session_id"]);
        db7.excute_query_update_del(cmd);
    }

    /// <summary>
    /// Only builds the statement; update_row runs it after a successful row change. It writes the
    /// remarks text only where tr_p_temps has none, so remarks already stored are kept.
    /// </summary>
    string update_p_remarks()
    {
        string cmd = string.Format("update tr_p_temps set remarks='{2}' where (remarks is null or remarks='') and user_id={0} and session_id='{1}' and p_id='{3}' ", user_id, Session["session_id"], sql_text(remarks.Text), sql_text(tr_id.Text));

        return cmd;

    }

    /// <summary>
    /// Copies the saved lines of record tr_id_ into items_temp after clearing the session's rows.
    /// The price column is cost_price plus sls_u_price. The delete and the insert run in one
    /// ExecuteTransaction call.
    /// </summary>
    private void get_temp_TRS(string session_id, string comp_id_, string user_id_, string tr_id_)
    {
        reset_table();
        DB.fun db7 = define_db();
        string cmd = string.Format(@"delete from items_temp where  session_id='{1}' 
and check_user(user_id,{2}) ", tr_id_, session_id, user_id_);

        string cmd2 = string.Format(@"
insert into items_temp(item_id,item_type_id,qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,
base_unit,tax_id,t_val,discount_id,d_val,session_id,user_id)
             select item_id,item_type_id,qty,qty_t,qty_pr,cost_price+sls_u_price,curr_id,remark,unit_id,u_val,
base_unit,tax_id,t_val,discount_id,d_val,'{2}','{3}'
             from bill_transactions3 
where bill_id='{0}'  ", sql_text(tr_id_), comp_id_, session_id, user_id_);


        db7.ExecuteTransaction(new string[] { cmd, cmd2 });

    }

    /// <summary>
    /// Loads a type 41 record's lines, scaled to the requested quantity and unit. hf_factor is set
    /// to 0 and the table is cleared first. An empty item, quantity, bill_no2 or unit name
    /// therefore returns with no lines and a factor of 0.
    /// </summary>
    private void get_temp_TRS2(string session_id, string comp_id_, string user_id_, string item_id_, string bill_no2_, string unit_name_,
        string qty_
        )
    {

        hf_factor.Set("cbVal", 0);
        reset_table();
        DB.fun db7 = define_db();
        if (item_id_.Length == 0 ||
            qty_.Length == 0
            || bill_no2_.Length == 0 ||
            unit_name_.Length == 0)
            return;
        // The base is the type 41 record's quantity times its unit value. An empty result becomes
        // "1". cost_t_ is that record's total cost.
        string base_u_val = db7.excute_query("select qty*u_val from bills3 where tr_type=41 and comp_id='" + comp_id_ + "' and bill_no2='" + sql_text(bill_no2_) + "'");
        string cost_t_ = db7.excute_query("select cost_t from bills3 where tr_type=41 and comp_id='" + comp_id_ + "' and bill_no2='" + sql_text(bill_no2_) + "'");

        if (base_u_val == null || base_u_val.Equals(""))
            base_u_val = "1";
        // Factor = requested unit value × requested quantity ÷ base. Example: the type 41 record
        // covers 10 pieces at u_val 1, so the base is 10. Two units of u_val 12 give 24, and the
        // factor is 24 ÷ 10 = 2.4.
        double new_u_val_1 = db7.get_item_u_val(item_id_, unit_name_, comp_id_);
        double new_qty = double.Parse(qty_);
        double new_u_val2 = new_u_val_1 * new_qty;
        double qty_val = new_u_val2 / double.Parse(base_u_val);
        hf_factor.Set("cbVal", qty_val);
        string cmd = string.Format(@"delete from items_temp where  session_id='{1}' 
and check_user(user_id,{2}) ", "0", session_id, user_id_);

        // {6} is the factor. Each qty, qty_t and qty_pr of the type 41 record's lines is
        // multiplied by it. Only lines whose header is type 41 with the given item, company and
        // bill_no2 are copied.
        string cmd2 = string.Format(@"
insert into items_temp(item_id,item_type_id,qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,
base_unit,tax_id,t_val,discount_id,d_val,session_id,user_id)
             select item_id,item_type_id,qty*{6},qty_t*{6},qty_pr*{6},cost_price+sls_u_price,curr_id,remark,unit_id,u_val,
base_unit,tax_id,t_val,discount_id,d_val,'{4}','{3}'
             from bill_transactions3 
where  exists(select * from bills3 bb where bb.tr_type=41 and bb.item_id='{1}' and bb.comp_id='{2}'
and bb.bill_no2='{5}' 
and bb.id=bill_transactions3.bill_id )  ", "0", sql_text(item_id_), comp_id_, user_id_, session_id, sql_text(bill_no2_), qty_val);

        db7.ExecuteTransaction(new string[] { cmd, cmd2 });
        // The total cost is scaled by the same factor. A cost_t of 500 and a factor of 2.4 give
        // 1200.
        cost_t.Text = (double.Parse(cost_t_) * qty_val).ToString(); 
        refresh_gv();
    }
    /// <summary>
    /// Loads sys_conf only when param_17 is not yet in Session.
    /// </summary>
    private void set_default_bill_type()
    {
        if (Session["param_17"] == null)
        {
            get_params();
        }
    }
    /// <summary>
    /// isNew clears the open id, the scale factor and the staged lines, then resets the header to
    /// defaults. Passing false keeps the bound values and only reapplies buttons, title and
    /// calculations. hide_controls receives !isNew, so it treats a non-new form as an existing
    /// record.
    /// </summary>
    private void reset_fields(Boolean isNew)
    {
        if (isNew)
        {
            Session["bill4_tr_id"] = "";
            hf_factor.Set("cbVal",0);
            reset_table();
        }
        hide_controls(!isNew);




        DB.fun db1 = define_db();
        h_comp_id.Text = comp_id;

        if (isNew)
        {
            // The date is kept if already set and set to today only when empty. The branch comes
            // from the data layer's get_br_id_param1 with "0".
            date_.Value = date_.Value == null ? DateTime.Now.Date : date_.Value;
            br_name.Value = db1.get_br_id_param1("0", comp_id);
            if (isNew)
            {
                date_.Value = date_.Value == null ? DateTime.Now.Date : date_.Value;
                remarks.Text = "";

                tr_id.Text = "";

                cus_name.Value = "";
                cost_t.Text = "0";

            }
            if (doc_ref_no.Text.ToString().Length == 0)
            {
                doc_ref_no.Focus();
            }
            // The discount type defaults to "1" only when unset. The discount amount is cleared.
            discount_type.Value = discount_type.Value == null ? "1" : discount_type.Value;
            discount.Text = "";

            
        }
        if (doc_ref_no.Text.ToString().Length == 0)
        {
            doc_ref_no.Focus();
        }
      
        // A new record takes its type from the query string, parsed as an int, or defaults to 42.
        // Other code compares tr_type through ToString, so an int or a string both work. A
        // non-numeric t makes int.Parse throw.
        if (isNew)
        {
            set_default_bill_type();
            if (Request.QueryString["t"] != null)
                Session["tr_type"] = int.Parse(Request.QueryString["t"]);
            else
                Session["tr_type"] = 42;
        }
        update_title();

        if (isNew)
        {
            // Numbering needs the type chosen just above.
            set_doc_no(isNew);
        }
        if (Session["param_13"] == null)
        {
            get_params();
        }

        // A param_13 of "1" triggers the background calculation rebuild after each reset.
        if (Session["param_13"].ToString() == "1")
            update_items_calc_thread();
    }

    /// <summary>
    /// Filters the customer list for the cus_name combo. The typed text is matched anywhere in the
    /// phone, account number and name joined together; typing 055 matches any of them containing
    /// "055". Quotes in the filter are doubled by sql_text.
    /// </summary>
    protected void ASPxComboBox_OnItemsRequestedByFilterCondition_SQL(object source, ListEditItemsRequestedByFilterConditionEventArgs e)
    {

        DB.fun db1 = define_db();

        get_user_info();
        if (comp_id == null)
            return;
        string cmd = string.Format(sql_search + " where (a.phone||a.acc_id::text||a.acc_name) like '%{1}%'", comp_id, sql_text(e.Filter));

        DataTable dt = db1.Get_Data(cmd);
        cus_name.DataSource = dt;
        cus_name.DataBind();


    }
    protected void ASPxComboBox_OnItemRequestedByValue_SQL(object source, ListEditItemRequestedByValueEventArgs e)
    {
    }
    /// <summary>
    /// Binds every customer of the company to the cus_name combo with no filter.
    /// </summary>
    void populate_search_data()
    {
        fun db1 = define_db();

        CustomUserManager UserManager = Microsoft.AspNet.Identity.Owin.OwinContextExtensions.GetUserManager<CustomUserManager>(HttpContext.Current.GetOwinContext());

        if (comp_id == null)
            return;

        string cmd = string.Format(sql_search, comp_id);

        DataTable dt = db1.Get_Data(cmd);

        cus_name.DataSource = dt;
        cus_name.DataBind();

    }
    /// <summary>
    /// The next number is the largest numeric bill_no2 plus one, within the company and the current
    /// type. With 7 and 12 present the result is 13. With no rows, max is null, the query returns
    /// an empty value and the number becomes "1".
    /// </summary>
    void set_doc_no(Boolean force_update)
    {
        fun db1 = define_db();
        string doc_no = db1.excute_query(string.Format("select max(COALESCE(bill_no2,0)::numeric)+1  from bills3 where comp_id={0} and tr_type='{1}'", comp_id, sql_text(Session["tr_type"]))); ;
        doc_ref_no.Text = (doc_no == null || doc_no.Length == 0) ? "1" : doc_no;
    }
    /// <summary>
    /// Stages one new grid line. It returns 0 and writes nothing if item, unit, quantity or price
    /// is null. Otherwise it returns the number of inserted rows.
    /// </summary>
    private int insert_row(System.Collections.Specialized.OrderedDictionary NewValues)
    {
        if (NewValues["item_id"] == null || NewValues["unit_id"] == null || NewValues["qty"] == null || NewValues["item_price"] == null)
        {
            return 0;
        }

        fun db1 = define_db();
        // Array positions match the {n} placeholders in the SQL below. Positions that are never
        // set stay null and are not referenced.
        object[] o = new object[16];
        o[12] = sql_text(order_id.Text);
        o[0] = sql_text(NewValues["item_id"]);
        o[1] = sql_text(NewValues["unit_id"]);
        // Quantity and price are stored as absolute values, so an entered -3 is saved as 3.
        o[2] = Math.Abs(Double.Parse(NewValues["qty"].ToString()));
        o[3] = Math.Abs(Double.Parse(NewValues["item_price"].ToString()));
        o[4] = sql_text(NewValues["remark"]);
        o[5] = sql_text(NewValues["tax_id"]);
        o[6] = NewValues["item_total"];
        o[7] = comp_id;

        o[10] = user_id;

        o[11] = Session["session_id"];


        // unit_id from the grid is matched against units.name, so the grid supplies a unit name.
        // The price goes through get_item_base_price, and tax is get_tax_value applied to qty ×
        // price. The currency comes from the type 41 record whose bill_no2 equals the order text.
        // The same quantity fills qty, qty_t and qty_pr.
        string cmd = string.Format(@"insert into items_temp(item_id,item_type_id,qty,qty_t,price,curr_id,remark,unit_id,u_val,
base_unit,qty_pr,tax_id,t_val,
user_id,session_id)
            values('{0}',(select item_type_id from items where id='{0}'),'{2}','{2}',
get_item_base_price('{0}','{1}',{3})
,(select curr_id from bills3 where comp_id={7} and bill_no2='{12}' and tr_type=41),'{4}',(select id from units where name='{1}')
            ,(select u_val from unit_item where item_id='{0}' and unit_id=(select id from units where name='{1}')),
(select unit_id from items where id='{0}'),{2},'{5}',
get_tax_value('{5}',{2}*{3}),
{10},'{11}')", o);



        int res = db1.excute_query_update_del(cmd);


        return res;
    }

    /// <summary>
    /// Changes one staged line, identified by no_ from the row key, within this session and user.
    /// It uses the same required-field rule and derived columns as insert_row.
    /// </summary>
    private int update_row(System.Collections.Specialized.OrderedDictionary NewValues,
        System.Collections.Specialized.OrderedDictionary Keys)
    {
        if (NewValues["item_id"] == null || NewValues["unit_id"] == null || NewValues["qty"] == null || NewValues["item_price"] == null)
        {
            return 0;
        }

        fun db1 = define_db();
        object[] o = new object[20];
        o[12] = sql_text(order_id.Text);
        o[0] = sql_text(NewValues["item_id"]);
        o[1] = sql_text(NewValues["unit_id"]);
        o[2] = Math.Abs(Double.Parse(NewValues["qty"].ToString()));
        o[3] = Math.Abs(Double.Parse(NewValues["item_price"].ToString()));
        o[4] = sql_text(NewValues["remark"]);
        o[5] = sql_text(NewValues["tax_id"]);
        o[6] = NewValues["item_total"];
        o[7] = comp_id;

        o[10] = user_id;

        o[11] = Session["session_id"];

        o[16] = sql_text(Keys["id"]);
        o[17] = NewValues["selected"];






        string cmd="";
        // A selected value of "0" deletes the line instead of updating it.
        if ((o[17] != null) && (o[17].ToString() == "0"))
        {
            cmd = string.Format(@"delete from items_temp where no_='{16}' and session_id='{11}' 
        and user_id={10};", o);
        }
        else
        {
            cmd = string.Format(@"update items_temp set item_id='{0}',
item_type_id=(select item_type_id from items where id='{0}'),unit_id=(select id from units where name='{1}'),qty={2},qty_t={2},qty_pr={2},
price=get_item_base_price('{0}','{1}',{3})
,remark='{4}',
u_val=(select u_val from unit_item where item_id='{0}' 
and unit_id=(select id from units where name='{1}')
)
,curr_id=(select curr_id from bills3 where comp_id={7} and bill_no2='{12}' and tr_type=41),
tax_id='{5}',t_val=get_tax_value('{5}',{2}*{3})

,user_id='{10}',session_id='{11}'

where no_='{16}' and session_id='{11}' and user_id={10};", o);
        }
        // The remarks statement runs only when the line change affected at least one row.
        string cmd2 = update_p_remarks();
        int res = db1.excute_query_update_del(cmd);
        if (res > 0)
        {
            db1.excute_query_update_del(cmd2);
        }

        return res;


    }

    /// <summary>
    /// Removes one staged line. It needs a key id, but matches no_ against the id taken from the
    /// values collection, limited to this session and user.
    /// </summary>
    private int delete_row(System.Collections.Specialized.OrderedDictionary NewValues
       , System.Collections.Specialized.OrderedDictionary Keys
        )
    {
        if (Keys["id"] == null)
        {
            return 0;
        }

        fun db1 = define_db();
        object[] o = new object[13];

        o[10] = user_id;
        o[11] = Session["session_id"];

        o[12] = sql_text(NewValues["id"]);

        string cmd = string.Format(@"delete from  items_temp  where no_='{12}' and session_id='{11}'
        and user_id={10};", o);


        int res = db1.excute_query_update_del(cmd);


        return res;


    }

    /// <summary>
    /// Rebinding reruns the grid's data source, so items_temp changes and total summaries show up.
    /// </summary>
    void refresh_gv()
    {
        ASPxGridView1.DataBind();

    }


    protected void UserControlChild1_AccountAdded(object sender, EventArgs e)
    {
    }
    public void ListnerMethod(string message)
    {

    }
    /// <summary>
    /// Searches depth-first. The parent's own FindControl runs first, then each child subtree in
    /// order, and the first match is returned. It returns null when no control has the id.
    /// </summary>
    public Control FindControlDeep(Control parent, string id)
    {
        var result = parent.FindControl(id);
        if (result == null)
            for (int i = 0; i < parent.Controls.Count; i++)
            {
                result = FindControlDeep(parent.Controls[i], id);
                if (result != null)
                {
                    break;
                }
            }
        return result;
    }
    /// <summary>
    /// Opens the account popup inside the add_account control, pre-filling the name and passing the
    /// company id. The parent account value depends on whether the type is "2". Each FindControl
    /// result is used without a null check, so the nested control ids must exist.
    /// </summary>
    void add_account_screen(String acc_name_add)
    {

        get_user_info();

        ASPxCallbackPanel cbp = add_account.FindControl("ASPxCallbackPanel2") as ASPxCallbackPanel;
        ASPxPopupControl pop_add_item = cbp.FindControl("ASPxPopupControl2") as ASPxPopupControl;

        ASPxPanel p = pop_add_item.FindControl("ASPxPanel1") as ASPxPanel;
        ASPxTextBox acc_name_add_ = p.FindControl("acc_name_add") as ASPxTextBox;
        ASPxComboBox acc_parent_add = p.FindControl("acc_parent_add") as ASPxComboBox;
        ASPxButton btn_add = p.FindControl("btn_add") as ASPxButton;
        ASPxHiddenField hf_comp_id = p.FindControl("hf_comp_id") as ASPxHiddenField;
        hf_comp_id.Set("cpVal", comp_id);

        pop_add_item.ShowOnPageLoad = true;
        acc_name_add_.Text = acc_name_add;

        if (Session["tr_type"].ToString() == "2")
            acc_parent_add.Value = "221";
        else
            acc_parent_add.Value = "123";
        acc_parent_add.Focus();
    }

    /// <summary>
    /// Opens the popup inside the add_item control with the typed text as the name. An empty text
    /// does nothing. The callback calls this when a non-numeric entry matches no existing item.
    /// </summary>
    void add_item_screen(String doc_ref_no_add)
    {
        if (doc_ref_no_add.Length == 0)
            return;
        ASPxCallbackPanel cbp = add_item.FindControl("ASPxCallbackPanel2") as ASPxCallbackPanel;
        ASPxPopupControl pop_add_item = cbp.FindControl("ASPxPopupControl2") as ASPxPopupControl;

        ASPxPanel p = pop_add_item.FindControl("ASPxPanel1") as ASPxPanel;
        ASPxTextBox acc_name_add = p.FindControl("acc_name_add") as ASPxTextBox;
        ASPxComboBox acc_parent_add = p.FindControl("acc_parent_add") as ASPxComboBox;
        ASPxHiddenField hf_comp_id = p.FindControl("hf_comp_id") as ASPxHiddenField;
        hf_comp_id.Set("cpVal", comp_id);
        pop_add_item.ShowOnPageLoad = true;
        acc_name_add.Text = doc_ref_no_add;
        acc_parent_add.Focus();

    }
    void add_currency_price()
    {
    }

    protected void ASPxGridView1_RowDeleted(object sender, DevExpress.Web.Data.ASPxDataDeletedEventArgs e)
    {
        refresh_gv();

    }
    /// <summary>
    /// Shows the Arabic header title when the type is unset or 42, and blanks it otherwise.
    /// </summary>
    void update_title()
    {
        if ((Session["tr_type"] == null) || (Session["tr_type"].ToString() == "42"))
        {
            (get_uc_control("header_bill", "bill_title") as ASPxLabel).Text = "أمر إنتاج";
        }
        else
        {
            (get_uc_control("header_bill", "bill_title") as ASPxLabel).Text = "";
        }
    }

    /// <summary>
    /// Applies the header discount to every staged line of this session. The entered amount is made
    /// positive, and empty counts as 0.
    /// </summary>
    void update_doc_total(bool new_p_id)
    {
        fun db2 = define_db();

        String cmd1 = "";
        double t_discount = Math.Abs(Double.Parse(discount.Text.Length == 0 ? "0" : discount.Text));
        // Discount type "0" passes the whole amount to get_disc_value for each line. Any other
        // type passes the amount divided by the number of lines. For example, 30 over 3 lines
        // passes 10 per line against qty × price × u_val.
        cmd1 = string.Format(@"update items_temp set  discount_id='" + sql_text(discount_type.Value) + "',d_val=" +
            (discount_type.Value.ToString() == "0" ? ("get_disc_value('" + sql_text(discount_type.Value) +
            "', " + t_discount + ", (qty * price * u_val)::numeric)") : ("get_disc_value('" + sql_text(discount_type.Value) +
            "', " + t_discount + "/(select count(*)::numeric from items_temp where session_id='{0}' and user_id={1}), (qty * price * u_val)::numeric)")) +
            "   where session_id='{0}' and user_id={1}",

           Session["session_id"], user_id);
        // The grid is rebound only when at least one line was updated.
        int res = db2.excute_query_update_del(cmd1);
        if (res > 0)
        {
            refresh_gv();
        }
    }

    /// <summary>
    /// Forces type 42, rebinds the header, republishes the ids to the client and reapplies buttons
    /// from the freshly bound status. Callers use it after a save or a status change.
    /// </summary>
    void refresh_form_layout()
    {
        Session["tr_type"] = "42";
        SqlDataSource1.SelectParameters["tr_type"].DefaultValue = (Session["tr_type"]).ToString();
        ASPxFormLayout1.DataBind();
        hf_tr_id.Set("cbVal", doc_ref_no.Text);
        hf_b_tr_id.Set("cbVal", tr_id.Text);
        reset_fields(false);
    }

    /// <summary>
    /// Writes the header and, for type 42, copies the staged lines. Without a valid licence it
    /// redirects and saves nothing. An empty grid also returns without saving or reporting.
    /// </summary>
    void bill_save(Boolean reset)
    {
        DB.fun db8 = define_db();
        if (!db8.check_lisence())
        {
            ASPxWebControl.RedirectOnCallback("/pages/contact_us.aspx");
            return;
        }
        if (ASPxGridView1.VisibleRowCount == 0)
        {
            return;
        }

        Boolean is_posted = hf_opt.Get("cbVal").ToString() == "1";

        // Array positions match the placeholders in the SQL below. Totals come from the grid
        // summaries and cost_t, with an empty cost treated as "0".
        object[] o = new object[40];
        o[0] = tr_id.Text;
        o[1] = (GetTotalSummaryValue_total());
        o[2] = sql_text(remarks.Text);
        o[3] = sql_text(doc_ref_no.Text);
        o[4] = sql_text(date_.Text);

        o[8] = Session["session_id"];
        o[9] = user_id;
        o[10] = comp_id;
        o[11] = user_id;
        o[12] = sql_text(Session["tr_type"]);

        o[13] = Math.Abs(Double.Parse(GetTotalSummaryValue2().ToString()));
        o[14] = discount_type.Value;
        o[15] = GetTotalSummaryValue3();
        o[16] = sql_text(cus_name.Value);
        o[20] = "0";
        o[22] = sql_text(cus_name.Text);//bill details

        o[23] = (cost_t.Text.Length == 0 ? "0" : cost_t.Text);
        o[24] = sql_text(tr_qty.Text);
        o[25] = sql_text(tr_unit.Value);
        o[29] = sql_text(cost_t.Text.Length == 0 ? "0" : cost_t.Text);
        o[30] = sql_text(order_id.Value);
        o[31] = sql_text(br_name.Value);
        // hf_factor is the scale set by get_temp_TRS2. The three cost columns are copied from the
        // type 41 record and multiplied by it; a cost1 of 100 and a factor of 2.4 give 240.
        o[32] = sql_text(hf_factor.Get("cbVal"));
        o[33] = sql_text(order_id.Text);
        // The two branch ids come from get_br_id_param1 with "-1" and "-2".
        o[34] = db8.get_br_id_param1("-1", comp_id);
        o[35] = db8.get_br_id_param1("-2", comp_id);

        int res = 0;
        // The update path needs both a record id in the form and one in Session. Otherwise a new
        // header is inserted.
        if ((tr_id.Text.Length > 0) && (Session["bill4_tr_id"] != null) && (Session["bill4_tr_id"].ToString() != ""))
        {
            //update header
            o[21] = sql_text(Session["bill4_tr_id"]);
            // The header is set to tran_status 2 and bill_type 2. Unit value and base unit are
            // looked up from unit_item and items.
            String cmd2 = string.Format(@"update bills3 set date_=date('{4}')
,amount={1},tax_amount={13},qty='{24}',
unit_id='{25}',base_unit=(select unit_id from items where id='{16}' and comp_id='{10}'),
u_val=(select u_val from unit_item where item_id='{16}' and unit_id='{25}'),
item_id='{16}',tran_status=2,bill_type=2,
bill_no2='{3}',remarks='{2}',
bill_no={20},user_id={11} ,param2='{22}'
,cost_t='{29}',order_id='{30}',br_id3='{31}'
,br_id1={34},br_id2={35}
,cost1=(select cost1*'{32}' from bills3 where comp_id={10} and bill_no2='{33}'  and tr_type=41)
,cost2=(select cost2*'{32}' from bills3 where comp_id={10} and bill_no2='{33}'  and tr_type=41)
,cost3=(select cost3*'{32}' from bills3 where comp_id={10} and bill_no2='{33}'  and tr_type=41)
where id='{21}' and comp_id={10}", o);


            // The old lines are deleted so the staged set can replace them whole.
            String cmd3 = string.Format(@"delete from bill_transactions3 where bill_id=(select id from bills3 where id='{21}' and comp_id={10})", o);



            String cmd4 = "";
            if (Session["tr_type"].ToString() == "42")
            {
                cmd4 = string.Format(@"insert into bill_transactions3(bill_id,item_id,item_type_id,
qty,qty_t,qty_pr,cost_price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val)
select (select id from bills3 where id='{21}'),item_id,item_type_id,
qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val
 from items_temp where session_id='{8}' and user_id='{9}' and exists(select 1 from bills3 where id='{21}' and comp_id={10}) ", o);

            }

            // An existing record is rewritten only while its status text is "0". For any other
            // status, res stays 0 and the client receives cp_error.
            if (tr_status.Text.Equals("0"))
            {
                res = db8.ExecuteTransaction(new string[] { cmd2, cmd3, cmd4 });

            }
        }
        else
        {
            //insert header
            o[21] = db8.excute_query("select COALESCE(max(id),0) +1  from bills3 ");
            String cmd = string.Format(@"insert into bills3(id,tr_type,date_,amount,tax_amount,item_id,tran_status,
bill_type,bill_no2,remarks,bill_no,comp_id,user_id,r_user_id,param2
,qty,unit_id,u_val,base_unit,cost_t,order_id,br_id3,br_id1,br_id2,
cost1,cost2,cost3,curr_id)
values({21},'{12}',date('{4}'),{1},{13}
,'{16}','2',2,'{3}','{2}',{20},{10},{11},{11},'{22}','{24}',
'{25}',
(select u_val from unit_item where item_id='{16}' and unit_id='{25}'),
(select unit_id from items where id='{16}' and comp_id='{10}')
,'{29}','{30}','{31}',{34},{35}
,(select cost1*'{32}' from bills3 where comp_id={10} and bill_no2='{33}'  and tr_type=41)
,(select cost2*'{32}' from bills3 where comp_id={10} and bill_no2='{33}'  and tr_type=41)
,(select cost3*'{32}' from bills3 where comp_id={10} and bill_no2='{33}'  and tr_type=41)
,(select curr_id from bills3 where comp_id={10} and bill_no2='{33}'  and tr_type=41)


)", o);

            String cmd2 = "";
            if (Session["tr_type"].ToString() == "42")
            {
                cmd2 = string.Format(@"insert into bill_transactions3(bill_id,item_id,item_type_id,
qty,qty_t,qty_pr,cost_price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val)
select {21},item_id,item_type_id,
qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,base_unit,tax_id,t_val,discount_id,d_val
 from items_temp where session_id='{8}' and user_id='{9}' ", o);

            }

            // Header and lines go in one transaction. For type 42, the lines are read from
            // items_temp for this session and user.
            res = db8.ExecuteTransaction(new string[] { cmd, cmd2 });
        }

        // On success the new or existing id becomes the open record. The form is rebound, which
        // also sets hf_opt to "2".
        if (res > 0)
        {

            ASPxCallbackPanel1.JSProperties["cp_bill_succ"] = true;

            Session["bill4_tr_id"] = o[21];
            tr_id.Text = Session["bill4_tr_id"].ToString();

            refresh_form_layout();
            refresh_gv();

            if (hf_opt.Get("cbVal").ToString() == "1")
            {
            }
        }
        else
        {
            ASPxCallbackPanel1.JSProperties["cp_error"] = true;

        }
        // When a previous page was stored in the request's Context.Items, the client is redirected
        // there after the save attempt, whatever the outcome.
        if (Context.Items["prevPage"] != null)
        {
            ASPxWebControl.RedirectOnCallback(Context.Items["prevPage"].ToString());
        }
    }



    /// <summary>
    /// Uses the same licence and empty-grid guards as bill_save. It deletes the lines first and the
    /// header second in one transaction. Both deletes are limited to the company, the type and
    /// check_user on r_user_id.
    /// </summary>
    void bill_delete()
    {
        DB.fun db8 = define_db();
        if (!db8.check_lisence())
        {
            ASPxWebControl.RedirectOnCallback("/pages/contact_us.aspx");
            return;
        }
        if (ASPxGridView1.VisibleRowCount == 0)
        {
            return;
        }
        object[] o = new object[11];
        o[0] = sql_text(tr_id.Text);
        o[1] = (GetTotalSummaryValue());
        o[2] = remarks.Text;
        o[3] = doc_ref_no.Text;
        o[4] = date_.Text;
        o[5] = "-3";

        o[6] = sql_text(Session["tr_type"]);

        o[8] = Session["session_id"];
        o[9] = user_id;

        o[10] = comp_id;

        String cmd2 = string.Format(@"delete from bill_transactions3 
where bill_id='{0}' and exists(select 1 from bills3 b where b.id=bill_transactions3.bill_id
and b.comp_id='{10}' and b.tr_type='{6}' and check_user(b.r_user_id,{9}))
", o);



        String cmd = string.Format(@"delete from bills3 
where id='{0}' and comp_id='{10}'  and tr_type='{6}' and check_user(r_user_id,{9})
", o);



        int res = db8.ExecuteTransaction(new string[] { cmd2, cmd });

        // After a successful delete the form starts a fresh record.
        if (res > 0)
        {
            tr_id.Text = "";
            reset_fields(true);
            refresh_gv();
        }

    }


    /// <summary>
    /// Saves, then sends the client to print_bill.aspx. A successful save rebinds the form and sets
    /// hf_opt to "2", so the saved id reaches the print page through p_tr_id.
    /// </summary>
    void print_bill()
    {
        bill_save(false);
        if (hf_opt.Get("cbVal").ToString() == "2")
        {
            Session["p_tr_id"] = (tr_id.Text);
        }
        ASPxCallbackPanel1.JSProperties["cp_redirect"] = true;
        ASPxCallbackPanel1.JSProperties["cp_redirect_url"] = "print_bill.aspx";
    }

    void print_bill2()
    {
        bill_save(true);
        if (hf_opt.Get("cbVal").ToString() == "2")
        {
            Session["p_tr_id"] = (tr_id.Text);
        }
        ASPxCallbackPanel1.JSProperties["cp_redirect"] = true;
        ASPxCallbackPanel1.JSProperties["cp_redirect_url"] = "print_bill.aspx";
    }

    /// <summary>
    /// Dispatches on the parameter string from client script. Each known code runs one action. Any
    /// other non-numeric text is treated as an item name to look up.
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
                // Saving needs an item. The item must also not appear among its own detail lines.
                if (cus_name.Value == null)
                {
                    cus_name.ErrorText = "*";
                    return;
                }


                if (check_product_in_details())
                {
                    cus_name.ErrorText = "*Exist in details";
                    cus_name.Text = "";
                    ASPxCallbackPanel1.JSProperties["cp_error"] = true;
                    return;

                }
                bill_save(true);


            }
            else if (e.Parameter.ToString().Equals("-1"))
            {
                // Code "-1" deletes the open record.
                bill_delete();
            }
            else if (e.Parameter.ToString().Equals("2"))
            {
                // Code "2" reapplies the discount. Code "3" does the same only when hf holds a
                // cbVal entry.
                update_doc_total(false);
            }
            else if (e.Parameter.ToString().Equals("3"))
            {
                if ( hf.Get("cbVal")!=null)
                    update_doc_total(false);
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
            else if (e.Parameter.ToString().Equals("6")) //new
            {
                // Code "6" remembers the record being left in b_tr_id and in hf_b_tr_id, then
                // starts a new one dated today.
                Session["b_tr_id"] = Session["bill4_tr_id"];
                hf_b_tr_id.Set("cbVal", Session["bill4_tr_id"].ToString());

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
                // Code "10" commits the grid's pending edits, which raises the batch update
                // handler.
                ASPxGridView1.UpdateEdit();
            }
            else if (e.Parameter.ToString().Equals("11"))
            {

                // Code "11" reapplies the discount only when the client flagged a change with "1".
                if (hf_change.Contains("cbVal"))
                {
                    if (hf_change.Get("cbVal").ToString() == "1")
                        update_doc_total(false);
                }


                update_reset_amount();
            }
            else if (e.Parameter.ToString().Equals("12"))
            {


                update_reset_amount();
            }
            else if (e.Parameter.ToString().Equals("-400"))
            {
                DB.fun db7 = define_db3();
                // Codes "-400" and "-500" take the order from the control. When the control is
                // empty, they fall back to the value the client stored in hf_det, and "-500" fills
                // the unit the same way.
                if ((!string.IsNullOrEmpty(order_id.Text)) || ((hf_det.Contains("cbVal_order_id")) &&
                    !string.IsNullOrEmpty(hf_det.Get("cbVal_order_id").ToString())))
                {
                    if (string.IsNullOrEmpty(order_id.Text) && (hf_det.Contains("cbVal_order_id")))
                    {
                        order_id.Text = hf_det.Get("cbVal_order_id").ToString();
                        order_id.Value = hf_det.Get("cbVal_order_id");
                    }
                    fetch_order_det(order_id.Text);

                }

            }

            else if (e.Parameter.ToString().Equals("-500"))
            {
                DB.fun db7 = define_db3();
                if ((!string.IsNullOrEmpty(order_id.Text)) ||
                    ((hf_det.Contains("cbVal_order_id")) &&
                    !string.IsNullOrEmpty(hf_det.Get("cbVal_order_id").ToString()))
                    ||
                    ((hf_det.Contains("cbVal_tr_unit")) &&
                    !string.IsNullOrEmpty(hf_det.Get("cbVal_tr_unit").ToString()))

                    )
                {
                    if (string.IsNullOrEmpty(order_id.Text) && (hf_det.Contains("cbVal_order_id")))
                    {
                        order_id.Text = hf_det.Get("cbVal_order_id").ToString();
                        order_id.Value = hf_det.Get("cbVal_order_id");
                    }
                    if (string.IsNullOrEmpty(tr_unit.Text) && (hf_det.Contains("cbVal_tr_unit")))
                    {
                        tr_unit.Text = hf_det.Get("cbVal_tr_unit").ToString();
                    }

                }
                // With both an order and an item, the lines are rebuilt from the type 41 record.
                // Otherwise the staged lines are cleared.
                if ((order_id.Value != null) && (cus_name.Value != null))
                {
                    get_temp_TRS2(Session["session_id"].ToString(), comp_id, user_id, cus_name.Value.ToString(), order_id.Text.ToString(),
                       tr_unit.Text, tr_qty.Text);
                }
                else
                {
                    reset_table();
                }

            }
            else if (e.Parameter.ToString().Equals("-600"))
            {
                // Code "-600" starts production. If any line still shows a positive balance, the
                // client is sent to add_adj2.aspx with t=21 and this record, and the status stays
                // unchanged.
                Session["bill4_tr_id"] = tr_id.Text;
                DB.fun db7 = define_db3();

                DataTable dt = get_item_order_balance(tr_id.Text, "-1", comp_id);
                if (dt != null && dt.Rows.Count > 0)
                {
                    ASPxCallbackPanel1.JSProperties["cp_redirect"] = true;
                    ASPxCallbackPanel1.JSProperties["cp_redirect_url"] = "add_adj2.aspx?t=21&id=0&r=" + tr_id.Text;
                    refresh_form_layout();
                    return;

                }
                // Moves status 0 to 1 only. A repeated request finds no status 0 row and changes
                // nothing.
                String cmd = string.Format(@"update bills3 set status=1 where status=0 and tr_type=42 and comp_id={0} and id='{1}'  ",
                    comp_id, sql_text(tr_id.Text));

                int res = db7.excute_query_update_del(cmd);

                if (res > 0)
                {
                    get_temp_TRS(Session["session_id"].ToString(), comp_id, user_id, tr_id.Text);
                    refresh_form_layout();
                    return;

                }

            }
            else if (e.Parameter.ToString().Equals("-700"))
            {
                DB.fun db7 = define_db3();

                // Code "-700" moves status 1 to 2.
                String cmd = string.Format(@"update bills3 set status=2 where status=1 and tr_type=42 and comp_id={0} and id='{1}'  ",
                    comp_id, sql_text(tr_id.Text));

                int res = db7.excute_query_update_del(cmd);

                if (res > 0)
                {

                    refresh_form_layout();
                    return;

                }

            }
            else if (e.Parameter.ToString().Equals("-800"))
            {
                DB.fun db7 = define_db3();

                // Code "-800" adds the quantity typed in item_type_add to qty_p only while status
                // is 2 and it fits in qty - qty_p. With qty 100 and qty_p 60, entering 40 succeeds
                // and entering 50 changes nothing. qty_t keeps the last entered amount.
                String cmd = string.Format(@"update bills3 set qty_t='{2}',qty_p=qty_p+'{2}' where tr_type=42 and status=2 and comp_id={0} and id='{1}'  and qty-qty_p>='{2}'::real  ",
                    comp_id, sql_text(tr_id.Text), sql_text(item_type_add.Text));

                int res = db7.excute_query_update_del(cmd);
                if (res > 0)
                {
                    // Once the produced total reaches the ordered quantity, status moves to 3.
                    cmd = string.Format(@"update bills3 set status=3  where tr_type=42 and status=2 and comp_id={0} and id='{1}'  and qty=qty_p  ",
                    comp_id, sql_text(tr_id.Text));
                    db7.excute_query_update_del(cmd);
                    refresh_form_layout();
                    return;

                }
            }
            else
            {
                // A non-numeric parameter that check_item_exist does not find opens the add-item
                // popup.
                if (!is_number(e.Parameter.ToString()))
                {

                    int ck = check_item_exist(e.Parameter.ToString(), comp_id);
                    if (ck == 0)
                    {
                        add_item_screen(e.Parameter.ToString());
                        return;

                    }

                }
            }
        }
    }

    /// <summary>
    /// Returns the lines of a type 42 record that still show a quantity above zero. Lines with
    /// matching stock rows in branch br_id_ use qty_pr minus the net stock movement, rounded to 2
    /// places and multiplied by u_val and c_val. Movement signs depend on tr_type's first digit,
    /// is_back, adj_id and the branch direction. Lines without such rows use qty_pr itself.
    /// </summary>
    DataTable get_item_order_balance(String tr_id_, String br_id_, String comp_id_)
    {
        String str1 = string.Format(@"select  
a.item_id,a.item_type_id  ,COALESCE(b.item_qty,a.qty_pr)  qty,COALESCE(b.item_qty,a.qty_pr)   qty_t, COALESCE(b.sls_u_price,a.sls_u_price) price,
COALESCE(b.curr_id,a.curr_id_) curr_id ,COALESCE(b.remarks,a.remark) remarks ,a.unit_id,a.u_val,a.base_unit, COALESCE(b.item_qty,a.qty_pr)  qty_pr  
from  (select a.*,b.curr_id curr_id_ from bill_transactions3_v a,bills3 b   where a.bill_id=b.id and b.id='{0}' and b.comp_id='{2}' and b.tr_type=42 ) 
a left join (select  d.id item_id,d.item_type_id,c.name _id,d.name item_name ,f. qty_pr- round(sum(case when substring(a.tr_type::text,1,1)='2' and a.is_back=0 then b.qty_pr*b.u_val*b.c_val  when a.tr_type=2 and a.is_back=1 then b.qty_pr*-1*b.u_val*b.c_val  when substring(a.tr_type::text,1,1)='1' and a.is_back=0 then b.qty_pr*-1*b.u_val*b.c_val when a.tr_type=1 and a.is_back=1 then b.qty_pr*b.u_val*b.c_val when substring(a.tr_type::text,1,1)='3' and a.is_back=0 and c.id=a.br_id then b.qty_pr*-1*b.u_val*b.c_val  when a.tr_type=4 and a.adj_id in(2,4) and c.id=a.br_id then b.qty_pr*b.u_val*b.c_val  when a.tr_type=4 and a.adj_id not in(2,4) and c.id=a.br_id then b.qty_pr*-1*b.u_val*b.c_val  when substring(a.tr_type::text,1,1)='3' and a.is_back=0 and c.id=a.to_br_id then b.qty_pr*b.u_val*b.c_val else 0 end )::numeric,2)*f.u_val*f.c_val  as item_qty,h.curr_id,'' remarks,f.unit_id,f.u_val,f.base_unit,f.sls_u_price from bills a,bill_transactions_v b,branches c,items d ,bill_transactions3_v f,bills3 h where a.id=b.bill_id  and (c.id=a.br_id or c.id=a.to_br_id)  and b.item_id=d.id and f.item_id=d.id and f.bill_id=h.id and h.tr_type=42 and c.id={1} and c.comp_id='{2}' and h.id='{0}' and h.comp_id='{2}'  group by c.name,d.name,d.id ,d.item_type_id,f.item_id,h.curr_id,f.unit_id,f.u_val,f.c_val,f.base_unit,f.qty_pr,f.sls_u_price) b on (a.item_id=b.item_id )   where COALESCE(b.item_qty,a.qty_pr)  >0 ", sql_text(tr_id_), br_id_, comp_id_);
        fun db1 = define_db3();
        DataTable dt_tran = db1.Get_Data(str1);
        return dt_tran;
    }
    /// <summary>
    /// Counts this session's staged lines whose item equals the selected item. It returns true when
    /// there is at least one.
    /// </summary>
    Boolean check_product_in_details()
    {
        Boolean res = false;
        DB.fun db7 = define_db3();
        string cmd = string.Format(@"select count(*)
from items_temp where check_user(user_id,{0}) and session_id='{1}' and item_id='{2}' ",
              user_id, Session["session_id"], sql_text(cus_name.Value));
        int res2 = int.Parse(db7.excute_query(cmd));
        if (res2 > 0)
        {
            return true;
        }
        return res;
    }

    void update_reset_amount()
    {
        // Returns at once when cost_t is empty.
        if (cost_t.Text.Length == 0)
            return;
        Double amount_f = (GetTotalSummaryValue_total());
    }
    protected void account_money_ButtonClick(object source, ButtonEditClickEventArgs e)
    {
    }
    /// <summary>
    /// Cancels the pending action and leaves the grid's edit mode.
    /// </summary>
    protected void CancelEditing(System.ComponentModel.CancelEventArgs e)
    {
        e.Cancel = true;
        this.ASPxGridView1.CancelEdit();

    }

    /// <summary>
    /// Applies a whole batch of grid changes to items_temp. Deletes run first. If validation
    /// flagged an unknown item through cpHasErrors, the batch stops before any insert or update.
    /// e.Handled stops the grid from running its own data source commands.
    /// </summary>
    protected void ASPxGridView1_BatchUpdate(object sender, ASPxDataBatchUpdateEventArgs e)
    {

        get_user_info();
        DB.fun db1 = define_db();

        ASPxGridView gridView = sender as ASPxGridView;
        int res = 0;
        // Each change sets cpHasChnage, under that exact key, for client script.
        foreach (ASPxDataDeleteValues values in e.DeleteValues)
        {
            res = delete_row(values.Values, values.Keys);
            gridView.JSProperties["cpHasChnage"] = true;



        }

        if (gridView.JSProperties.ContainsKey("cpHasErrors") && (bool)gridView.JSProperties["cpHasErrors"])
        {
            gridView.JSProperties["cpHasErrors"] = true;

            e.Handled = true;
            return;
        }
        foreach (ASPxDataInsertValues values in e.InsertValues)
        {
            res = insert_row(values.NewValues);
            // After a successful insert the grid moves to its last page, where new rows appear.
            if (res > 0)
            {
                ASPxGridView1.PageIndex = ASPxGridView1.PageCount - 1;
            }
            gridView.JSProperties["cpHasChnage"] = true;

        }
        foreach (ASPxDataUpdateValues values in e.UpdateValues)
        {
            res = update_row(values.NewValues, values.Keys);
            gridView.JSProperties["cpHasChnage"] = true;
        }

        e.Handled = true;

        // The item calculations are rebuilt in the background once the batch is applied.
        item_qty_thread();
    }

    protected void OnInit_unit(object sender, EventArgs e)
    {
    }

    /// <summary>
    /// Rebinds the combo only when the requested value parses as an integer. Null or non-numeric
    /// values are ignored.
    /// </summary>
    protected void OnItemRequestedByValue(object source, ListEditItemRequestedByValueEventArgs e)
    {
        int value = 0;
        if (e.Value == null || !Int32.TryParse(e.Value.ToString(), out value))
            return;

        ASPxComboBox combo = source as ASPxComboBox;
        combo.DataBind();

    }

    /// <summary>
    /// Fills a combo in one of two ways. A numeric item id in h_item_id loads that item's units,
    /// and h_item_id is then reset to "-1" so the next request does not reuse it. Otherwise hf's
    /// cpVal is split on '|'.
    /// </summary>
    protected void OnItemsRequestedByFilterCondition(object source, ListEditItemsRequestedByFilterConditionEventArgs e)
    {
        ASPxComboBox comboBox = source as ASPxComboBox;
        int CountryKey = GetCurrentCountry();
        String CountryKey_str = GetCurrentParam();
        if (CountryKey != -1)
        {
            h_item_id.Set("cbVal", "-1");
            SqlDataSource_units.SelectParameters["item_id"].DefaultValue = CountryKey.ToString();
            comboBox.DataSource = SqlDataSource_units;
            comboBox.DataBind();

        }
        else if (CountryKey_str.Length > 0)
        {
            if (CountryKey_str.Contains("|"))
            {

                hf.Set("cbVal", "-1");
                string[] s1 = CountryKey_str.Split('|');
                // A split starting with "-1" and having at least three parts asks get_item_price
                // for an item price. The price and a fixed quantity of 10 go back to the client,
                // and the quantity is shown in a hint on the qty field.
                if (s1[0] == "-1" && s1.Length > 2)
                {
                    //serial,branch,account,item type
                    DB.fun db1 = define_db();
                    Session["b_tr_id"] = "0";

                    double item_price_debit = db1.get_item_price(s1[1], "0", int.Parse(Session["tr_type"].ToString()), false, Session["r_tr_id"].ToString(), int.Parse(Session["tr_type"].ToString()), s1[2]);
                    double item_qty = 10;
                    comboBox.JSProperties["cpPrice"] = item_price_debit;
                    comboBox.JSProperties["cpQty"] = item_qty;

                    ASPxHint1.Content = item_qty.ToString();
                    ASPxHint1.TargetSelector = @"qty";
                }

            }

        }

    }

    /// <summary>
    /// Returns the numeric value of h_item_id's cbVal, or -1 when the entry is missing or not
    /// numeric.
    /// </summary>
    private int GetCurrentCountry()
    {
        object cpValue = null;
        if (h_item_id.TryGet("cbVal", out cpValue))
        {
            if (is_number(cpValue.ToString()))
            {
                return Convert.ToInt32(cpValue);
            }
            else
                return -1;
        }
        else
            return -1;
    }
    /// <summary>
    /// Returns hf's cpVal as text, or an empty string when the entry is missing.
    /// </summary>
    private string GetCurrentParam()
    {
        object cpValue = null;
        if (hf.TryGet("cpVal", out cpValue))
        {


            return cpValue.ToString();
        }
        else
            return "";


    }

    /// <summary>
    /// New grid rows start with a tax id of -1.
    /// </summary>
    protected void ASPxGridView1_InitNewRow(object sender, ASPxDataInitNewRowEventArgs e)
    {
        e.NewValues["tax_id"] = -1;
    }

    /// <summary>
    /// Writes the edited row to items_temp through update_row as soon as the grid raises the
    /// update.
    /// </summary>
    protected void ASPxGridView1_RowUpdating(object sender, DevExpress.Web.Data.ASPxDataUpdatingEventArgs e)
    {
        update_row(e.NewValues, e.Keys);
    }
    /// <summary>
    /// Marks item, unit, quantity and price as required. It then checks that the item value is
    /// numeric. A typed name fails with ":Not found" and sets cpHasErrors, cpAddAccount and
    /// cpCusName, so the client can offer to add the item and the batch update stops early.
    /// </summary>
    protected void ASPxGridView1_RowValidating(object sender, DevExpress.Web.Data.ASPxDataValidationEventArgs e)
    {
        DB.fun db1 = define_db();
        col_names.Clear();
        col_names.Add("item_id");
        col_names.Add("unit_id");



        col_names.Add("qty");
        col_names.Add("item_price");
        Boolean isnotov = true;

        foreach (DevExpress.Web.GridViewColumn column in ASPxGridView1.Columns)
        {
            DevExpress.Web.GridViewDataColumn dataColumn = column as DevExpress.Web.GridViewDataColumn;
            if (dataColumn == null)
                continue;
            if (col_names.Contains(dataColumn.FieldName) && e.NewValues[dataColumn.FieldName] == null)
            {
                e.Errors[dataColumn] = "*Required";
                isnotov = false;

            }



        }
        if (!isnotov)
            return;
        if (e.NewValues["item_id"] == null || e.NewValues["unit_id"] == null)
            return;

        if (!is_number(e.NewValues["item_id"].ToString()))
        {
            e.Errors[ASPxGridView1.Columns["item_id"]] = e.NewValues["item_id"].ToString() + ":Not found";
            ASPxGridView1.JSProperties["cpHasErrors"] = true;
            ASPxGridView1.JSProperties["cpAddAccount"] = true;
            ASPxGridView1.JSProperties["cpCusName"] = e.NewValues["item_id"].ToString();
            return;
        }



    }
    /// <summary>
    /// Keeps the first error recorded for a column and ignores later ones.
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

    /// <summary>
    /// Net = base + |tax| − round(discount) + round(other cost). A negative tax summary is first
    /// taken off the base. Example: C1 1000 and C2 -50 give 950 + 50 = 1000, while C2 50 gives
    /// 1050. A discount of 20.4 rounds to 20, giving 1030, and a cost of 99.5 rounds to even, 100,
    /// giving 1130.
    /// </summary>
    protected double GetTotalSummaryValue_total()
    {
        string[] tot = new string[4];
        tot[0] = (GetTotalSummaryValue1()).ToString();
        tot[1] = GetTotalSummaryValue2().ToString();
        tot[2] = GetTotalSummaryValue3().ToString();
        tot[3] = GetTotalSummaryValue4().ToString();

        double res = (double.Parse(tot[1]) < 0 ?
                       double.Parse(tot[0]) - Math.Abs(double.Parse(tot[1])) : double.Parse(tot[0]))
                        + Math.Abs(double.Parse(tot[1])) - Math.Round(double.Parse(tot[2])) + Math.Round(double.Parse(tot[3]));


        return res;
    }

    /// <summary>
    /// Builds the multi-line summary text. The base, tax, discount and other-cost lines appear only
    /// when their value's text is not "0". The final net line uses the same formula as
    /// GetTotalSummaryValue_total.
    /// </summary>
    protected object GetTotalSummaryValue()
    {

        object res = Resource.total;
        string[] tot = new string[6];
        tot[0] = (GetTotalSummaryValue1()).ToString();
        tot[1] = GetTotalSummaryValue2().ToString();
        tot[2] = GetTotalSummaryValue3().ToString();
        tot[3] = GetTotalSummaryValue4().ToString();

        if (tot[0] != "0")
        {
            res += "= " + format_number(double.Parse(tot[1]) < 0 ?
                       double.Parse(tot[0]) - Math.Abs(double.Parse(tot[1])) : double.Parse(tot[0]));
        }
        if (tot[1] != "0")
        {
            res += "\n" + Resource.tax + "=   " + format_number(Math.Abs(double.Parse(tot[1])));
        }

        if (tot[2] != "0")
        {
            res += "\n" + Resource.discount + "   =  " + format_number(Math.Round(double.Parse(tot[2])));
        }
        if (tot[3] != "0")
        {
            res += "\n" + Resource.other_cost + "   =  " + format_number(Math.Round(double.Parse(tot[3])));
        }

        res += "\n" + Resource.net + "  =  " + format_number((double.Parse(tot[1]) < 0 ?
                  double.Parse(tot[0]) - Math.Abs(double.Parse(tot[1])) : double.Parse(tot[0]))
                  + Math.Abs(double.Parse(tot[1])) - Math.Round(double.Parse(tot[2])) + Math.Round(double.Parse(tot[3])));
        return res;
    }

    /// <summary>
    /// Reads the grid's summary tagged C1_Sum as an absolute value. First throws if no summary has
    /// that tag.
    /// </summary>
    protected object GetTotalSummaryValue1()
    {
        ASPxSummaryItem item = ASPxGridView1.TotalSummary.First(i => i.Tag == "C1_Sum");
        object value = Math.Abs(double.Parse(ASPxGridView1.GetTotalSummaryValue(item).ToString()));
        return value;
    }
    /// <summary>
    /// Unlike the other summaries, the tax summary keeps its sign. The total formulas use that sign
    /// to choose how the base is computed.
    /// </summary>
    protected object GetTotalSummaryValue2()
    {
        ASPxSummaryItem item = ASPxGridView1.TotalSummary.First(i => i.Tag == "C2_Sum");
        object value = double.Parse(ASPxGridView1.GetTotalSummaryValue(item).ToString()) ;
        return value;
    }
    protected object GetTotalSummaryValue3()
    {
        ASPxSummaryItem item = ASPxGridView1.TotalSummary.First(i => i.Tag == "C3_Sum");
        object value = Math.Abs(double.Parse(ASPxGridView1.GetTotalSummaryValue(item).ToString()));
        return value;
    }
    /// <summary>
    /// The other cost is cost_t as an absolute value, with an empty field counting as 0.
    /// </summary>
    protected object GetTotalSummaryValue4()
    {

        object value = Math.Abs(double.Parse(cost_t.Text.Length == 0 ? "0" : cost_t.Text));
        return value;
    }

    /// <summary>
    /// Hides the button while the grid is editing a row.
    /// </summary>
    protected void btnAdd_Load(object sender, EventArgs e)
    {
        (sender as ASPxButton).Visible = !this.ASPxGridView1.IsEditing;
    }


    /// <summary>
    /// The amount is valid only when its text equals the full summary text from
    /// GetTotalSummaryValue. The error message shows the expected text after an asterisk.
    /// </summary>
    protected void amount_Validation(object sender, DevExpress.Web.ValidationEventArgs e)
    {
        string d0 = GetTotalSummaryValue().ToString();
        if (d0.Length == 0)
        {
            e.IsValid = true;
            return;

        }
        if (!amount.Text.Equals(d0))
        {
            e.IsValid = false;
            e.ErrorText = "*" + d0;
            return;

        }
        e.IsValid = true;
        if (amount.Text.Length == 0)
        {
            amount.Text = d0;
        }

    }
    protected void amount_ButtonClick(object source, ButtonEditClickEventArgs e)
    {
    }

    protected void ASPxFormLayout1_LayoutItemDataBound(object sender, DevExpress.Web.LayoutItemDataBoundEventArgs e)
    {
    }

    protected void ASPxPager1_PageIndexChanged(object sender, EventArgs e)
    {

    }

    /// <summary>
    /// The first button stores the selected item's id, with "-" stored as "0", and its name in
    /// Session.
    /// </summary>
    protected void cus_name_ButtonClick(object source, ButtonEditClickEventArgs e)
    {
        if (e.ButtonIndex == 0 && (cus_name.Value != null))
        {
            Session["cus_details_id"] = cus_name.Value.ToString() == "-" ? "0" : cus_name.Value.ToString();
            Session["cus_details_name"] = cus_name.Text.ToString();



        }


    }

    /// <summary>
    /// Price, quantity and total cells show their values through format_number.
    /// </summary>
    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        if (e.Column.FieldName == "item_price" || e.Column.FieldName == "qty"
             || e.Column.FieldName == "item_total")
            e.DisplayText = format_number(e.Value);
    }

    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
    }

    /// <summary>
    /// Loads the unit list for the given item id. The unit already shown stays selected when the
    /// new list contains it. Otherwise the first unit is chosen, and an empty list leaves tr_unit
    /// unchanged.
    /// </summary>
    protected void FillCityCombo(BootstrapComboBox cmb, int country)
    {
        if (String.IsNullOrEmpty(country.ToString()))
            return;

        SqlDataSource_branches.SelectParameters["item_id"].DefaultValue = country.ToString();
        cmb.DataBindItems();
        cmb.DataBind();
        string oldField = tr_unit.Text;

        if (oldField != null)
        {
            for (int i = 0; i < cmb.Items.Count; i++)
            {
                if (cmb.Items[i].Text.ToString().Equals(oldField.ToString()))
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
    /// Remembers the item in Session and loads its type 41 records into the order combo. It
    /// auto-selects only when nothing is selected and the page was not opened with an r reference,
    /// so a pre-filled order is not replaced. A match on the current order text wins; otherwise the
    /// first entry is chosen.
    /// </summary>
    protected void FillOrdersCombo(BootstrapComboBox cmb, int country)
    {
        if (String.IsNullOrEmpty(country.ToString()))
            return;
        Session["bill42_item_id"] = country.ToString();
        SqlDataSource_design.SelectParameters["item_id"].DefaultValue = country.ToString();
        cmb.DataBindItems();
        cmb.DataBind();

        String add_dis_value_ = (order_id.Text);

        if (cmb.Items.Count > 0 && cmb.SelectedIndex == -1 && Request.QueryString["r"]==null)
        {

            if (add_dis_value_ != null)
            {
                for (int i = 0; i < cmb.Items.Count; i++)
                {
                    if (cmb.Items[i].Text.ToString().Equals(add_dis_value_.ToString()))
                    {
                        cmb.SelectedIndex = i;
                        order_id.Value = cmb.Items[i].Value;
                        order_id.Text = cmb.Items[i].Text;
                        return;
                    }
                }
            }
            if (cmb.Items.Count > 0)
            {
                cmb.SelectedIndex = 0;
                order_id.Value = cmb.Items[0].Value;
                order_id.Text = cmb.Items[0].Text;
            }
        }
    }
    /// <summary>
    /// Returns after checking that both arguments are non-empty and does nothing else.
    /// </summary>
    protected void FillitemsGv(ASPxComboBox cmb, int item_id_, String bill_no_)
    {
        if (String.IsNullOrEmpty(item_id_.ToString()))
            return;
        if (String.IsNullOrEmpty(bill_no_.ToString()))
            return;
    }

    /// <summary>
    /// Shared by the order and unit combos. get_item_id resolves the selected item's id from its
    /// display text, and int.Parse throws if the result is not numeric. Nothing loads until an item
    /// is chosen.
    /// </summary>
    protected void tr_unit_ItemsRequestedByFilterCondition(object source, ListEditItemsRequestedByFilterConditionEventArgs e)
    {
        DB.fun db49 = define_db3();
        if (cus_name.Text != null && cus_name.Text.Length > 0)
        {
            int country = int.Parse(get_item_id(cus_name.Text.ToString(), comp_id.ToString()));

            if ((source as BootstrapComboBox) == order_id)
            {
                FillOrdersCombo(source as BootstrapComboBox, country);
            }
            else if ((source as BootstrapComboBox) == tr_unit)
            {
                FillCityCombo(source as BootstrapComboBox, country);
            }
        }

        return;
    }

    protected void tr_unit_ItemRequestedByValue(object source, ListEditItemRequestedByValueEventArgs e)
    {

    }
    protected void order_id_ValueChanged(object sender, EventArgs e)
    {

    }

    /// <summary>
    /// A non-null parameter enters an empty block, so this callback changes nothing.
    /// </summary>
    protected void tr_unit_Callback(object sender, CallbackEventArgsBase e)
    {
        if (e.Parameter != null)
        {
        }
    }
}
