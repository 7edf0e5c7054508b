/*
 * Stock documents are listed, edited and deleted here. stock_docs.delete_doc removes a document
 * and its lines, and both the list page and the editor call it. stock_doc_list drives a list grid:
 * its toolbar stores the chosen document id under session_key and sends the browser to the editor
 * or the print page. stock_doc_edit keeps the lines being edited in items_temp, keyed by user and
 * session_id: opening a document copies its lines there with temp_sql, the grid's batch edits
 * change those rows, and a save runs the subclass's save_sql with the header values and the same
 * user and session parameters. The session key and hf_opt together decide whether a save inserts
 * or updates.
 */
using System;
using System.Collections.Specialized;
using System.Linq;
using DevExpress.Web;
using DevExpress.Web.Bootstrap;
using DevExpress.Web.Data;

// Deletion of a stock document from its list (transfers, adjustments, issues/receipts in bills and
// bill_transactions; stocktakes in bills2 and bill_transactions2): the lines, then the document of
// the company, of one of the given types, that the user may change (check_user). The rows deleted,
// -1 on an error.
public static class stock_docs
{
    /// <summary>
    /// Each id is parsed as an integer first. If any of the three fails (null, empty or text),
    /// nothing runs and 0 is returned, the same as for a document that matched nothing. bill_delete
    /// counts only a result above 0 as a deletion.
    /// </summary>
    public static int delete_doc(DB.fun db, string bills, string lines, object id, int[] tr_types, object comp_id, object user_id)
    {
        int id_, comp_, user_;
        if (!int.TryParse(Convert.ToString(id), out id_) || !int.TryParse(Convert.ToString(comp_id), out comp_)
            || !int.TryParse(Convert.ToString(user_id), out user_)) return 0;
        // The filter both statements share: this id and company, a type in the given array, and
        // check_user accepting the user for the row's r_user_id. The int[] goes to PostgreSQL as
        // an array, so with {5,6} any(@tr_types) matches type 5 or 6.
        string mine = " where id=@id and comp_id=@comp_id and tr_type=any(@tr_types) and check_user(r_user_id,@user_id)";
        try
        {
            // The lines are deleted first because their exists() looks up the document with the
            // same filter, so they are removed only when the document itself qualifies. If the
            // document were deleted first, that check would find nothing and the lines would stay.
            return db.exec(new[] { "delete from " + lines + " where bill_id=@id and exists(select 1 from " + bills + mine + ")", "delete from " + bills + mine },
                DB.fun.p("id", id_), DB.fun.p("comp_id", comp_), DB.fun.p("tr_types", tr_types), DB.fun.p("user_id", user_));
        }
        catch
        {
            return -1; // exec wrote the error
        }
    }
}

// The lists of stock documents (transfers, adjustments, stocktakes): new, edit, delete, print,
// export; each list names its page, session key, pages, types and tables.
public abstract class stock_doc_list : dortenor.ControlBase
{
    protected DevExpress.Web.Bootstrap.BootstrapGridView ASPxGridView1;
    protected DevExpress.Web.ASPxGridViewExporter Exporter;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource1;

    /// <summary>
    /// Each abstract member is a fixed setting of one list page; page_id is the value given to
    /// VerifyPermission.
    /// </summary>
    protected abstract int page_id { get; }
    protected abstract string title { get; }        // the page title
    protected abstract string list_title { get; }   // the exports' title
    protected abstract string session_key { get; }  // the document the editor opens
    protected abstract string edit_page { get; }
    protected abstract string print_page { get; }
    protected abstract int tr_type { get; }         // the type the print page reads
    protected abstract string amount_field { get; }
    protected abstract string bills { get; }
    protected abstract string lines { get; }
    /// <summary>
    /// The types this list's delete accepts; tr_type is the single type handed to the print page.
    /// </summary>
    protected abstract int[] tr_types { get; }
    /// <summary>
    /// When a subclass returns false, the Delete item keeps the visibility its markup gives it.
    /// </summary>
    protected virtual bool can_delete { get { return true; } }
    /// <summary>
    /// Receives every toolbar item name the switch in Grid_ToolbarItemClick does not handle; the
    /// base version ignores it.
    /// </summary>
    protected virtual void toolbar_item(string name) { }

    /// <summary>
    /// The session info is refreshed and the permission checked on every request, before any
    /// toolbar or grid event runs; the toolbar visibility and the first bind happen only on the
    /// initial load.
    /// </summary>
    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
        VerifyPermission(page_id);
        if (!IsPostBack)
        {
            (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("New") as DevExpress.Web.GridToolbarItem).ClientVisible = pageAdd;
            (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("Edit") as DevExpress.Web.GridToolbarItem).ClientVisible = pageEdit;
            // Only lists that allow deletion tie the Delete item to the user's delete right.
            if (can_delete)
                (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("Delete") as DevExpress.Web.GridToolbarItem).ClientVisible = pageDelete;
            ASPxGridView1.DataBind();
            Page.Title = title;
        }
    }

    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, "", true);
    }

    /// <summary>
    /// The focused row's id as text, stored in the session for the editor and the print page to
    /// read.
    /// </summary>
    private string focused_id()
    {
        return ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, new string[] { "id" }).ToString();
    }

    protected void Grid_ToolbarItemClick(object source, DevExpress.Web.ASPxGridToolbarItemClickEventArgs e)
    {
        switch (e.Item.Name)
        {
            case "ExportToPDF":
                new DB.fun().export_pdf(this, ASPxGridView1, list_title);
                break;
            case "ExportToXLS":
                new DB.fun().export_xls(ASPxGridView1, list_title);
                break;
            case "ExportToXLSX":
                new DB.fun().export_xlsx(ASPxGridView1, list_title);
                break;
            // An empty session value marks a new document, which the editor's edited_bill reads as
            // "not editing", so the editor starts a blank one.
            case "New":
                Session[session_key] = "";
                Response.Redirect(edit_page + "?id=0");
                break;
            // A non-empty session value makes the editor load that document and its lines.
            case "Edit":
                Session[session_key] = focused_id();
                Response.Redirect(edit_page);
                break;
            // The print page reads the id and Session["tr_type"]; the navigation itself is left to
            // the grid's client side through cp_redirect and cp_redirect_url.
            case "Print":
                Session[session_key] = focused_id();
                Session["tr_type"] = tr_type;
                ASPxGridView1.JSProperties["cp_redirect"] = true;
                ASPxGridView1.JSProperties["cp_redirect_url"] = print_page;
                break;
            // Item names the switch does not know go to the subclass.
            default:
                toolbar_item(e.Item.Name);
                break;
        }
    }

    /// <summary>
    /// Parameter "1" opens the focused document in the editor. RedirectOnCallback is used because
    /// this handler runs inside a grid callback.
    /// </summary>
    protected void ASPxGridView1_CustomCallback(object sender, DevExpress.Web.ASPxGridViewCustomCallbackEventArgs e)
    {
        if (e.Parameters == "1")
        {
            Session[session_key] = focused_id();
            DevExpress.Web.ASPxWebControl.RedirectOnCallback(edit_page);
        }
    }

    protected void ASPxGridView1_CustomColumnDisplayText(object sender, DevExpress.Web.ASPxGridViewColumnDisplayTextEventArgs e)
    {
        if (e.Column.FieldName == amount_field)
            e.DisplayText = format_number(e.Value);
    }

    /// <summary>
    /// The grid's own delete is canceled. delete_doc removes the document and its lines instead,
    /// scoped to the session's company and user and to tr_types, so only this list's kinds of
    /// documents can be deleted.
    /// </summary>
    protected void ASPxGridView1_RowDeleting(object sender, DevExpress.Web.Data.ASPxDataDeletingEventArgs e)
    {
        stock_docs.delete_doc(define_db(), bills, lines, e.Keys["id"], tr_types, Session["comp_id"], Session["user_id"]);
        e.Cancel = true;
    }
}

// What the document editors share (adjustments, stocktakes, stock matching, offers): the session's
// company, user and branch, and posted values as parameters (DBNull when there is none).
public abstract class doc_editor : dortenor.ControlBase
{
    /// <summary>
    /// Placeholders until get_user_info copies the session's company, user and branch into them.
    /// </summary>
    protected string comp_id = "0", user_id = "1", br_id = "0";

    /// <summary>
    /// Each of the three session values is read with ToString, so each must be set.
    /// reset_sessions_info runs before they are read.
    /// </summary>
    protected void get_user_info()
    {
        reset_sessions_info();
        comp_id = Session["comp_id"].ToString();
        user_id = Session["user_id"].ToString();
        br_id = Session["br_id"].ToString();
    }

    /// <summary>
    /// Parses with NumberStyles.Any in the invariant culture: "1,234.5" gives 1234.5, while null or
    /// "abc" gives DBNull, which the database receives as NULL.
    /// </summary>
    protected static object num(object v)
    {
        decimal d;
        return v != null && decimal.TryParse(v.ToString(), System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, out d) ? (object)d : DBNull.Value;
    }
    /// <summary>
    /// A non-negative amount for quantities and prices: "-3" gives 3, and text that is not a number
    /// gives 0.
    /// </summary>
    protected static decimal amount(object v) { return Math.Abs(num(v) is decimal d ? d : 0); }
    /// <summary>
    /// Only whole numbers pass: "12" gives a boxed int 12, while "1.5", empty or null give DBNull.
    /// </summary>
    protected static object integer(object v)
    {
        long d;
        return v != null && long.TryParse(v.ToString(), out d) ? (object)(int)d : DBNull.Value;
    }
    /// <summary>
    /// The integer value, or def when the value is not a whole number.
    /// </summary>
    protected static int to_int(object v, int def) { return integer(v) is int i ? i : def; }
    /// <summary>
    /// Empty or unparsable text gives DBNull; otherwise the time part is dropped, so "2/3 14:00"
    /// keeps only the date. The parse uses the current culture.
    /// </summary>
    protected static object day(object v)
    {
        DateTime d;
        return v != null && v.ToString().Length > 0 && DateTime.TryParse(v.ToString(), out d) ? (object)d.Date : DBNull.Value;
    }
}

// The stock document editors (adjustment, stocktake): the lines go through the grid into
// items_temp; the save writes the document (bills / bills2) and its lines. Each editor names its
// type, page, title, session key, tables, print page and SQL.
public abstract class stock_doc_edit : doc_editor
{
    protected System.Web.UI.ScriptManager ScriptManager1;
    protected BootstrapTextBox h_comp_id;
    protected DortenorWA.userControls.header_bill header_bill;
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

    protected abstract int tr_type { get; }
    protected abstract int page_id { get; }
    protected abstract string title { get; }
    protected abstract string session_key { get; }  // the document being edited
    protected abstract string bills { get; }
    protected abstract string lines { get; }
    protected abstract string print_page { get; }
    protected abstract string temp_sql { get; }    // the document's lines into items_temp (@id, @u, @s)
    protected abstract string[] save_sql(bool edit);
    protected abstract void date_columns();         // the grid's date columns when dates are kept (sys_conf 25)
    protected virtual bool adds() { return false; } // the line's date: the expiry date (else the batch date)
    /// <summary>
    /// The default check requires a branch whose value parses as an integer; when the check fails,
    /// bill_save sets cp_error and saves nothing.
    /// </summary>
    protected virtual bool header_valid() { return integer(br_name.Value) is int; }
    protected virtual object adj_id() { return null; }
    protected virtual void stock_changed() { }      // after a save or a delete

    /// <summary>
    /// True when the session holds a document id; an empty string, as set by the list's New and by
    /// reset_fields(true), means a new document.
    /// </summary>
    bool edited_bill()
    {
        return Session[session_key] != null && Session[session_key].ToString().Length > 0;
    }

    /// <summary>
    /// The user info is read before VerifyPermission. on_load_page runs only on the first real
    /// load, not on postbacks or callbacks, so the lines already in items_temp are not reloaded.
    /// The two hidden fields are set on every request so the client always has the type and the
    /// setting.
    /// </summary>
    protected void Page_Load(object sender, EventArgs e)
    {
        get_user_info();
        VerifyPermission(page_id);
        if (!IsPostBack && !Page.IsCallback)
            on_load_page();
        hf_tr_type.Set("cbVal", tr_type);
        hf_end_date.Set("cbVal", get_sys_conf("25"));
    }

    protected void Page_Init(object sender, EventArgs e)
    {
        // The editing grid has no focused row.
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, "", false);
        ASPxGridView1.SettingsBehavior.AllowFocusedRow = false;
    }

    /// <summary>
    /// For an existing document, its lines are copied into items_temp and SqlDataSource1 is given
    /// the id and type before ASPxFormLayout1 binds, so the header fields show that document. For a
    /// new document, the temp rows are cleared before binding.
    /// </summary>
    void on_load_page()
    {
        (get_uc_control("header_bill", "bill_title") as ASPxLabel).Text = title;
        (get_uc_control("header_bill", "btn_info") as BootstrapButton).ClientVisible = false;
        Session["tr_type"] = tr_type;
        if (edited_bill())
        {
            tr_id.Text = Session[session_key].ToString();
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
        Page.Title = title;
        // Only when sys_conf 25 is "1" does the subclass set up its date columns.
        if (get_sys_conf("25") == "1")
            date_columns();
    }

    /// <summary>
    /// b is true when an existing document is open: Add then follows the edit right, and Delete and
    /// Print follow their own rights. When b is false, Add follows the add right and Delete and
    /// Print are hidden.
    /// </summary>
    public void hide_controls(bool b)
    {
        // If a header control is not found, the exception is swallowed and the buttons stay as
        // they were, but hf_opt is still set.
        try
        {
            (get_uc_control("header_bill", "btn_add") as BootstrapButton).ClientVisible = b ? pageEdit : pageAdd;
            (get_uc_control("header_bill", "btn_delete") as BootstrapButton).ClientVisible = b && pageDelete;
            (get_uc_control("header_bill", "btn_print") as BootstrapButton).ClientVisible = b && pageView;
        }
        catch { }
        // "2" for an open document and "1" for a new one; bill_save reads this to decide between
        // update and insert.
        hf_opt.Set("cbVal", b ? "2" : "1");
    }

    /// <summary>
    /// Clears only this user's rows for the current session_id, so other sessions' edits stay
    /// untouched.
    /// </summary>
    void reset_table()
    {
        define_db().exec(new[] { "delete from items_temp where check_user(user_id,@u) and session_id=@s" },
            DB.fun.p("u", integer(user_id)), DB.fun.p("s", Convert.ToString(Session["session_id"])));
    }

    /// <summary>
    /// The temp table is cleared first so that it holds only this document's lines.
    /// </summary>
    void get_temp_TRS(string bill_id)
    {
        reset_table();
        define_db().exec(new[] { temp_sql },
            DB.fun.p("id", integer(bill_id)), DB.fun.p("u", integer(user_id)), DB.fun.p("s", Convert.ToString(Session["session_id"])));
    }

    /// <summary>
    /// isNew clears the session key and the temp rows, which makes the next save an insert.
    /// </summary>
    protected virtual void reset_fields(bool isNew)
    {
        if (isNew)
        {
            Session[session_key] = "";
            reset_table();
        }
        hide_controls(!isNew);
        h_comp_id.Text = comp_id;
        if (isNew)
        {
            // A date or branch already chosen is kept; only an empty field falls back to today or
            // the session branch.
            date_.Value = date_.Value ?? DateTime.Now.Date;
            tr_id.Text = "";
            remarks.Text = "";
            br_name.Value = br_name.Value ?? br_id;
            set_doc_no();
        }
    }

    /// <summary>
    /// The next number is the highest bill_no2 for this company and type plus one, counting an
    /// empty bill_no2 as 0. With numbers 7 and 9 it gives 10. With no documents, SQL's max gives
    /// NULL and NULL+1 stays NULL, so the field gets "1".
    /// </summary>
    void set_doc_no()
    {
        string max_no = define_db().scalar("select max(COALESCE(bill_no2,0)::numeric)+1 from " + bills + " where comp_id=@c and tr_type=@t",
            DB.fun.p("c", integer(comp_id)), DB.fun.p("t", tr_type));
        doc_ref_no.Text = string.IsNullOrEmpty(max_no) ? "1" : max_no;
    }

    // The line's values as parameters: item, unit name, quantity, unit price, remark, date.
    Npgsql.NpgsqlParameter[] line(OrderedDictionary v, object key)
    {
        // adds() chooses between the expiry date and the batch date. On an insert the key is null,
        // so @no is sent as DBNull.
        object date = adds() ? v["e_date"] : v["item_date"];
        return new[] {
            DB.fun.p("item", integer(v["item_id"])), DB.fun.p("unit", Convert.ToString(v["unit_id"])),
            DB.fun.p("qty", amount(v["qty"])), DB.fun.p("price", amount(v["item_price"])),
            DB.fun.p("remark", Convert.ToString(v["remark"])), DB.fun.p("edate", day(date)),
            DB.fun.p("u", integer(user_id)), DB.fun.p("s", Convert.ToString(Session["session_id"])), DB.fun.p("no", integer(key)) };
    }

    /// <summary>
    /// The item, unit and quantity must be present, and the item id must be a whole number; rows
    /// that fail are skipped with 0.
    /// </summary>
    bool valid_line(OrderedDictionary v)
    {
        return v["item_id"] != null && v["unit_id"] != null && v["qty"] != null && integer(v["item_id"]) is int;
    }

    int insert_row(OrderedDictionary v)
    {
        if (!valid_line(v)) return 0;
        // The row is filled from the item: its type, base unit and the unit's u_val. The unit is
        // looked up by name. The same quantity goes into qty, qty_t and qty_pr, and the price goes
        // through get_item_base_price.
        return define_db().exec(new[] { @"insert into items_temp(item_id,item_type_id,qty,qty_t,qty_pr,price,curr_id,remark,unit_id,u_val,base_unit,e_date,user_id,session_id)
values(@item,(select item_type_id from items where id=@item),@qty,@qty,@qty,get_item_base_price(@item,@unit,@price::numeric),0,@remark,
(select id from units where name=@unit),(select u_val from unit_item where item_id=@item and unit_id=(select id from units where name=@unit)),
(select unit_id from items where id=@item),@edate,@u,@s)" }, line(v, null));
    }

    int update_row(OrderedDictionary v, OrderedDictionary keys)
    {
        if (!valid_line(v)) return 0;
        // The grid key id is the temp row's no_, and only a row of this user and session can be
        // changed.
        return define_db().exec(new[] { @"update items_temp set item_id=@item,item_type_id=(select item_type_id from items where id=@item),
qty=@qty,qty_t=@qty,qty_pr=@qty,price=get_item_base_price(@item,@unit,@price::numeric),remark=@remark,unit_id=(select id from units where name=@unit),
u_val=(select u_val from unit_item where item_id=@item and unit_id=(select id from units where name=@unit)),e_date=@edate
where no_=@no and session_id=@s and user_id=@u" }, line(v, keys["id"]));
    }

    /// <summary>
    /// A row without a key is not touched and returns 0.
    /// </summary>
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
        // With no lines in the grid, nothing is saved and no flag is sent to the client.
        if (ASPxGridView1.VisibleRowCount == 0)
            return;
        if (!header_valid())
        {
            ASPxCallbackPanel1.JSProperties["cp_error"] = true;
            return;
        }
        // The save updates only when the client marked an existing document ("2") and the session
        // still holds its id; otherwise it inserts.
        bool edit = hf_opt.Get("cbVal")?.ToString() == "2" && edited_bill();
        // An update needs the edit right and an insert needs the add right; without it the user is
        // sent to the login page.
        if (edit ? !pageEdit : !pageAdd)
        {
            redirect_login();
            return;
        }
        DB.fun c = define_db();
        // A new id is the table's highest id plus one: 41 gives 42, and an empty table gives 1.
        object id = edit ? integer(Session[session_key]) : integer(c.scalar("select COALESCE(max(id),0)+1 from " + bills));
        int records = c.exec(save_sql(edit),
            DB.fun.p("id", id), DB.fun.p("t", tr_type), DB.fun.p("date", day(date_.Value) is DateTime d ? d : DateTime.Now.Date),
            DB.fun.p("amount", Convert.ToDouble(GetTotalSummaryValue1())), DB.fun.p("no", num(doc_ref_no.Text)),
            DB.fun.p("remarks", remarks.Text ?? ""), DB.fun.p("br", integer(br_name.Value)), DB.fun.p("adj", adj_id()),
            DB.fun.p("c", integer(comp_id)), DB.fun.p("u", integer(user_id)), DB.fun.p("s", Convert.ToString(Session["session_id"])));
        // After a successful save, the form is reset to a blank new document with a new number and
        // an empty grid.
        if (records > 0)
        {
            stock_changed();
            ASPxCallbackPanel1.JSProperties["cp_bill_succ"] = true;
            tr_id.Text = "";
            ASPxFormLayout1.DataBind();
            reset_fields(true);
            refresh_gv();
        }
        else
            ASPxCallbackPanel1.JSProperties["cp_error"] = true;
    }

    /// <summary>
    /// The delete is limited to this editor's single tr_type. A result of 0 or -1 leaves the form
    /// unchanged and sends no flag to the client.
    /// </summary>
    void bill_delete()
    {
        if (!pageDelete)
        {
            redirect_login();
            return;
        }
        if (stock_docs.delete_doc(define_db(), bills, lines, tr_id.Text, new[] { tr_type }, comp_id, user_id) > 0)
        {
            stock_changed();
            tr_id.Text = "";
            reset_fields(true);
            refresh_gv();
        }
    }

    /// <summary>
    /// The parameter codes: -200 shows the buttons of an open document, -300 refreshes the fields,
    /// 1 saves, -1 deletes, 2 and 7 rebind the grid, 5 prints, and any other text goes to callback.
    /// </summary>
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
            // Only a whole-number tr_id becomes the session id for the print page; otherwise an
            // empty value is stored.
            Session[session_key] = integer(tr_id.Text) is int id ? id.ToString() : "";
            ASPxCallbackPanel1.JSProperties["cp_redirect"] = true;
            ASPxCallbackPanel1.JSProperties["cp_redirect_url"] = print_page;
        }
        else callback(p);
    }

    // A name typed in the item column that is no item opens the add-item pop-up.
    protected virtual void callback(string p)
    {
        // Text that is not a number and names no item of the company is sent to the client with
        // the company, so it can offer to add the item.
        if (p.Length > 0 && !is_number(p) && check_item_exist(p, comp_id) == 0)
        {
            ASPxCallbackPanel1.JSProperties["cp_add_item"] = p;
            ASPxCallbackPanel1.JSProperties["cp_comp_id"] = comp_id;
        }
    }

    protected void UserControlChild1_AccountAdded(object sender, EventArgs e)
    {
    }

    /// <summary>
    /// The batch is applied to items_temp in this order: deletes, then inserts, then updates.
    /// e.Handled stops the grid from applying the changes itself, and the client is told through
    /// cpNew and cpHasChnage.
    /// </summary>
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

    /// <summary>
    /// Removes only the temp row; the document tables change when the document is saved.
    /// </summary>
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
        // First throws when the grid has no total summary tagged "C1_Sum". A null value counts as
        // 0, and the result is made non-negative, so -250 becomes 250.
        ASPxSummaryItem item = ASPxGridView1.TotalSummary.First(i => i.Tag == "C1_Sum");
        return Math.Abs(Convert.ToDouble(ASPxGridView1.GetTotalSummaryValue(item) ?? 0));
    }

    /// <summary>
    /// The footer text: the resource label followed by the formatted total.
    /// </summary>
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
