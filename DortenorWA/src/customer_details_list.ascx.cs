/*
 * Account statements with a period filter, shared by several statement pages. Each subclass
 * supplies its permission page, Session keys, print page, title and, optionally, the accounts
 * table; statement_list does the rest. Every load stores the chosen account in Session, fills the
 * data source's date parameters and the title caption, then rebinds the grid. Totals come from
 * GenerateFooter and from the grid's custom summary.
 */
using System;
using DevExpress.Data;
using DevExpress.Web;
using DevExpress.Web.Bootstrap;

// Code-behind of ~/userControls/customer_details_list.ascx (account statement, page
// report_customer_details.aspx; get_account_det); generated class: 002/customer_details_list.ascx.designer.vb.
// statement_list holds what it shares with the cost-centre statement (cost_details_list).
public partial class userControls_customer_details_list : statement_list
{
    protected override int page_id { get { return 31; } }
    protected override string id_key { get { return "cus_details_id"; } }
    protected override string name_key { get { return "cus_details_name"; } }
    protected override string print_id_key { get { return "inp_cus_id"; } }
    protected override string print_name_key { get { return "inp_cus_name"; } }
    protected override string print_url { get { return "print_account.aspx"; } }
    protected override string title { get { return "كشف حساب"; } }
}

public abstract class statement_list : dortenor.ControlBase
{
    protected ASPxGridViewExporter Exporter;
    protected BootstrapGridView ASPxGridView1;
    protected BootstrapCallbackPanel ASPxCallbackPanel1;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_accounts;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource1;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_account_parent;
    /// <summary>
    /// These are not designer fields: each is captured when its own Load event fires and stays null
    /// until then, which every use checks.
    /// </summary>
    ASPxComboBox cus_name_;
    ASPxDateEdit f_date_, t_date_;
    /// <summary>
    /// A running sum kept across the Start, Calculate and Finalize calls of one custom summary
    /// pass.
    /// </summary>
    double total;

    protected abstract int page_id { get; }
    protected abstract string id_key { get; }
    protected abstract string name_key { get; }
    protected abstract string print_id_key { get; }
    protected abstract string print_name_key { get; }
    protected abstract string print_url { get; }
    protected abstract string title { get; }
    /// <summary>
    /// The table the account name is read from; the cost-centre statement overrides it with
    /// cc_customers.
    /// </summary>
    protected virtual string accounts { get { return "customers"; } }


    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
        VerifyPermission(page_id);
        if (!IsPostBack)
        {
            // On first load the combo box shows the account already held in Session, when both
            // exist.
            if (Session[id_key] != null && cus_name_ != null) cus_name_.Value = Session[id_key].ToString();
            Page.Title = title;
        }
        // The grid is rebound on every request, callbacks included, which is how the statement
        // refreshes when the account or dates change; the callback panel handler does no binding
        // of its own.
        bind_gv();
    }

    string date_text(ASPxDateEdit d)
    {
        // A missing editor or empty text gives "%", and bind_gv then leaves that bound out of the
        // caption. Otherwise the date is written as year-month-day.
        return d == null || d.Text.Length == 0 ? "%" : d.Date.ToString("yyyy-MM-dd");
    }

    void bind_gv()
    {
        if (cus_name_ != null && cus_name_.Value != null && cus_name_.Value.ToString().Length > 0)
        {
            Session[id_key] = cus_name_.Value.ToString();
            // The name lookup is filtered by the Session company as well as the id, so only an
            // account of the current company yields its name.
            Session[name_key] = define_db().scalar("select name from " + accounts + " where id=@i::int and comp_id=@c::int",
                DB.fun.p("i", cus_name_.Value.ToString()), DB.fun.p("c", Convert.ToString(Session["comp_id"])));
        }
        // "0" is the account id used until one has been chosen.
        if (Session[id_key] == null) Session[id_key] = "0";
        SqlDataSource1.SelectParameters["f_date"].DefaultValue = date_text(f_date_);
        SqlDataSource1.SelectParameters["t_date"].DefaultValue = date_text(t_date_);
        var col = ASPxGridView1.Columns["title"];
        if (col != null)
        {
            string s = title + " : " + Convert.ToString(Session[name_key]);
            if (date_text(f_date_) != "%") s += " من تاريخ " + date_text(f_date_);
            if (date_text(t_date_) != "%") s += " إلى تاريخ " + date_text(t_date_);
            col.Caption = s;
        }
        ASPxGridView1.DataBind();
    }

    // The footer row: the period's debit (cr) and credit (db) totals of the lines shown, the opening
    // row (_id 0) left out, and the closing balance where the running balance (bal) ends.
    public string GenerateFooter()
    {
        double dr = 0, cr = 0, bal = 0;
        for (int i = 0; i < ASPxGridView1.VisibleRowCount; i++)
        {
            object[] v = (object[])ASPxGridView1.GetRowValues(i, "_id", "cr", "db");
            bal += Convert.ToDouble(v[1]) - Convert.ToDouble(v[2]);
            // Example: an opening row (_id 0, cr 100, db 0) and a line (_id 5, cr 0, db 40) give a
            // debit total of 0, a credit total of 40 and a balance of 60.
            if (Convert.ToInt32(v[0]) != 0) { dr += Convert.ToDouble(v[1]); cr += Convert.ToDouble(v[2]); }
        }
        return "مجموع المدين : " + format_number(dr) + " - مجموع الدائن : " + format_number(cr) + " - الرصيد : " + format_number(bal);
    }

    // The print page's inputs: the account, its name and the period shown.
    void print()
    {
        // The values are copied under the print page's own keys, so it prints what is displayed,
        // including "%" for an open date bound.
        Session[print_id_key] = Convert.ToString(Session[id_key]);
        Session[print_name_key] = Convert.ToString(Session[name_key]);
        Session["inp_f_date"] = date_text(f_date_);
        Session["inp_t_date"] = date_text(t_date_);
        ASPxGridView1.JSProperties["cp_redirect"] = true;
        ASPxGridView1.JSProperties["cp_redirect_url"] = print_url;
        // The flags are set on both controls because print() runs either from the grid toolbar or
        // from the panel's print callback, and a control's JSProperties return only with its own
        // callback.
        ASPxCallbackPanel1.JSProperties["cp_redirect"] = true;
        ASPxCallbackPanel1.JSProperties["cp_redirect_url"] = print_url;
    }

    void open_row()
    {
        if (ASPxGridView1.FocusedRowIndex < 0) return;
        string url = get_tr_url(ASPxGridView1);
        // get_tr_url gives the focused row's document page; an empty result means no redirect.
        if (url.Length > 0) ASPxWebControl.RedirectOnCallback(url);
    }

    protected void ASPxGridView1_ToolbarItemClick(object source, BootstrapGridViewToolbarItemClickEventArgs e)
    {
        switch (((GridToolbarItem)e.Item).Name)
        {
            case "ExportToPDF":
                new DB.fun().export_pdf(this, ASPxGridView1, title);
                break;
            case "ExportToXLSX":
                new DB.fun().export_xlsx(ASPxGridView1, title);
                break;
            case "Print":
                print();
                break;
            case "Accounts":
                ASPxWebControl.RedirectOnCallback("report_accounts.aspx");
                break;
            case "Edit":
                open_row();
                break;
        }
    }

    // 1: the double-clicked row's document.
    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
        if (e.Parameters == "1") open_row();
    }

    // 100: the account or the dates changed; print: the statement as PDF.
    protected void ASPxCallbackPanel1_Callback(object sender, CallbackEventArgsBase e)
    {
        if (e.Parameter == "print") print();
    }

    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        if (e.Column.FieldName == "db" || e.Column.FieldName == "cr" || e.Column.FieldName == "bal")
            e.DisplayText = format_number(e.Value);
    }

    // The balance total: credits less debits of the lines shown (opening row included).
    protected void ASPxGridView1_CustomSummaryCalculate(object sender, CustomSummaryEventArgs e)
    {
        // With the rows of the footer example the total is 100 − 0 + 0 − 40 = 60. A null cr or db
        // counts as 0.
        if (e.SummaryProcess == CustomSummaryProcess.Start) total = 0;
        if (e.SummaryProcess == CustomSummaryProcess.Calculate)
            total += Convert.ToDouble(e.GetValue("cr") ?? 0) - Convert.ToDouble(e.GetValue("db") ?? 0);
        if (e.SummaryProcess == CustomSummaryProcess.Finalize) e.TotalValue = total;
    }

    protected void ASPxGridView1_SummaryDisplayText(object sender, ASPxGridViewSummaryDisplayTextEventArgs e)
    {
        if (e.IsTotalSummary) e.Text = "الرصيد : " + format_number(e.Value);
    }

    protected void cus_name_Load(object sender, EventArgs e)
    {
        cus_name_ = sender as ASPxComboBox;
    }

    protected void f_date__Load(object sender, EventArgs e)
    {
        f_date_ = sender as ASPxDateEdit;
    }

    protected void t_date_Load(object sender, EventArgs e)
    {
        t_date_ = sender as ASPxDateEdit;
    }
}
