/*
 * Renders one of several stock, sales and account reports in a single grid, chosen by the id
 * query-string value. Page_Load loads session user info and calls create_grid. For that id,
 * create_grid takes its SQL from a get_sqlN builder, adds parameters from session and the query
 * string, rebuilds the child columns of the grid's first band column, sets summaries and binds.
 * Empty date editors become "%", which date_query and get_header treat as an open bound. On the
 * grid's custom callback, the focused row's values are stored in session keys and the client is
 * sent to another id of this page or to an editing page; the target's create_grid reads those keys
 * back.
 */
using System;
using System.Data;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Web;
using DevExpress.Data;

public partial class userControls_report_other_template : dortenor.ControlBase
{
    /// <summary>
    /// These start as fixed defaults and are overwritten from session by get_user_info on every
    /// load. The SQL built in create_grid reads Session directly rather than these fields.
    /// </summary>
    string comp_id = "0";
    string user_id = "1";
    string br_id="0";

    /// <summary>
    /// Running totals for the Custom summary items, reset on each Start pass in
    /// ASPxGridView1_CustomSummaryCalculate. Every report that uses them defines exactly one Custom
    /// item, so one pair of fields serves all of them without two totals overlapping.
    /// </summary>
    double totalSumCredit;
    double totalSumDebit;
    /// <summary>
    /// References to the from/to date editors, set only by their Load handlers. They stay null
    /// until those handlers run, and create_grid treats null as no date bound.
    /// </summary>
    ASPxDateEdit f_date_;
    ASPxDateEdit t_date_;


    /// <summary>
    /// get_user_info and create_grid run on every request, postbacks and grid callbacks included.
    /// SQL, parameters and columns are therefore reset each time from the current query string and
    /// date editors.
    /// </summary>
    protected void Page_Load(object sender, EventArgs e)
    {
        get_user_info();
        if (!IsPostBack)
        {
            get_user_info();
        }
        create_grid();
    }
    protected void Page_Init(object sender, EventArgs e)
    {
        // Shared grid setup is applied at Init, ahead of Page_Load, where create_grid adds columns
        // and binds.
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, "", true);
    }
    /// <summary>
    /// Builds the band caption: the report name, then a from-date phrase if f_date_ is set and a
    /// to-date phrase if t_date_ is set, where "" and "%" both mean unset. For example, ("Stock",
    /// "%", "D2") gives "Stock" followed by the to-date phrase and D2. The parameters are plain
    /// strings here and shadow the date editor fields of the same names.
    /// </summary>
    private string get_header(string name_, string f_date_, string t_date_)
    {
        string str = name_;

        if (f_date_.Length > 0 && f_date_ != "%")
        {
            str = str +" من تاريخ "+ f_date_;
        }

        if (t_date_.Length > 0 && t_date_ != "%")
        {
            str = str +" إلى تاريخ "+ t_date_;
        }
        // Encoded because name_ can come straight from the query string or from session values.
        return HttpUtility.HtmlEncode(str);
    }
    /// <summary>
    /// Groups the grid by col_name when layoutIndex is 0; any other value only clears sorting.
    /// BeginUpdate and EndUpdate batch the changes, and the finally block ends the update even if a
    /// step throws. ExpandAll runs after EndUpdate, so every group starts open. Only id 10 calls
    /// this, grouping on curr_name.
    /// </summary>
    void ApplyGroup(int layoutIndex, String col_name)
    {
        ASPxGridView1.BeginUpdate();
        try
        {
            ASPxGridView1.ClearSort();
            if (layoutIndex == 0)
                ASPxGridView1.GroupBy(ASPxGridView1.Columns[col_name]);

        }
        finally
        {
            ASPxGridView1.EndUpdate();
        }
        ASPxGridView1.ExpandAll();
    }
    /// <summary>
    /// Rebuilds the grid for the report chosen by the id query value; an id with no branch leaves
    /// the grid as it was. Each branch keeps the same order: clear parameters, set SelectCommand,
    /// add the parameters named in that SQL, set DataSource and KeyFieldName, rebuild the band's
    /// child columns, reset summaries, and call DataBind last so binding sees the finished setup.
    /// Key fields must be columns the SQL returns, which is why most keys join several fields.
    /// </summary>
    private void create_grid()
    {

        // "%" is the open-bound sentinel read by date_query and get_header, and get_sql5 maps it
        // to today's date. It also reaches the database functions of ids 4, 12, 14 and 16 as the
        // literal text %.
        string f_date_grid = "%";
        string t_date_grid = "%";

        // A missing editor or empty text keeps the sentinel, so an unset box never narrows the
        // report.
        if (f_date_ != null && f_date_.Text.Length > 0 )
        {
            f_date_grid = f_date_.Text;
        }

        if (t_date_ != null && t_date_.Text.Length > 0 )
        {
            t_date_grid = t_date_.Text;
        }

        // id 1: sales per branch and item, with quantity, sales value, cost of goods sold, profit
        // and stock balance, built by get_sql1 over items_cost_calc. Rows drill down to id 2.
        if (Request.QueryString["id"] == "1")
        {
            // Called before the query is set, so whatever recreate_items_calc writes is in place
            // before DataBind reads the data.
            refresh_items_calc();
            // Clearing first matters because create_grid can run twice in one request (from
            // Page_Load and from the Refresh toolbar item). A second Add of the same names would
            // otherwise leave duplicate parameters.
            SqlDataSource1.SelectParameters.Clear();
            SqlDataSource1.SelectCommand = get_sql1(f_date_grid, t_date_grid);
            // Fills @comp_id in get_sql1. Session["comp_id"].ToString throws if the key is
            // missing, as it already would in get_user_info.
            SqlDataSource1.SelectParameters.Add("comp_id", DbType.Int32, Session["comp_id"].ToString());
            // @round_ is the digit count passed to every round() call in get_sql1, taken from
            // get_web_conf2 for the "round" key.
            SqlDataSource1.SelectParameters.Add("round_", DbType.Int32, DB.fun.get_web_conf2("round").ToString());
            ASPxGridView1.DataSource = SqlDataSource1;
            // Item id alone repeats across branches, so branch name f1 and item name f2 are joined
            // to it to keep each row key distinct.
            ASPxGridView1.KeyFieldName = "_id;f1;f2";
            // Columns[0] is the band holding every data column; its caption is the report header
            // with the date range.
            ASPxGridView1.Columns[0].Caption = get_header(Request.QueryString["name"], f_date_grid, t_date_grid);
            // Child columns are cleared so a repeated call does not stack a second set under the
            // band.
            ASPxGridView1.Columns[0].Columns.Clear();

            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f1", "الفرع"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f2", "الصنف"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f3", "الكمية"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f4", "مجموع البيع"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f6", "تكلفة المباع"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f5", "الربح"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f7", "رصيد الصنف"));

            // Only the profit column f5 gets a grand total, as a plain Sum. Its shown text is
            // replaced by format_number in ASPxGridView1_SummaryDisplayText, so DisplayFormat is
            // not what appears.
            ASPxGridView1.TotalSummary.Clear();
            ASPxSummaryItem smTotal1 = new ASPxSummaryItem("f5", DevExpress.Data.SummaryItemType.Sum);
            smTotal1.DisplayFormat = "{0}";
            ASPxGridView1.TotalSummary.Add(smTotal1);
            ASPxGridView1.DataBind();
            // Only ids 1 and 12 set the page title, from the encoded name query value.
            Page.Title=HttpUtility.HtmlEncode(Request.QueryString["name"]);

        }
        else if (Request.QueryString["id"] == "2")
        {
            // id 2: each tr_type 1 line of one item in one branch. It filters by the item and
            // branch names stored in session, which the id 1, 12 and 14 drill-downs set, not by
            // ids.
            refresh_items_calc();
            SqlDataSource1.SelectParameters.Clear();
            SqlDataSource1.SelectCommand = get_sql2(f_date_grid, t_date_grid);
            SqlDataSource1.SelectParameters.Add("comp_id", DbType.Int32, Session["comp_id"].ToString());
            // ToString on a missing session key throws, so id 2 works only after a drill-down has
            // stored both names.
            SqlDataSource1.SelectParameters.Add("item_name", DbType.String, Session["item_name_inp"].ToString());
            SqlDataSource1.SelectParameters.Add("br_name", DbType.String, Session["br_name_inp"].ToString());
            ASPxGridView1.DataSource = SqlDataSource1;
            ASPxGridView1.KeyFieldName = "_id";

            // The header is built from the session names rather than the name query value, because
            // the redirect from id 1 passes only the id.
            ASPxGridView1.Columns[0].Caption = get_header(Session["item_name_inp"].ToString() + " : " + Session["br_name_inp"].ToString(),
                f_date_grid, t_date_grid);
            ASPxGridView1.Columns[0].Columns.Clear();
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f7", "رقم الفاتورة"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_date("f1", "التاريخ"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f2", "الكمية"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f3", "سعر البيع"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f4", "تكلفة الشراء"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f5", "الربح"));

            ASPxGridView1.TotalSummary.Clear();
            ASPxSummaryItem smTotal1 = new ASPxSummaryItem("f5", DevExpress.Data.SummaryItemType.Sum);
            smTotal1.DisplayFormat = "{0}";
            ASPxGridView1.TotalSummary.Add(smTotal1);
            ASPxGridView1.DataBind();
        }
        else if (Request.QueryString["id"] == "3")
        {
            // id 3: sales per branch, customer and item from get_sql3. Rows drill down to id 8 for
            // the lines behind them.
            refresh_items_calc();
            SqlDataSource1.SelectParameters.Clear();
            SqlDataSource1.SelectCommand = get_sql3(f_date_grid, t_date_grid);
            SqlDataSource1.SelectParameters.Add("comp_id", DbType.Int32, Session["comp_id"].ToString());
            SqlDataSource1.SelectParameters.Add("round_", DbType.Int32, DB.fun.get_web_conf2("round").ToString());
            ASPxGridView1.DataSource = SqlDataSource1;
            // Customer id (_id) is joined with branch f1, customer name f2 and item name f9, since
            // one customer buys several items in several branches.
            ASPxGridView1.KeyFieldName = "_id;f1;f2;f9";

            ASPxGridView1.Columns[0].Caption = get_header(Request.QueryString["name"], f_date_grid, t_date_grid);
            ASPxGridView1.Columns[0].Columns.Clear();
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f1", "الفرع"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f2", "العميل"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f9", "الصنف"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f3", "الكمية"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f4", "سعر البيع"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f6", "تكلفة الشراء"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f5", "الربح"));
            ASPxGridView1.TotalSummary.Clear();
            ASPxSummaryItem smTotal1 = new ASPxSummaryItem("f5", DevExpress.Data.SummaryItemType.Sum);
            smTotal1.DisplayFormat = "{0}";
            ASPxGridView1.TotalSummary.Add(smTotal1);
            ASPxGridView1.DataBind();

        }
        else if (Request.QueryString["id"] == "8")
        {
            // id 8: the sale and return lines behind one id 3 row, filtered in get_sql3_ by the
            // branch, item and customer names stored in session by the id 3 callback.
            refresh_items_calc();
            SqlDataSource1.SelectParameters.Clear();
            SqlDataSource1.SelectCommand = get_sql3_(f_date_grid, t_date_grid);
            // Parameter names carry the _inp suffix to match the placeholders in get_sql3_.
            SqlDataSource1.SelectParameters.Add("br_name_inp", DbType.String, Session["br_name_inp"].ToString());
             SqlDataSource1.SelectParameters.Add("item_name_inp", DbType.String, Session["item_name_inp"].ToString());
            SqlDataSource1.SelectParameters.Add("cus_name_inp", DbType.String, Session["cus_name_inp"].ToString());
            SqlDataSource1.SelectParameters.Add("comp_id", DbType.Int32, Session["comp_id"].ToString());
            ASPxGridView1.DataSource = SqlDataSource1;
            // tr_type is part of the key and is selected by get_sql3_, because this grid's
            // drill-down reads it to build the add_bill link.
            ASPxGridView1.KeyFieldName = "_id;f1;f2;tr_type";

            // The header joins the name and cus query values, both put in the URL by the id 3
            // callback, with the item name from session.
            ASPxGridView1.Columns[0].Caption = get_header(Request.QueryString["name"]+" : "+Request.QueryString["cus"]+" : "+
                Session["item_name_inp"].ToString(), f_date_grid, t_date_grid);
            ASPxGridView1.Columns[0].Columns.Clear();
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("bill_no2", "رقم الفاتورة"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_date("f1", "التاريخ"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f2", "الكمية"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f3", "سعر البيع"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f4", "تكلفة الشراء"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f5", "الربح"));
            
            ASPxGridView1.TotalSummary.Clear();
            ASPxSummaryItem smTotal1 = new ASPxSummaryItem("f5", DevExpress.Data.SummaryItemType.Sum);
            smTotal1.DisplayFormat = "{0}";
            ASPxGridView1.TotalSummary.Add(smTotal1);
            ASPxGridView1.DataBind();

        }
        else if (Request.QueryString["id"] == "4")
        {
            // id 4: per-account balances split into debit f2 and credit f3, plus one goods row
            // from get_items_cost_total (see get_sql4).
            refresh_items_calc();
            SqlDataSource1.SelectParameters.Clear();
            SqlDataSource1.SelectCommand = get_sql4(f_date_grid, t_date_grid);
            SqlDataSource1.SelectParameters.Add("comp_id", DbType.Int32, Session["comp_id"].ToString());
            SqlDataSource1.SelectParameters.Add("round_", DbType.Int32, DB.fun.get_web_conf2("round").ToString());
            ASPxGridView1.DataSource = SqlDataSource1;
            // cus_id is 0 on account rows and -1000000 on the goods row.
            ASPxGridView1.KeyFieldName = "_id;cus_id;f1";

            ASPxGridView1.Columns[0].Caption = get_header(Request.QueryString["name"], f_date_grid, t_date_grid);
            ASPxGridView1.Columns[0].Columns.Clear();
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f1", "إسم الحساب"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f2", "مدين"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f3", "دائن"));
            ASPxGridView1.TotalSummary.Clear();
            // The Custom total is attached to f1 so it appears under the account name. Its value,
            // the f3 total minus the f2 total, comes from ASPxGridView1_CustomSummaryCalculate and
            // is labelled in ASPxGridView1_SummaryDisplayText.
            ASPxSummaryItem smTotal1 = new ASPxSummaryItem("f1", DevExpress.Data.SummaryItemType.Custom);
            smTotal1.DisplayFormat = "{0}";
            ASPxGridView1.TotalSummary.Add(smTotal1);
            ASPxGridView1.DataBind();

        }
        else if (Request.QueryString["id"] == "5")
        {
            // id 5: currency difference per account and per customer for entries whose d_id is not
            // 0 (see get_sql5).
            refresh_items_calc();
            DB.fun db = define_db();
            // The name of currency id 0, read with excute_query, goes into the f2 column caption.
            string curr_name_ = db.excute_query("select name from currency where id=0");
            SqlDataSource1.SelectParameters.Clear();
            SqlDataSource1.SelectCommand = get_sql5(f_date_grid,t_date_grid);
            SqlDataSource1.SelectParameters.Add("comp_id", DbType.Int32, Session["comp_id"].ToString());
            ASPxGridView1.DataSource = SqlDataSource1;
            ASPxGridView1.KeyFieldName = "_id;cus_id;f1";

            ASPxGridView1.Columns[0].Caption = get_header(Request.QueryString["name"], f_date_grid, t_date_grid);
            ASPxGridView1.Columns[0].Columns.Clear();
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f1", "إسم الحساب"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f7", "العملة"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f2", curr_name_+" رصيد "));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f3", "رصيد أجنبي"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f4", "فارق العملة"));
            ASPxGridView1.TotalSummary.Clear();
            // This Custom total over f4 counts only rows whose f5 is 1 (the per-account rows of
            // get_sql5). Those are the same rows the highlight below makes bold.
            ASPxSummaryItem smTotal1 = new ASPxSummaryItem("f4", DevExpress.Data.SummaryItemType.Custom);
            smTotal1.DisplayFormat = "{0}";
            ASPxGridView1.TotalSummary.Add(smTotal1);
            // Rows with f5 = 1 come from the first union part of get_sql5, one per account; the
            // per-customer rows (f5 = 2) stay plain.
            GridViewFormatConditionHighlight cond = new GridViewFormatConditionHighlight();
            cond.FieldName = "f5";
            cond.Expression = "[f5] = 1";
            cond.ApplyToRow = true;
            cond.Format = GridConditionHighlightFormat.Custom;
            cond.RowStyle.Font.Bold = true;
            ASPxGridView1.FormatConditions.Add(cond);
            ASPxGridView1.DataBind();
        }
        else if (Request.QueryString["id"] == "6")
        {
            // id 6: totals per customer or supplier, item and bill type for the transaction type
            // in query value t. Rows drill down to id 7.
            refresh_items_calc();
            DB.fun db = define_db();
            SqlDataSource1.SelectParameters.Clear();
            SqlDataSource1.SelectCommand = get_sql6(f_date_grid, t_date_grid);
            SqlDataSource1.SelectParameters.Add("comp_id", DbType.Int32, Session["comp_id"].ToString());
            // t is sent as text and typed Int32. The same value picks the caption of the name
            // column below: "1" gives the customer caption and any other value the supplier
            // caption.
            SqlDataSource1.SelectParameters.Add("tr_type", DbType.Int32, Request.QueryString["t"]);
            SqlDataSource1.SelectParameters.Add("round_", DbType.Int32, DB.fun.get_web_conf2("round").ToString());
            ASPxGridView1.DataSource = SqlDataSource1;
            // get_sql6 also groups by is_back and curr_price, which the custom summary reads, so
            // one customer and item can fill several rows.
            ASPxGridView1.KeyFieldName = "_id;item_id;cus_id;tr_type";

            ASPxGridView1.Columns[0].Caption = get_header(Request.QueryString["name"], f_date_grid, t_date_grid);
            ASPxGridView1.Columns[0].Columns.Clear();
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f6", "الفرع"));
            if (Request.QueryString["t"].Equals("1"))
            { ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f1", "العميل")); }
            else
            { ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f1", "المورد")); }
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f1", "الإسم"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f2", "الصنف"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f3", "نوع الفاتورة"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f4", "الكمية"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f5", "إجمالي السعر"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f7", "العملة"));
            ASPxGridView1.TotalSummary.Clear();
            // Custom total: f5 times the currency price, negated for returns, summed in
            // ASPxGridView1_CustomSummaryCalculate. Its text is then set by
            // ASPxGridView1_SummaryDisplayText.
            ASPxSummaryItem smTotal1 = new ASPxSummaryItem("f5", DevExpress.Data.SummaryItemType.Custom);
            smTotal1.DisplayFormat = "{0:n}";
            ASPxGridView1.TotalSummary.Add(smTotal1);
            ASPxGridView1.DataBind();
        }
        else if (Request.QueryString["id"] == "7")
        {
            // id 7: the individual bills of one customer, one item and one transaction type. All
            // three ids are taken from session, as set by the id 6 drill-down.
            refresh_items_calc();
            DB.fun db = define_db();
            SqlDataSource1.SelectParameters.Clear();
            SqlDataSource1.SelectCommand = get_sql7(f_date_grid, t_date_grid);
            SqlDataSource1.SelectParameters.Add("comp_id", DbType.Int32, Session["comp_id"].ToString());
            SqlDataSource1.SelectParameters.Add("tr_type", DbType.Int32, Session["tr_type_inp"].ToString());
            SqlDataSource1.SelectParameters.Add("item_id", DbType.Int32, Session["item_id_inp"].ToString());
            SqlDataSource1.SelectParameters.Add("cus_id", DbType.Int32, Session["cus_id_inp"].ToString());
            ASPxGridView1.DataSource = SqlDataSource1;
            // Every key field must come from get_sql7: bill id, item id, type and bill number.
            ASPxGridView1.KeyFieldName = "_id;item_id;tr_type;f1";

            ASPxGridView1.Columns[0].Caption = get_header(Request.QueryString["name"], f_date_grid, t_date_grid);
            ASPxGridView1.Columns[0].Columns.Clear();
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f1", "رقم الفاتورة"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_date("f2", "التاريخ"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f3", "نوع الفاتورة"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f4", "الصنف"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f5", "الكمية"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f6", "إجمالي السعر"));
            ASPxGridView1.TotalSummary.Clear();
            ASPxSummaryItem smTotal1 = new ASPxSummaryItem("f6", DevExpress.Data.SummaryItemType.Sum);
            smTotal1.DisplayFormat = "{0}";
            ASPxGridView1.TotalSummary.Add(smTotal1);
            ASPxGridView1.DataBind();
        }
        else if (Request.QueryString["id"] == "9")
        {
            // id 9: the bill list for transaction type t, limited to rows where
            // check_user(r_user_id, @user_id) holds, newest first.
            refresh_items_calc();
            DB.fun db = define_db();
            SqlDataSource1.SelectParameters.Clear();
            SqlDataSource1.SelectCommand = get_sql9(f_date_grid, t_date_grid);
            SqlDataSource1.SelectParameters.Add("comp_id", DbType.Int32, Session["comp_id"].ToString());
            SqlDataSource1.SelectParameters.Add("user_id", DbType.Int32, Session["user_id"].ToString());
            SqlDataSource1.SelectParameters.Add("tr_type", DbType.Int32, Request.QueryString["t"]);
            ASPxGridView1.DataSource = SqlDataSource1;
            ASPxGridView1.KeyFieldName = "_id;tr_type";

            ASPxGridView1.Columns[0].Caption = get_header(Request.QueryString["name"], f_date_grid, t_date_grid);
            ASPxGridView1.Columns[0].Columns.Clear();
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("br_name", "الفرع"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("bill_no2", "رقم الفاتورة"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_date("date_", "التاريخ"));
            if (Request.QueryString["t"].Equals("1"))
            { ASPxGridView1.Columns[0].Columns.Add(CreateColumn("cus_name", "العميل")); }
            else
            { ASPxGridView1.Columns[0].Columns.Add(CreateColumn("cus_name", "المورد")); }
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("bill_type_name", "نوع الفاتورة"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_date("due_date", "تاريخ الاستحقاق"));
            // is_back also sets the sign of each bill in the custom total.
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_check("is_back", "مرتجع"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("d_amount", "مبلغ التخفيض"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("tax_amount", "الضريبة"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("amount", "مبلغ الفاتورة"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("curr_name", "العملة"));
            ASPxGridView1.TotalSummary.Clear();
            // Custom total, from ASPxGridView1_CustomSummaryCalculate: amount minus tax, times the
            // currency price, negative for returns.
            ASPxSummaryItem smTotal1 = new ASPxSummaryItem("amount", DevExpress.Data.SummaryItemType.Custom);
            smTotal1.DisplayFormat = "{0:n}";
            ASPxGridView1.TotalSummary.Add(smTotal1);
            ASPxGridView1.DataBind();
        }
        else if (Request.QueryString["id"] == "10")
        {

            // id 10: movements of accounts, where each row is one side of a transaction, grouped
            // by currency with a per-group sum. It reads transactions_v and does not call
            // refresh_items_calc.
            DB.fun db = define_db();
            SqlDataSource1.SelectParameters.Clear();
            SqlDataSource1.SelectCommand = get_sql10(f_date_grid, t_date_grid);
            SqlDataSource1.SelectParameters.Add("comp_id", DbType.Int32, Session["comp_id"].ToString());
            SqlDataSource1.SelectParameters.Add("user_id", DbType.Int32, Session["user_id"].ToString());
            ASPxGridView1.DataSource = SqlDataSource1;
            // A transaction can appear once per side, so bill_id and both type columns join _id in
            // the key.
            ASPxGridView1.KeyFieldName = "_id;bill_id;b_tr_type;tr_type";

            ASPxGridView1.Columns[0].Caption = get_header(Request.QueryString["name"], f_date_grid, t_date_grid);
            ASPxGridView1.Columns[0].Columns.Clear();
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_date("date_", "التاريخ"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("cus_name", "الإسم"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("amount", "المبلغ"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("doc_type", "ملاحظات"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("curr_name", "العملة"));

            // A group summary, not a total, so amounts are summed within each currency group. Its
            // text keeps DisplayFormat, because ASPxGridView1_SummaryDisplayText rewrites only
            // total summaries.
            ASPxGridView1.GroupSummary.Clear();
            ASPxSummaryItem smTotal1 = new ASPxSummaryItem("amount", DevExpress.Data.SummaryItemType.Sum);
            smTotal1.DisplayFormat = "{0:n}";
            ASPxGridView1.GroupSummary.Add(smTotal1);

            // Conditions are cleared first so repeated calls do not stack icon sets on amount.
            ASPxGridView1.FormatConditions.Clear();
            GridViewFormatConditionIconSet condition3Set = new GridViewFormatConditionIconSet();
            condition3Set.FieldName = "amount";
            condition3Set.Format = GridConditionIconSetFormat.Rating1Star5;
            ASPxGridView1.FormatConditions.Add(condition3Set);
            // Grouping is applied before DataBind so the first render is already grouped and
            // expanded.
            ApplyGroup(0, "curr_name");
            ASPxGridView1.DataBind();
        }
        else if (Request.QueryString["id"] == "11")
        {
            // id 11: one row per daily entry (p_id), with its amount scaled by
            // curr_price/p_curr_price. Drill-down opens add_daily.aspx.
            DB.fun db = define_db();
            SqlDataSource1.SelectParameters.Clear();
            SqlDataSource1.SelectCommand = get_sql11(f_date_grid, t_date_grid);
            SqlDataSource1.SelectParameters.Add("comp_id", DbType.Int32, Session["comp_id"].ToString());
            SqlDataSource1.SelectParameters.Add("user_id", DbType.Int32, Session["user_id"].ToString());
            ASPxGridView1.DataSource = SqlDataSource1;
            ASPxGridView1.KeyFieldName = "p_id";

            ASPxGridView1.Columns[0].Caption = get_header(Request.QueryString["name"], f_date_grid, t_date_grid);
            ASPxGridView1.Columns[0].Columns.Clear();
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("p_ref_no", "رقم القيد"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_date("p_date", "التاريخ"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("curr_name", "العملة"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("p_amount", "المبلغ"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("p_remarks", "البيان"));
            ASPxGridView1.TotalSummary.Clear();
            ASPxSummaryItem smTotal1 = new ASPxSummaryItem("p_amount", DevExpress.Data.SummaryItemType.Sum);
            smTotal1.DisplayFormat = "{0}";
            ASPxGridView1.TotalSummary.Add(smTotal1);
            ASPxGridView1.DataBind();
        }
        else if (Request.QueryString["id"] == "12")
        {
            // id 12: stock per branch, item and end date, giving in (f2), out (f4) and available
            // (f5) from get_items_det_e_date. Rows drill down to id 13 with their end date.
            refresh_items_calc();
            SqlDataSource1.SelectParameters.Clear();
            // In this branch, values are written into the SQL text with string.Format: comp_id
            // from session, the two dates after escape_sql doubles their quotes, and the integer
            // round count. No parameters are added after Clear.
            int round_q = DB.fun.get_web_conf2("round");
            SqlDataSource1.SelectCommand = string.Format("select id,br_id,_id,f1,f10,f11,round(f2,{3}) f2,round(f4,{3}) f4,round(f5,{3}) f5 from get_items_det_e_date({0},'{1}','{2}')",
                Session["comp_id"].ToString(), escape_sql(f_date_grid), escape_sql(t_date_grid),round_q);
            ASPxGridView1.DataSource = SqlDataSource1;
            // f11 (end date) is in the key, so one item in one branch can show once per end date.
            ASPxGridView1.KeyFieldName = "_id;f1;f2;f11";

            ASPxGridView1.Columns[0].Caption = get_header(Request.QueryString["name"], f_date_grid, t_date_grid);
            ASPxGridView1.Columns[0].Columns.Clear();
            // _id carries the branch name here, and the drill-down stores it as br_name_inp.
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("_id", "الفرع"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f1", "الصنف"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f10", "الوحدة الأساسية"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f11", "تاريح الإنتهاء"));
             ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f2", "الوارد"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f4", "المنصرف"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f5", "المتاح"));
            ASPxGridView1.TotalSummary.Clear();
            ASPxSummaryItem smTotal1 = new ASPxSummaryItem("f5", DevExpress.Data.SummaryItemType.Sum);
            smTotal1.DisplayFormat = "{0}";
            ASPxGridView1.TotalSummary.Add(smTotal1);
            ASPxGridView1.DataBind();
            Page.Title = HttpUtility.HtmlEncode(Request.QueryString["name"]);
        }
        else if (Request.QueryString["id"] == "13")
        {
            // id 13: the movement ledger of one item in one branch, reached from id 12 (end date
            // set) or from id 14 (end date null).
            refresh_items_calc();
            SqlDataSource1.SelectParameters.Clear();
            // A non-null item_end_date_inp makes get_sql13 filter by end date and compute f6 as a
            // running sum; null drops both.
            SqlDataSource1.SelectCommand = get_sql13(f_date_grid, t_date_grid,Session["item_end_date_inp"]==null?false:true);
            SqlDataSource1.SelectParameters.Add("item_id", DbType.Int32, Session["item_id_inp"].ToString());
            SqlDataSource1.SelectParameters.Add("br_id", DbType.Int32, Session["br_id_inp"].ToString());
            SqlDataSource1.SelectParameters.Add("comp_id", DbType.Int32, Session["comp_id"].ToString());
            if (Session["item_end_date_inp"] != null)
            {
                // The leading space keeps an empty end date from being turned into null by the
                // parameter's default empty-string conversion. trim(@e_date) in get_sql13 removes
                // it again, so "" becomes " " and then "", which matches rows whose e_date is
                // null.
                SqlDataSource1.SelectParameters.Add("e_date", " " + Session["item_end_date_inp"].ToString());
            }
            ASPxGridView1.DataSource = SqlDataSource1;
            ASPxGridView1.KeyFieldName = "_id";

            // The header joins item, branch and end date; the end date is empty when null.
            ASPxGridView1.Columns[0].Caption = get_header(Session["item_name_inp"].ToString() + " : " + Session["br_name_inp"].ToString()+" : "+
                (Session["item_end_date_inp"]==null?"":Session["item_end_date_inp"].ToString()),
                f_date_grid, t_date_grid);
            ASPxGridView1.Columns[0].Columns.Clear();
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f7", "رقم الفاتورة"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f1", "نوع الفاتورة"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("base_unit", "الوحدة الأساسية"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_date("f2", "التاريخ"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f4", "الوارد"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f5", "المنصرف"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f6", "المتاح"));
            
            ASPxGridView1.TotalSummary.Clear();
            // Three totals: Sum of in (f4), Sum of out (f5), and a Custom f6 computed as the f4
            // total minus the f5 total. For example, ins of 10 and 3 with an out of 4 give 13 - 4
            // = 9.
            ASPxSummaryItem smTotal2 = new ASPxSummaryItem("f4", DevExpress.Data.SummaryItemType.Sum);
            smTotal2.DisplayFormat = "{0}";
            ASPxGridView1.TotalSummary.Add(smTotal2);
            ASPxSummaryItem smTotal1 = new ASPxSummaryItem("f5", DevExpress.Data.SummaryItemType.Sum);
            smTotal1.DisplayFormat = "{0}";
            ASPxGridView1.TotalSummary.Add(smTotal1);
            ASPxSummaryItem smTotal3 = new ASPxSummaryItem("f6", DevExpress.Data.SummaryItemType.Custom);
            smTotal3.DisplayFormat = "{0}";
            ASPxGridView1.TotalSummary.Add(smTotal3);
            ASPxGridView1.DataBind();
        }
        else if (Request.QueryString["id"] == "14")
        {
            // id 14: stock value per branch and item, giving quantity f5, cost f6 and total f8
            // from get_items_det, rounded by @round_. Drill-down opens id 13 without an end date.
            refresh_items_calc();
            SqlDataSource1.SelectParameters.Clear();
            SqlDataSource1.SelectCommand = "select id,br_id,_id,f1,f10,round(f5,@round_) f5,round(f6,@round_) f6,round(f8,@round_) f8 from get_items_det(@comp_id,@f_date,@t_date)";
            SqlDataSource1.SelectParameters.Add("comp_id", DbType.Int32, Session["comp_id"].ToString());
            // Here the dates go in as named string parameters, so get_items_det receives "%" when
            // a box is empty.
            SqlDataSource1.SelectParameters.Add("f_date", f_date_grid);
            SqlDataSource1.SelectParameters.Add("t_date", t_date_grid);
            SqlDataSource1.SelectParameters.Add("round_", DbType.Int32, DB.fun.get_web_conf2("round").ToString());
            ASPxGridView1.DataSource = SqlDataSource1;
            ASPxGridView1.KeyFieldName = "_id;f1";

            ASPxGridView1.Columns[0].Caption = get_header(Request.QueryString["name"], f_date_grid, t_date_grid);
            ASPxGridView1.Columns[0].Columns.Clear();
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("_id", "إسم الفرع"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f1","الصنف"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f10", "الوحدة الأساسية"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f5", "الكمية"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f6", "التكلفة"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f8", "الإجمالي"));
            ASPxGridView1.TotalSummary.Clear();
            ASPxSummaryItem smTotal1 = new ASPxSummaryItem("f8", DevExpress.Data.SummaryItemType.Sum);
            smTotal1.DisplayFormat = "{0}";
            ASPxGridView1.TotalSummary.Add(smTotal1);
            ASPxGridView1.DataBind();
        }
        else if (Request.QueryString["id"] == "15")
        {
            // id 15: the movement ledger across every item and branch of the company, newest
            // first, with the same in/out/available totals as id 13.
            refresh_items_calc();
            SqlDataSource1.SelectParameters.Clear();
            SqlDataSource1.SelectCommand = get_sql15(f_date_grid, t_date_grid);
            SqlDataSource1.SelectParameters.Add("comp_id", DbType.Int32, Session["comp_id"].ToString());
            ASPxGridView1.DataSource = SqlDataSource1;
            ASPxGridView1.KeyFieldName = "_id";

            ASPxGridView1.Columns[0].Caption = get_header(Request.QueryString["name"], f_date_grid, t_date_grid);
            ASPxGridView1.Columns[0].Columns.Clear();
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("br_name","إسم الفرع"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("f1", "البيان"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_date("f2", "التاريخ"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("item_name", "الصنف"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("base_unit", "الوحدة الأساسية"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f4", "الوارد"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f5", "المنصرف"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_spin("f6", "المتاح"));

            ASPxGridView1.TotalSummary.Clear();
            ASPxSummaryItem smTotal2 = new ASPxSummaryItem("f4", DevExpress.Data.SummaryItemType.Sum);
            smTotal2.DisplayFormat = "{0}";
            ASPxGridView1.TotalSummary.Add(smTotal2);
            ASPxSummaryItem smTotal1 = new ASPxSummaryItem("f5", DevExpress.Data.SummaryItemType.Sum);
            smTotal1.DisplayFormat = "{0}";
            ASPxGridView1.TotalSummary.Add(smTotal1);
            ASPxSummaryItem smTotal3 = new ASPxSummaryItem("f6", DevExpress.Data.SummaryItemType.Custom);
            smTotal3.DisplayFormat = "{0}";
            ASPxGridView1.TotalSummary.Add(smTotal3);
            ASPxGridView1.DataBind();
        }
        else if (Request.QueryString["id"] == "16")
        {
            // id 16: previous balance and period movement per account from
            // get_total_accounts_report2, with a net balance. Drill-down opens
            // report_customer_details.aspx.
            refresh_items_calc();
            SqlDataSource1.SelectParameters.Clear();
            SqlDataSource1.SelectCommand = get_sql16();
            SqlDataSource1.SelectParameters.Add("comp_id", DbType.Int32, Session["comp_id"].ToString());
            SqlDataSource1.SelectParameters.Add("f_date", f_date_grid);
            SqlDataSource1.SelectParameters.Add("t_date", t_date_grid);
            ASPxGridView1.DataSource = SqlDataSource1;
            ASPxGridView1.KeyFieldName = "id_no;id;name";

            ASPxGridView1.Columns[0].Caption = get_header(Request.QueryString["name"], f_date_grid, t_date_grid);
            ASPxGridView1.Columns[0].Columns.Clear();
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("acc_no", "رقم الحساب"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("cus_name", "إسم الحساب"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn_date("p_name", "الحساب الرئيسي"));
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("curr", "العملة"));
            // The two bands land at child indexes 4 and 5 because four plain columns come before
            // them. The Columns[4] and Columns[5] lookups below depend on that order.
            ASPxGridView1.Columns[0].Columns.Add(CreateBand("رصيد سابق"));
            ASPxGridView1.Columns[0].Columns.Add(CreateBand("حركة الفترة"));
            // cr1 and db1 fill the previous-balance band; cr_ and db_ fill the period band.
            ASPxGridView1.Columns[0].Columns[4].Columns.Add(CreateColumn_spin("cr1", "مدين"));
            ASPxGridView1.Columns[0].Columns[4].Columns.Add(CreateColumn_spin("db1", "دائن"));
            ASPxGridView1.Columns[0].Columns[5].Columns.Add(CreateColumn_spin("cr_", "مدين"));
            ASPxGridView1.Columns[0].Columns[5].Columns.Add(CreateColumn_spin("db_", "دائن"));
            // net_bal comes from get_sql16 as balance + cr1 - db1, rounded to 3 places, or 0 for
            // customers with no report row.
            ASPxGridView1.Columns[0].Columns.Add(CreateColumn("net_bal", "الرصيد"));
            ASPxGridView1.TotalSummary.Clear();
            // This report has no totals; the icon set below rates net_bal instead.
            ASPxGridView1.FormatConditions.Clear();
            GridViewFormatConditionIconSet condition3Set = new GridViewFormatConditionIconSet();
            condition3Set.FieldName = "net_bal";
            condition3Set.Format = GridConditionIconSetFormat.Rating1Star5;
            ASPxGridView1.FormatConditions.Add(condition3Set);
            ASPxGridView1.DataBind();
        }
    }
    /// <summary>
    /// Doubles each single quote so the value can sit inside a '...' SQL literal; for example, a'b
    /// becomes a''b. Null is returned unchanged.
    /// </summary>
    private static string escape_sql(string value)
    {
        return value == null ? value : value.Replace("'", "''");
    }
    /// <summary>
    /// Returns an AND clause that limits col_name to the range. Both bounds give BETWEEN, only
    /// f_date gives &gt;=, only t_date gives &lt;=, and two "%" give no clause. The text starts
    /// with " and " so it can follow any WHERE condition, and ends with a space. For example,
    /// ("a.date_", "%", "D2") yields " and a.date_ &lt;= 'D2' ". col_name is inserted as written,
    /// and callers pass fixed column names.
    /// </summary>
    private string date_query(string col_name,string f_date,string t_date)
    {
        string s = "";

        if (f_date != "%" && t_date != "%")
        {
            s += " and "+col_name+" between '" + escape_sql(f_date) + "' and '" + escape_sql(t_date) + "'";
        }
        else if (f_date != "%" && t_date == "%")
        {
            s += " and "+col_name+" >= '" + escape_sql(f_date) + "'";
        }
        else if (f_date == "%" && t_date != "%")
        {
            s += " and "+col_name+" <= '" + escape_sql(t_date) + "'";
        }

        return s + " ";
    }
    

    private string get_sql1(string f_date, string t_date)
    {
        // Only tr_type 1 rows feed f3, f4 and f6. A normal row adds o_q, o_q*o_u and o_q*n_u; a
        // return (is_back 1) subtracts i_q, i_q*i_u and i_q*r_u. f5 is round(f4) minus round(f6).
        // Example: 5 sold at o_u 10 with n_u 6, then 1 returned at i_u 10 with r_u 6, gives f3 4,
        // f4 40, f6 24 and f5 16. f7 nets every type, incoming quantities minus outgoing ones.
        // HAVING drops items whose net sold quantity is 0.
        string sql = 
"select a.item_id as _id, b.name as f1,c.name f2, round(sum( case " +
               " when (a.tr_type=1 and a.is_back=0)  then a.o_q " +
               " when (a.tr_type=1 and a.is_back=1)  then a.i_q*-1 " +
               " else 0 end),@round_) as f3, " +
               " round(sum( case " +
                " when (a.tr_type=1 and a.is_back=0)  then a.o_q*a.o_u " +
                " when (a.tr_type=1 and a.is_back=1)  then -1*a.i_q*a.i_u" +
                " else 0 end),@round_) f4, " +
                " round(sum(case " +
                "when (a.tr_type=1 and a.is_back=0)  then a.o_q*a.n_u " +
                " when (a.tr_type=1 and a.is_back=1)  then -1*a.i_q*a.r_u " +
                " else 0 end),@round_) f6, " +
                " round(round(sum( case" +
                " when (a.tr_type=1 and a.is_back=0)  then a.o_q*a.o_u " +
                " when (a.tr_type=1 and a.is_back=1)  then -1*a.i_q*a.i_u " +
                " else 0 end),@round_) " +
                " -round(sum(case " +
                 "when (a.tr_type=1 and a.is_back=0)  then a.o_q*a.n_u " +
                " when (a.tr_type=1 and a.is_back=1)  then -1*a.i_q*a.r_u " +
                " else 0 end),@round_),@round_) " +
                " f5, " +
                " round(sum( case " +
                "   when ( (a.tr_type=2 and a.is_back=0)  or (a.tr_type=1 and a.is_back=1)" +
                "  or (a.tr_type=3 and a.i_q<>0) or a.tr_type=0) " +
                " then a.i_q else 0 end) - " +
                " sum( case when ( (a.tr_type=1 and a.is_back=0)  or (a.tr_type=2 and a.is_back=1) " +
                "  or (a.tr_type=3 and a.o_q<>0)) then a.o_q else 0 end),@round_) f7,0 f8,'' f9" +
                ",COALESCE((select code from units where id=c.unit_id),'') f10" +
                " from items_cost_calc a,branches b,items c" +
                " where " + " a.item_id=c.id and a.br_id=b.id " +
                " and c.comp_id=@comp_id " +  date_query("a.date_", f_date, t_date) +
                " group by b.id,b.name,c.id,c.name,a.item_id,a.br_id " +
               " having sum( case when (a.tr_type=1 and a.is_back=0)  then a.o_q " +
               " when (a.tr_type=1 and a.is_back=1)  then a.i_q*-1 else 0 end) <>0" +
                " order by a.item_id,a.br_id ";

        return sql;
    }
    private string get_sql2(string f_date, string t_date)
    {
        // Per line, f2 is the signed quantity, f3 the unit price (o_u, or i_u on returns), f4 the
        // unit cost (n_u, or r_u on returns), and f5 the line profit. Example: a return of 2 with
        // i_u 10 and r_u 6 gives f2 -2, f3 10, f4 6 and f5 -20 - (-12) = -8. f7 is the bill number
        // shown first in the grid, and _id is the bill id the drill-down opens.
        string sql = 
"select a.bill_id as _id, a.date_ as f1, "+
"( case when (a.tr_type=1 and a.is_back=0)  then a.o_q " +
    " when (a.tr_type=1 and a.is_back=1)  then -1*a.i_q else 0 end) as f2,  "+
    " ( case when (a.tr_type=1 and a.is_back=0)  then a.o_u " +
                " when (a.tr_type=1 and a.is_back=1)  then a.i_u " +
                " else 0 end) as f3, " +
                " (case " +
                "when a.is_back=0 then a.n_u " +
                " when a.is_back=1 then a.r_u " +
                " else 0 end) f4, \n" +
                " ( case when (a.tr_type=1 and a.is_back=0)  then a.o_q*a.o_u " +
                " when (a.tr_type=1 and a.is_back=1)  then -1*a.i_q*a.i_u" +
                " else 0 end) " +
                " -(case " +
                "when (a.tr_type=1 and a.is_back=0)  then a.o_q*a.n_u " +
                " when (a.tr_type=1 and a.is_back=1)  then -1*a.i_q*a.r_u " +
                " else 0 end) " +
                " f5, a.n_q f6,a.bill_no2 f7,a.tr_type f8 from items_cost_calc a,branches b,items c"+" where "+
                " a.item_id=c.id and a.br_id=b.id " 
                +" and c.comp_id=@comp_id and c.name=@item_name and b.name=@br_name and " +
                " (a.tr_type=1 ) " +  date_query("a.date_", f_date, t_date) 
                + " order by a.item_id,a.br_id,a.bill_id  ";

        return sql;
    }
    /// <summary>
    /// SQL for id 3: the same sums as get_sql1, joined to bills and grouped by branch, customer and
    /// item.
    /// </summary>
    private string get_sql3(string f_date, string t_date)
    {
// f2 is the customer's name from customers, falling back to the bill's param2 when no customer row
// matches. f9 and f10 are the item name and id. The WHERE keeps only tr_type 1 rows, so f7 nets
// just those rows here. HAVING drops groups whose net sold quantity is 0.
string sql =
    "select c.cus_id as _id, b.name as f1,COALESCE((select name from customers where id=c.cus_id and comp_id=c.comp_id),c.param2) f2, " +
               " round(sum( case when (a.tr_type=1 and a.is_back=0)  then a.o_q " +
               " when (a.tr_type=1 and a.is_back=1)  then a.i_q*-1 else 0 end),@round_) as f3, round(sum( case when (a.tr_type=1 and a.is_back=0)  then a.o_q*a.o_u " +
               " when (a.tr_type=1 and a.is_back=1)  then -1*a.i_q*a.i_u else 0 end),@round_) f4, round(sum(case when (a.tr_type=1 and a.is_back=0)  then a.o_q*a.n_u " +
               " when (a.tr_type=1 and a.is_back=1)  then -1*a.i_q*a.r_u else 0 end),@round_) f6, round(sum( case when (a.tr_type=1 and a.is_back=0)  then a.o_q*a.o_u " +
               " when (a.tr_type=1 and a.is_back=1)  then -1*a.i_q*a.i_u  else 0 end) " +
               " -sum(case when (a.tr_type=1 and a.is_back=0)  then a.o_q*a.n_u " +
               " when (a.tr_type=1 and a.is_back=1)  then -1*a.i_q*a.r_u else 0 end),@round_)" +
               " f5, round(sum( case when ( (a.tr_type=2 and a.is_back=0)  or (a.tr_type=1 and a.is_back=1) or (a.tr_type=3 and a.i_q<>0) or a.tr_type=0) " +
               " then a.i_q else 0 end) - sum( case when ( (a.tr_type=1 and a.is_back=0)  or (a.tr_type=2 and a.is_back=1" +
              ")  or (a.tr_type=3 and a.o_q<>0)) then a.o_q else 0 end),@round_) f7,0 f8,e.name f9,e.id f10 " +
               "from items_cost_calc a,branches b,bills c,"+"items e where  a.br_id=b.id and a.bill_id=c.id " +
               "  and a.tr_type=1 " +
               " and a.item_id=e.id and c.comp_id=@comp_id " +
               date_query("a.date_", f_date, t_date) +
               "  group by b.id,b.name,c.cus_id,e.id,e.name,a.br_id,c.comp_id,c.param2" +
               "  having sum( case when (a.tr_type=1 and a.is_back=0)  then a.o_q " +
               " when (a.tr_type=1 and a.is_back=1)  then a.i_q*-1 else 0 end) <>0 order  by c.cus_id,a.br_id ";
        return sql;
    }
    /// <summary>
    /// SQL for id 8: the individual sale and return lines behind one id 3 row, with per-line values
    /// computed as in get_sql2.
    /// </summary>
    private string get_sql3_(string f_date, string t_date)
    {
        // Filters on the branch name, the item name and the row's own name column a.name against
        // the three _inp parameters, all ANDed with the date clause. tr_type is returned for the
        // drill-down link, and bill_no2 appears both under its own name and as f7.
        string sql =
    "select a.bill_id as _id,a.bill_no2, a.date_ as f1, " +
               "( case when (a.tr_type=1 and a.is_back=0)  then a.o_q " +
               "    when (a.tr_type=1 and a.is_back=1)  then -1*a.i_q else 0 end)" +
               " as f2,  " +
               "( case when (a.tr_type=1 and a.is_back=0)  then a.o_u " +
               "when (a.tr_type=1 and a.is_back=1)  then a.i_u " +
               "else 0 end) as f3, (case when a.is_back=0 then a.n_u " +
               " when a.is_back=1 then a.r_u " +
               " else 0 end) f4, ( case when (a.tr_type=1 and a.is_back=0)  then a.o_q*a.o_u " +
               " when (a.tr_type=1 and a.is_back=1)  then -1*a.i_q*a.i_u else 0 end) " +
               " -(case when (a.tr_type=1 and a.is_back=0)  then a.o_q*a.n_u " +
               " when (a.tr_type=1 and a.is_back=1)  then -1*a.i_q*a.r_u" +
               " else 0 end) f5, a.n_q f6,a.bill_no2 f7,a.tr_type " +
               " from items_cost_calc a,branches b,items c"+" where " +
               "  a.item_id=c.id and a.br_id=b.id " 
               + date_query("a.date_", f_date, t_date) +
               @" and b.name=@br_name_inp and c.name=@item_name_inp and a.name=@cus_name_inp and c.comp_id=@comp_id 
                order by a.item_id,a.br_id,a.bill_id  
               ";

        return sql;
    }
    /// <summary>
    /// SQL for id 4: net per account from cus_tr_curr_view plus one goods row, split into debit f2
    /// and credit f3.
    /// </summary>
    private string get_sql4(string f_date, string t_date)
    {
        // Each entry counts -out_ when the account is the transfer target (t_cus_id = b_id), else
        // in*out_. The inner f2 is |sum of negatives| - |sum of positives|: entries +100 and -30
        // give 30 - 100 = -70. Account codes starting 3, 4, 11, 21 or 23, and b_id -14, are left
        // out. A union row '11999' adds minus get_items_cost_total at t_date. The outer query sums
        // each account across dates: -70 gives f2 70 and f3 0, a positive total goes to f3, and
        // zero totals are dropped.
        string sql = @"select 
a._id,a.cus_id,a.f1,round((case when sum(a.f2)<=0 then abs(sum(a.f2)) else 0 end),@round_) 
 f2,round((case when sum(a.f2)>0 then abs(sum(a.f2)) else 0 end),@round_) 
 f3
        from
            (
        		  
				  select
a.f_id||'' as _id,0 cus_id, a.f_name f1,

                          
    (COALESCE(abs( sum(case when (case when (a.t_cus_id=a.b_id) then -1*a.out_ else   
                          (a.in*a.out_) end)>= 0 then 0 else  (case when (a.t_cus_id=a.b_id) then -1*a.out_ else   
                          (a.in*a.out_) end)  end )),0) 
    -COALESCE(abs(sum(case when (case when (a.t_cus_id=a.b_id) then -1*a.out_ else   
                          (a.in*a.out_) end)>= 0 then  (case when (a.t_cus_id=a.b_id) then -1*a.out_ else   
                          (a.in*a.out_) end) else 0 end )),0)
)  AS f2,  							
  					    
                          0 f3,0 f4  
    					 ,2 f5,a.date_ ,0 f6,'' f7				    
                         FROM cus_tr_curr_view a   
                          where  a.a_id is not null and a.comp_id=@comp_id    and (a.b_id!= '-14' and 
a.f_id::text not like '3%'  and a.f_id::text not like '4%' and a.f_id::text not like '11%' and a.f_id::text not like '23%' 
and a.f_id::text not like '21%')  
"+date_query("a.date_", f_date, t_date)+@"                          group by a.f_name,a.f_id ,a.date_
 union all select '11999',-1000000,'البضاعة',-1*get_items_cost_total('"+escape_sql(t_date)+@"',@comp_id) ,0,0,1,date(now()),0,''         
 				  order by 1 ,2) a 					 group by  a._id,a.cus_id,a.f1,a.f5,a.f6,a.f7
 having (sum(a.f2) +sum(a.f3))!=0     				  order by a._id ,a.f6,a.cus_id ,a.f7 
";
        return sql;

    }

    /// <summary>
    /// SQL for id 5: currency difference per account (f5 1) and per customer (f5 2) for entries
    /// whose d_id is not 0.
    /// </summary>
    private string get_sql5(string f_date, string t_date)
    {
            string sql = "";

           // In both union parts, f2 is the net of base amounts (out_) and f3 the net of foreign
           // amounts (out), each as |negatives| - |positives|. f4 is f3 times the currency_price
           // row whose f_date..t_date range holds t_date (today when "%"), minus f2. For example,
           // f3 100 at price 3.5 with f2 330 gives 350 - 330 = 20. With no matching price row, f4
           // is null. On account rows, f1 appends the parent account name. The outer query sums
           // across dates and drops zero f4 totals.
           sql = @" select a._id,a.cus_id,a.f1,sum(a.f2) f2,sum(a.f3) f3,sum(a.f4) f4,a.f5,a.f6,a.f7
  from
  (
  select a.f_id||'' as _id,-100 cus_id, a.f_name||COALESCE('-'||(select aa.name from account_tree aa,account_tree bb where aa.id=bb.parent_id and bb.id=a.f_id ) ,'') f1, 
  COALESCE(abs( sum(case when (case when (a.t_cus_id=a.b_id) then -1*a.out_ else 
  (a.in*a.out_) end)>= 0 then 0 else  (case when (a.t_cus_id=a.b_id) then -1*a.out_ else 
  (a.in*a.out_) end)  end )),0) 
    -COALESCE(abs(sum(case when (case when (a.t_cus_id=a.b_id) then -1*a.out_ else 
  (a.in*a.out_) end)>= 0 then  (case when (a.t_cus_id=a.b_id) then -1*a.out_ else 
  (a.in*a.out_) end) else 0 end )),0) AS f2,  COALESCE(abs( sum(case when (case when (a.t_cus_id=a.b_id) then -1*a.out else 
  (a.in*a.out) end)>= 0 then 0 else  (case when (a.t_cus_id=a.b_id) then -1*a.out else 
  (a.in*a.out) end)  end )),0) 
    -COALESCE(abs(sum(case when (case when (a.t_cus_id=a.b_id) then -1*a.out else 
  (a.in*a.out) end)>= 0 then  (case when (a.t_cus_id=a.b_id) then -1*a.out else 
  (a.in*a.out) end) else 0 end )),0) 
 f3,
   (COALESCE(abs( sum(case when (case when (a.t_cus_id=a.b_id) then -1*a.out else 
  (a.in*a.out) end)>= 0 then 0 else  (case when (a.t_cus_id=a.b_id) then -1*a.out else 
  (a.in*a.out) end)  end )),0) 
    -COALESCE(abs(sum(case when (case when (a.t_cus_id=a.b_id) then -1*a.out else 
  (a.in*a.out) end)>= 0 then  (case when (a.t_cus_id=a.b_id) then -1*a.out else 
  (a.in*a.out) end) else 0 end )),0) 
    ) *(select price from currency_price where curr_id=a.curr_id " +
    (t_date == "%" ? " and date(now())" : " and '" + escape_sql(t_date) + "'") +
    @" between f_date and COALESCE(t_date," +
            (t_date == "%" ? "  date(now())" : "'" + escape_sql(t_date) + "'") + @" ))
   -( 
  COALESCE(abs( sum(case when (case when (a.t_cus_id=a.b_id) then -1*a.out_ else 
  (a.in*a.out_) end)>= 0 then 0 else  (case when (a.t_cus_id=a.b_id) then -1*a.out_ else 
  (a.in*a.out_) end)  end )),0) 
    -COALESCE(abs(sum(case when (case when (a.t_cus_id=a.b_id) then -1*a.out_ else 
  (a.in*a.out_) end)>= 0 then  (case when (a.t_cus_id=a.b_id) then -1*a.out_ else 
  (a.in*a.out_) end) else 0 end )),0)) as f4 
   ,1 f5,a.date_,a.d_id f6,a.d_name f7
  FROM cus_tr_curr_view a 
  where  a.a_id is not null and a.comp_id=@comp_id  and a.d_id!=0 " +
            date_query("a.date_", f_date, t_date) +
     @"    group by a.f_name,a.f_id ,a.date_,a.d_id,a.d_name,a.curr_id 
    union all
    
    select a.f_id||'' as _id,a.b_id cus_id, a.b_name f1,  
  COALESCE(abs( sum(case when (case when (a.t_cus_id=a.b_id) then -1*a.out_ else 
  (a.in*a.out_) end)>= 0 then 0 else  (case when (a.t_cus_id=a.b_id) then -1*a.out_ else 
  (a.in*a.out_) end)  end )),0) 
    -COALESCE(abs(sum(case when (case when (a.t_cus_id=a.b_id) then -1*a.out_ else 
  (a.in*a.out_) end)>= 0 then  (case when (a.t_cus_id=a.b_id) then -1*a.out_ else 
  (a.in*a.out_) end) else 0 end )),0)
    AS f2,    
  COALESCE(abs( sum(case when (case when (a.t_cus_id=a.b_id) then -1*a.out else 
  (a.in*a.out) end)>= 0 then 0 else  (case when (a.t_cus_id=a.b_id) then -1*a.out else 
  (a.in*a.out) end)  end )),0) 
    -COALESCE(abs(sum(case when (case when (a.t_cus_id=a.b_id) then -1*a.out else 
  (a.in*a.out) end)>= 0 then  (case when (a.t_cus_id=a.b_id) then -1*a.out else 
  (a.in*a.out) end) else 0 end )),0) 
    AS f3,
   
   (COALESCE(abs( sum(case when (case when (a.t_cus_id=a.b_id) then -1*a.out else 
  (a.in*a.out) end)>= 0 then 0 else  (case when (a.t_cus_id=a.b_id) then -1*a.out else 
  (a.in*a.out) end)  end )),0) 
    -COALESCE(abs(sum(case when (case when (a.t_cus_id=a.b_id) then -1*a.out else 
  (a.in*a.out) end)>= 0 then  (case when (a.t_cus_id=a.b_id) then -1*a.out else 
  (a.in*a.out) end) else 0 end )),0) 
    ) *(select price from currency_price where curr_id=a.curr_id " +
    (t_date == "%" ? " and date(now())" : " and '" + escape_sql(t_date) + "'") +
    @" between f_date and COALESCE(t_date," +
            (t_date == "%" ? "  date(now())" : "'" + escape_sql(t_date) + "'") + @" ))
   -( 
  COALESCE(abs( sum(case when (case when (a.t_cus_id=a.b_id) then -1*a.out_ else 
  (a.in*a.out_) end)>= 0 then 0 else  (case when (a.t_cus_id=a.b_id) then -1*a.out_ else 
  (a.in*a.out_) end)  end )),0) 
    -COALESCE(abs(sum(case when (case when (a.t_cus_id=a.b_id) then -1*a.out_ else 
  (a.in*a.out_) end)>= 0 then  (case when (a.t_cus_id=a.b_id) then -1*a.out_ else 
  (a.in*a.out_) end) else 0 end )),0)) as f4  
   ,2 f5,a.date_ ,a.d_id f6,a.d_name f7   
 FROM cus_tr_curr_view a 
  where  a.a_id is not null and a.comp_id=@comp_id  and a.d_id!=0" +
            date_query("a.date_", f_date, t_date) +
     @"    group by a.f_name,a.f_id,a.b_id ,a.date_,a.d_id,a.d_name,a.curr_id,a.b_name 
    order by 1,2) a 
 group by  a._id,a.cus_id,a.f1,a.f5,a.f6,a.f7
     having (sum(a.f4) )!=0     					 
	 order by a._id,a.f6,a.cus_id,a.f7 ";


        return sql;

    }

    private string get_sql6(string f_date, string t_date)
    {
        // f4 is the summed quantity. f5 is the sum of qty*u_val*(sls_u_price + cost_price -
        // d_amount), with each null part read as 0: qty 2, u_val 1, price 50, cost 0 and discount
        // 5 give 90. is_back and curr_price are returned for the custom summary. f1 falls back to
        // the bill's param2 when no customer matches.
        string sql = @"select  a.cus_id _id,d.id item_id,
a.cus_id cus_id,a.tr_type tr_type,a.is_back,a.curr_price,
COALESCE((select name from customers where id=a.cus_id and comp_id=a.comp_id),a.param2) f1,d.name f2,f.name f3,
round(sum(b.qty),@round_) f4,
round(sum((b.qty*b.u_val) * (COALESCE(b.sls_u_price, 0)
+ COALESCE(b.cost_price, 0)- COALESCE(b.d_amount, 0))),@round_) f5,c.name f6
,e.name f7
    from bills a, bill_transactions b,branches c, items d,bill_type f,currency e
      where a.id = b.bill_id
and a.curr_id=e.id
 and a.comp_id=@comp_id and a.br_id=c.id 
and b.item_id = d.id and a.bill_type=f.id
and a.tr_type = @tr_type " + date_query("a.date_", f_date, t_date) + @"
group by a.cus_id,d.id,d.name,f.id,f.name,a.tr_type,a.is_back,a.curr_price,a.comp_id,a.param2,c.name,e.name";
        return sql;

    }

    private string get_sql7(string f_date, string t_date)
    {
        // f5 is the summed quantity and f6 the sum of qty*(sls_u_price + cost_price), with nulls
        // read as 0. a.id serves as both _id and the bill the drill-down opens, and tr_type picks
        // the add_bill type.
        string sql = @"select  a.id _id,a.tr_type,d.id item_id,
a.bill_no2 f1,a.date_ f2,f.name f3,d.name f4,sum(b.qty) f5,
sum(b.qty * (COALESCE(b.sls_u_price, 0) + COALESCE(b.cost_price, 0))) f6
    from bills a, bill_transactions b, items d,bill_type f
      where a.id = b.bill_id
 and a.comp_id=@comp_id " + date_query("a.date_", f_date, t_date) + @"
and b.item_id = d.id and a.bill_type=f.id
and a.tr_type =@tr_type and b.item_id=@item_id and a.cus_id=@cus_id
group by a.cus_id,d.id,d.name,f.id,f.name,a.id,a.date_,a.bill_no2,a.tr_type";
        return sql;

    }

    private string get_sql9(string f_date, string t_date)
    {
        // a.* brings the raw bill columns the grid and summary use (bill_no2, date_, due_date,
        // is_back, d_amount, tax_amount, amount, curr_price, tr_type). Rows pass only where
        // check_user(a.r_user_id, @user_id) is true. cus_name falls back to param2.
        string sql = @"select a.id as _id, b.name bill_type_name,
        COALESCE((select name from customers where id=a.cus_id and comp_id=a.comp_id),a.param2)  cus_name
        ,d.name br_name,e.name curr_name, a.*
from bills a,bill_type b,branches d,currency e
where a.bill_type=b.id 
and a.br_id=d.id and a.curr_id=e.id
         and  a.comp_id=@comp_id 
			 and check_user(a.r_user_id,@user_id) and a.tr_type=@tr_type " + date_query("a.date_", f_date, t_date) + @"
order by a.date_ desc,a.id desc";
        return sql;
    }

    /// <summary>
    /// SQL for id 10: each transaction row once for every customer it touches, as source (cus_id)
    /// or as target (t_cus_id).
    /// </summary>
    private string get_sql10(string f_date, string t_date)
    {
        // _in is 0 when the customer is the target or a.in is -1, else a.in + 1. amount is -out
        // when _in is 0, else out; cr_amount holds out when _in is non-zero and db_amount holds it
        // when _in is zero. doc_type names the document by bill_id: above 0, the bill's type names
        // with a return prefix plus remarks or bill number; -1 and -2, the tran_type name plus
        // remarks or reference; -3, two tran_type names; 0, a fixed label. b_tr_type is the linked
        // bill's type, or 0.
        string sql = @" SELECT a.ID as _id, 
              
                a.date_ as date_,
(case when (case when (a.t_cus_id=b.id) then 0 else  (a.in+1) end)=0 then -1*out else a.out end) as amount ,d.name curr_name
                ,(case when (a.t_cus_id=b.id) then 'من '||(select name from customers where id=a.cus_id and comp_id=b.comp_id)||'//'||a.remarks 
                 when (a.cus_id=b.id and a.t_cus_id is not null) then 'لـ '
				  ||(select name from customers where id=a.t_cus_id and comp_id=b.comp_id)||'//'||a.remarks 
                  else (a.remarks) end)  as remarks  
                ,(case when (a.t_cus_id=b.id) then 0 else  (a.in+1) end)  as _in
                ,0 as Bal, 
                a.date_ d,
                a.date_  d2,
                b.name cus_name,a.param1 param1,
                a.bill_id bill_id 
                ,a.remarks as org_remarks,
                (case when a.bill_id>0 then a.p_ref_no::text 
                when a.p_id=0 then '0'||a.id::text when a.p_ref_no::text='' or a.p_ref_no is null then a.p_id::text else a.p_ref_no::text end) p_id 
                 ,(case when (a.t_cus_id=b.id) then 
				   (select name from customers where id=a.cus_id and comp_id=b.comp_id) 
                 when (a.cus_id=b.id and a.t_cus_id is not null) then (select name from customers 
                 where id=a.t_cus_id and comp_id=b.comp_id) else '-' end) other_account,
                 (case when a.bill_id>0 then (select (case when aa.is_back=1 then 'مرتجع ' else '' end)||
                cc.name||' '||bb.name from bills aa,bill_type bb,
                 tran_type cc where aa.id=a.bill_id  
                 and aa.bill_type=bb.id and aa.tr_type=cc.id)
				 ||(case when length(a.remarks)>0 then '#'||a.remarks 
					else (select '#'||bill_no2 from bills where id=a.bill_id) end) 
                 when  a.bill_id in (-1,-2) then (select cc.name from tran_type cc where cc.id=a.bill_id) 
				  ||(case when length(a.remarks)>0 then '#'||a.remarks else '#'
					 ||COALESCE( a.p_ref_no,a.id) end)
                 when  a.bill_id =-3 then (select dd.name||' '||cc.name from tran_type cc,
                 tran_type dd  where cc.id=a.tr_type and dd.id=a.bill_id) 
				  ||(case when length(a.remarks)>0 then '#'||a.remarks else '#'||a.p_ref_no end)
                 when a.bill_id=0 then 'قيد يومي'  else '' end)  doc_type,b.acc_p_id as p_acc_id ,
				 (case when a.bill_id>0 then (select tr_type from bills where id=a.bill_id) else 0 end) b_tr_type
				 ,a.tr_type,a.p_ref_no,a.p_id p_id2,
				  (case when (case when (a.t_cus_id=b.id) then 0 else  (a.in+1) end)=0 then 0 else a.out end) cr_amount,
				 (case when (case when (a.t_cus_id=b.id) then 0 else  (a.in+1) end)=0 then a.out else 0 end) db_amount,
				 b.id b_id,(select name from customers where id=a.fund_id and comp_id=b.comp_id) fund_name,a.cus_id
                 FROM transactions_v AS a, customers AS b ,currency d
              
                WHERE (a.cus_id = b.id or a.t_cus_id=b.id) and a.curr_id=d.id 
				and  b.comp_id=@comp_id and a.comp_id=b.comp_id
			 and check_user(a.r_user_id,@user_id)
			 
				" + date_query("a.date_", f_date, t_date) + @"
ORDER BY (d2) desc ,1 desc";
        return sql;
    }
    /// <summary>
    /// SQL for id 11: one row per daily entry p_id, drawn from rows with bill_id -2 and in = 1.
    /// </summary>
    private string get_sql11(string f_date, string t_date)
    {
        // p_amount sums in*out*curr_price/p_curr_price, reading a zero price as 1: out 100 with
        // curr_price 3 and p_curr_price 1 gives 300. curr_name is the entry currency p_curr_id.
        // Entries are ordered by their highest row id, newest first.
        string sql = @" SELECT distinct a.p_id ,a.p_date p_date  ,
            (case when a.in=1 then sum((a.in*out 
            *(case when curr_price=0 then 1 else curr_price end ) 
            /(case when p_curr_price=0 then 1 else p_curr_price end ) 
            )) 
             else 0 end ) 
             p_amount 
            , a.p_remarks p_remarks , 
            (select h.name from currency h where h.id=a.p_curr_id)
curr_name, 
(select h.name from customers h where h.id=a.cash_id and h.comp_id=a.comp_id ) cash_name, 
(select h.name from tran_type h where h.id=a.bill_id) doc_type, 
            a.p_ref_no p_ref_no ,max(a.id) max_id,a.tr_type
             from transactions_v a   
             where  a.bill_id=-2 and a.in=1
				and  a.comp_id=@comp_id 
			 and check_user(a.r_user_id,@user_id) " + date_query("a.date_", f_date, t_date) + @"
 group by
a.p_id,a.comp_id,a.p_date,a.p_remarks,a.p_curr_id,a.p_ref_no,a.in ,a.cash_id,a.tr_type ,a.bill_id
            order by max_id desc,a.p_date
desc,a.p_id desc 
";
        return sql;
    }
        

    private string get_sql13(string f_date, string t_date, bool end_date_flag = true)
    {
        // f4 is the incoming quantity (types 2 and 21, type 1 returns, type 3 with i_q, type 0,
        // type 4 with adj_id 2 or 4). f5 is the outgoing quantity (types 1 and 11, type 2 returns,
        // type 3 with o_q, other type 4). Both are rounded to 3 places. With end_date_flag, f6
        // sums f4 - f5 over rows matched on item, end date and rowid <= this row only: in 10, out
        // 4, in 3 gives 10, 6, 9. Without the flag, f6 is n_q. The flag also adds the trimmed
        // @e_date filter.
        string sql = @"select a.bill_id as _id,(case when a.is_back=1 then 'مرتجع'||' ' else '' end ) 
                 ||b.name f1,a.date_ f2, a.name||'#'||a.bill_no2  f3,  
                 round(( case when ( (a.tr_type in(2,21) and a.is_back=0)  or (a.tr_type=1 and a.is_back=1)  
                 or (a.tr_type=3 and a.i_q<>0) or a.tr_type=0 or (a.tr_type=4 and a.adj_id in(2,4)))
						then a.i_q else 0 end)::numeric,3) as f4 ,
round(( case when ( (a.tr_type in(2,21) and a.is_back=0)    
                 or (a.tr_type=3 and a.i_q<>0) or a.tr_type=0) then a.i_u 
                  when (a.tr_type=1 and a.is_back=1) then a.r_u --fix return sales issue report
                  when  (a.tr_type=4 and a.adj_id in(2,4)) 
						then a.i_u else 0 end)::numeric,3) as f4_ 						
                 ,round(( case when ( (a.tr_type in(1,11) and a.is_back=0)  or (a.tr_type=2 and a.is_back=1)  
                 or (a.tr_type=3 and a.o_q<>0) or (a.tr_type=4 and a.adj_id not in(2,4))) 
						 then a.o_q else 0 end)::numeric,3) as f5  
				 ,round(( case when ( (a.tr_type in(1,11) and a.is_back=0)  
                  or (a.tr_type=2 and a.is_back=1) or (a.tr_type=3 and a.o_q<>0)) then a.o_u  
                  when  (a.tr_type=4 and a.adj_id not in(2,4)) 
						 then a.o_u else 0 end)::numeric,3) f5_  
                 ,round(( case when ( (a.tr_type in(1,11) and a.is_back=0)  
                  or (a.tr_type=2 and a.is_back=1) or (a.tr_type=3 and a.o_q<>0)) then a.o_u  
                  when  (a.tr_type=4 and a.adj_id not in(2,4)) 
						 then a.o_u else 0 end)::numeric,3) f5_ ,

                 "+
(end_date_flag?"(select sum(round(( case when ( (pr.tr_type in(2,21) and pr.is_back=0)  or (pr.tr_type=1 and pr.is_back=1)  \r\n                 or (pr.tr_type=3 and pr.i_q<>0) or pr.tr_type=0 or (pr.tr_type=4 and pr.adj_id in(2,4)))\r\n\t\t\t\t\t\tthen pr.i_q else 0 end)::numeric,3)-round(( case when ( (pr.tr_type in(1,11) and pr.is_back=0)  or (pr.tr_type=2 and pr.is_back=1)  \r\n                 or (pr.tr_type=3 and pr.o_q<>0) or (pr.tr_type=4 and pr.adj_id not in(2,4))) \r\n\t\t\t\t\t\t then pr.o_q else 0 end)::numeric,3)) \r\nfrom items_cost_calc pr where pr.item_id=a.item_id and COALESCE(pr.e_date::text,'')=COALESCE(a.e_date::text,'')\r\nand pr.rowid<=a.rowid)" : " round(a.n_q::numeric,3) ")+ @" f6,a.bill_no2 f7,  
                 round(( case when ( (a.tr_type in(2,21) and a.is_back=0)    
                 or (a.tr_type=3 and a.i_q<>0) or a.tr_type=0) then a.i_q*a.i_u 
                  when (a.tr_type=1 and a.is_back=1) then a.i_q*a.r_u --fix return sales issue report
                  when  (a.tr_type=4 and a.adj_id in(2,4)) 
						then a.i_q*a.i_u else 0 end)::numeric,3) f8  
                 ,round(( case when ( (a.tr_type in(1,11) and a.is_back=0)  
                  or (a.tr_type=2 and a.is_back=1) or (a.tr_type=3 and a.o_q<>0)) then a.o_q*a.o_u  
                  when  (a.tr_type=4 and a.adj_id not in(2,4)) 
						 then a.o_q*a.o_u else 0 end)::numeric,3) f9  
                 ,round(a.n_u::numeric,3) f10,round(a.n_t::numeric,3) f11,a.name f12,a.tr_type f13,b.name item_name,
				 d.id br_id,d.name br_name  ,
				 (select name from units where id=c.unit_id) base_unit,a.bill_id,a.tr_type bill_tr_type
,COALESCE(a.e_date::text,'') f11             
from items_cost_calc a,tran_type b,items c,branches d  
                  where a.tr_type=b.id and a.item_id=c.id and a.br_id=d.id 
				  and a.item_id=@item_id and d.id=@br_id and c.comp_id=@comp_id "+
(end_date_flag?" and COALESCE(a.e_date::text,'')=trim(@e_date) ":"")
+ date_query("a.date_", f_date, t_date) + " order by a.item_id,a.date_,a.bill_id ";
        return sql;
    }

    private string get_sql15(string f_date, string t_date)
    {
        // The in/out rules for f4, f5, f8 and f9 are the same as in get_sql13. item_name comes
        // from items and br_name from branches, and both are shown in the grid.
        string sql = @"select a.bill_id as _id,(case when a.is_back=1 then 'مرتجع'||' ' else '' end ) 
                 ||b.name f1,a.date_ f2, a.name||'#'||a.bill_no2  f3,  
                 round(( case when ( (a.tr_type in(2,21) and a.is_back=0)  or (a.tr_type=1 and a.is_back=1)  
                 or (a.tr_type=3 and a.i_q<>0) or a.tr_type=0 or (a.tr_type=4 and a.adj_id in(2,4)))
						then a.i_q else 0 end)::numeric,3) as f4 ,
round(( case when ( (a.tr_type in(2,21) and a.is_back=0)    
                 or (a.tr_type=3 and a.i_q<>0) or a.tr_type=0) then a.i_u 
                  when (a.tr_type=1 and a.is_back=1) then a.r_u --fix return sales issue report
                  when  (a.tr_type=4 and a.adj_id in(2,4)) 
						then a.i_u else 0 end)::numeric,3) as f4_ 						
                 ,round(( case when ( (a.tr_type in(1,11) and a.is_back=0)  or (a.tr_type=2 and a.is_back=1)  
                 or (a.tr_type=3 and a.o_q<>0) or (a.tr_type=4 and a.adj_id not in(2,4))) 
						 then a.o_q else 0 end)::numeric,3) as f5  
				 ,round(( case when ( (a.tr_type in(1,11) and a.is_back=0)  
                  or (a.tr_type=2 and a.is_back=1) or (a.tr_type=3 and a.o_q<>0)) then a.o_u  
                  when  (a.tr_type=4 and a.adj_id not in(2,4)) 
						 then a.o_u else 0 end)::numeric,3) f5_  
                 ,round(( case when ( (a.tr_type in(1,11) and a.is_back=0)  
                  or (a.tr_type=2 and a.is_back=1) or (a.tr_type=3 and a.o_q<>0)) then a.o_u  
                  when  (a.tr_type=4 and a.adj_id not in(2,4)) 
						 then a.o_u else 0 end)::numeric,3) f5_ ,

                

round(a.n_q::numeric,3) f6,a.bill_no2 f7,  
                 round(( case when ( (a.tr_type in(2,21) and a.is_back=0)    
                 or (a.tr_type=3 and a.i_q<>0) or a.tr_type=0) then a.i_q*a.i_u 
                  when (a.tr_type=1 and a.is_back=1) then a.i_q*a.r_u --fix return sales issue report
                  when  (a.tr_type=4 and a.adj_id in(2,4)) 
						then a.i_q*a.i_u else 0 end)::numeric,3) f8  
                 ,round(( case when ( (a.tr_type in(1,11) and a.is_back=0)  
                  or (a.tr_type=2 and a.is_back=1) or (a.tr_type=3 and a.o_q<>0)) then a.o_q*a.o_u  
                  when  (a.tr_type=4 and a.adj_id not in(2,4)) 
						 then a.o_q*a.o_u else 0 end)::numeric,3) f9  
                 ,round(a.n_u::numeric,3) f10,a.tr_type f13,c.name item_name,
				 d.id br_id,d.name br_name  ,
				 (select name from units where id=c.unit_id) base_unit,a.bill_id,a.tr_type bill_tr_type
,COALESCE(a.e_date::text,'') f11            
from items_cost_calc a,tran_type b,items c,branches d  
                  where a.tr_type=b.id and a.item_id=c.id and a.br_id=d.id 
				    and c.comp_id=@comp_id "+
 date_query("a.date_", f_date, t_date) + " order by a.date_ desc,a.bill_id desc ";
        return sql;
    }

    private string get_sql16()
    {
        // The right join keeps every customer of the company, even one the function returns
        // nothing for; such rows get null report columns and a net_bal of 0 through COALESCE.
        // net_bal is balance + cr1 - db1 rounded to 3 places: balance 100, cr1 20 and db1 50 give
        // 70. cr and db are rounded as cr_ and db_.
        string sql = "select a.*,COALESCE(round(a.balance+a.cr1-a.db1,3),0) as net_bal,b.acc_no"
+ @"
                ,b.name cus_name,b.gsm cus_gsm,(select f.name from account_tree f where f.id=b.acc_p_id) p_name
                ,round(a.cr,3) as cr_,round(a.db,3) as db_
                from get_total_accounts_report2(@comp_id,@f_date,@t_date) a right join customers b 
                on ( a.id_no=b.id_no )
                where b.comp_id=@comp_id ";

        return sql;
    }

    /// <summary>
    /// Runs DB.fun's recreate_items_calc through the object returned by define_db. create_grid
    /// calls this at the start of every branch except ids 10 and 11, on every request.
    /// </summary>
    private void refresh_items_calc()
    {
        DB.fun db = define_db();
        db.recreate_items_calc();
    }


    /// <summary>
    /// Calls reset_sessions_info, then copies comp_id, user_id and br_id from session into the
    /// fields. ToString on a missing key throws, so all three must be in session before the control
    /// loads.
    /// </summary>
    private void get_user_info()
    {
        reset_sessions_info();
        comp_id = Session["comp_id"].ToString();
        user_id = Session["user_id"].ToString();
        br_id = Session["br_id"].ToString();
    }
    /// <summary>
    /// Builds a bound text column; amount and net_bal cells get the text-center class. Number
    /// formatting for the listed fields comes from ASPxGridView1_CustomColumnDisplayText, not from
    /// here.
    /// </summary>
    protected DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn CreateColumn(string fieldName, string caption)
    {
        DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn column = new DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn();
        column.FieldName = fieldName;
        column.Caption = caption;
        if (fieldName == "amount" || fieldName == "net_bal")
        {
            column.CssClasses.DataCell = "text-center";
        }
        return column;
    }
    /// <summary>
    /// A caption-only band; id 16 adds its child columns afterwards by index.
    /// </summary>
    protected DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn CreateBand(string caption)
    {
        DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn column = new DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn();
        column.Caption = caption;
        return column;
    }
    /// <summary>
    /// Date column shown as day/month/year.
    /// </summary>
    protected DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn CreateColumn_date(string fieldName, string caption)
    {
        DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn column = new DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn();
        column.FieldName = fieldName;
        column.Caption = caption;
        column.PropertiesDateEdit.DisplayFormatString = "dd/MM/yyyy";
        return column;

    }
    /// <summary>
    /// Checkbox column, used for is_back in id 9.
    /// </summary>
    protected DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn CreateColumn_check(string fieldName, string caption)
    {
        DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn column = new DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn();
        column.FieldName = fieldName;
        column.Caption = caption;
        return column;

    }
    /// <summary>
    /// Numeric spin column with no format of its own. Each report replaces the text of its listed
    /// fields through format_number in ASPxGridView1_CustomColumnDisplayText.
    /// </summary>
    protected DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn CreateColumn_spin(string fieldName, string caption)
    {
        DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn column = new DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn();
        column.FieldName = fieldName;
        column.Caption = caption;
        return column;

    }

    /// <summary>
    /// Handles toolbar buttons by item name. Exports use the name query value as file name, or
    /// "report" when it is absent. Edit and unknown names do nothing.
    /// </summary>
    protected void ASPxGridView1_ToolbarItemClick(object source, DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItemClickEventArgs e)
    {
        string filename_ = Request.QueryString["name"] == null ? "report" : Request.QueryString["name"];
        DB.fun db;
        switch (e.Item.Name)
        {
            case "ExportToPDF":
                db = new DB.fun();
                db.export_pdf(this, ASPxGridView1, filename_);
                break;
            case "ExportToXLS":
                new DB.fun().export_xls(ASPxGridView1, filename_);
                break;

            case "ExportToXLSX":
                new DB.fun().export_xlsx(ASPxGridView1, filename_);
                break;
            case "Import":
                
               Response.Redirect("excel_import_account.aspx");
                break;
            case "Edit":
                break;
            case "Refresh":
                // Rebuilds the grid a second time in the same request, after Page_Load has already
                // built it once.
                create_grid();
                break;
            default:
                break;
        }
    }
    /// <summary>
    /// Drill-down from the focused row when the client sends parameter "1"; other values do
    /// nothing. Links within this page use RedirectOnCallback with a new id. Links to editing pages
    /// set cp_redirect and cp_redirect_url in JSProperties for client script. The session keys
    /// written here are the ones create_grid and the target pages read, so the names must match on
    /// both sides.
    /// </summary>
    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
        if (e.Parameters.Length > 0 && e.Parameters == "1")

        {

            if (Request.QueryString["id"] == "1")
            {
                // id 1 to id 2: branch and item names go to session. No name is put in the URL, so
                // id 2 builds its header from these keys.
                Session["br_name_inp"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "f1").ToString();
                Session["item_name_inp"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "f2").ToString();
                ASPxWebControl.RedirectOnCallback("report_other_template.aspx?id=2");
            }
            else if (Request.QueryString["id"] == "2")
            {
                // id 2 to the bill page: _id is the bill id. The type is fixed to 1 because
                // get_sql2 returns only tr_type 1 lines.
                Session["bill_tr_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "_id").ToString();
                Session["tr_type"] = "1";
                ASPxGridView1.JSProperties["cp_redirect"] = true;
                ASPxGridView1.JSProperties["cp_redirect_url"] = "add_bill.aspx?t=1";
            }
            else if (Request.QueryString["id"] == "3")
            {
                Session["br_name_inp"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "f1").ToString();
                Session["item_name_inp"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "f9").ToString();
                Session["cus_name_inp"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "f2").ToString();
                // The customer name is URL-encoded as cus; the report name is appended as returned
                // by Request.QueryString.
                ASPxWebControl.RedirectOnCallback("report_other_template.aspx?id=8&cus=" +
                    Server.UrlEncode(Session["cus_name_inp"].ToString())+"&name="+Request.QueryString["name"]);
            }
            else if (Request.QueryString["id"] == "6")
            {
                // id 6 to id 7: item, customer and type ids for the parameters of get_sql7.
                Session["item_id_inp"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "item_id").ToString();
                Session["cus_id_inp"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "cus_id").ToString();
                Session["tr_type_inp"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "tr_type").ToString();
                ASPxWebControl.RedirectOnCallback("report_other_template.aspx?id=7");
            }
            else if (Request.QueryString["id"] == "7" || Request.QueryString["id"] == "8" || Request.QueryString["id"] == "9")
            {
                // ids 7, 8 and 9 to the bill page: each of their queries returns the bill id in
                // _id and a tr_type column, which sets the t value.
                Session["bill_tr_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "_id").ToString();
                Session["tr_type"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "tr_type").ToString();
                ASPxGridView1.JSProperties["cp_redirect"] = true;
                ASPxGridView1.JSProperties["cp_redirect_url"] = "add_bill.aspx?t=" + Session["tr_type"].ToString();
            }
            else if (Request.QueryString["id"] == "10")
            {
                // id 10: the linked bill_id picks the target. A positive value opens the bill by
                // its own type (1 or 2 to add_bill, 11 or 21 to add_adj2); -2 opens a daily entry,
                // -1 an opening transaction, and -3 a document.
                Session["bill_tr_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "bill_id").ToString();
                if (int.Parse(Session["bill_tr_id"].ToString()) > 0)
                {
                    Session["tr_type"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "b_tr_type").ToString();
                    ASPxGridView1.JSProperties["cp_redirect"] = true;
                    if (Session["tr_type"].ToString() == "1" || Session["tr_type"].ToString() == "2")
                    {
                        ASPxGridView1.JSProperties["cp_redirect_url"] = "add_bill.aspx?t=" + Session["tr_type"].ToString();
                    }
                    else if (Session["tr_type"].ToString() == "11" || Session["tr_type"].ToString() == "21")
                    {
                        Session["adj2_tr_id"] = Session["bill_tr_id"];
                        ASPxGridView1.JSProperties["cp_redirect_url"] = "add_adj2.aspx?t=" + Session["tr_type"].ToString();
                    }
                }
                else if (int.Parse(Session["bill_tr_id"].ToString()) == -2)
                {
                    // -2 opens the daily entry by p_id2, the row's entry id.
                    Session["daily_tr_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "p_id2").ToString();
                    ASPxGridView1.JSProperties["cp_redirect"] = true;
                    ASPxGridView1.JSProperties["cp_redirect_url"] = "add_daily.aspx";
                }
                else if (int.Parse(Session["bill_tr_id"].ToString()) == -1)
                {
                    // For -1 rows, whether cus_name equals fund_name decides how tr_row is filled.
                    // When they differ, the row is read with b_id, cus_name and cr_amount before
                    // db_amount; when they are equal, with cus_id, other_account and db_amount
                    // before cr_amount.
                    if (!ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "cus_name").ToString().Equals(ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "fund_name").ToString()))
                    {
                        Session["opening_tr_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "_id").ToString();
                       string[] all_filds1 = new string[] { "_id", "b_id", "cus_name", "date_", "cr_amount",
                                   "db_amount", "org_remarks", "curr_name","fund_name"};
                        // GetRowValues with a field array returns one value per name in that
                        // order, stored as object[].
                        Session["tr_row"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, all_filds1) 
                            as object[];

                        ASPxGridView1.JSProperties["cp_redirect"] = true;
                        ASPxGridView1.JSProperties["cp_redirect_url"] = "add_open_tr.aspx";
                    }
                    else
                    {
                        Session["opening_tr_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "_id").ToString();
                        string[] all_filds = new string[]{"_id","cus_id","other_account","date_","db_amount",
                                "cr_amount","org_remarks","curr_name","fund_name"};
                        Session["tr_row"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, all_filds) 
                            as object[];

                        ASPxGridView1.JSProperties["cp_redirect"] = true;
                        ASPxGridView1.JSProperties["cp_redirect_url"] = "add_open_tr.aspx";
                    }
                }
                else if (int.Parse(Session["bill_tr_id"].ToString()) == -3)
                {
                    // -3 opens add_doc with the entry id p_id2 and the row's own tr_type as t.
                    Session["doc_tr_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex,"p_id2").ToString();
                    Session["tr_type"] =  ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "tr_type").ToString();
                    ASPxGridView1.JSProperties["cp_redirect"] = true;
                    ASPxGridView1.JSProperties["cp_redirect_url"] = "add_doc.aspx?t=" + Session["tr_type"].ToString();
                }
            }
            else if (Request.QueryString["id"] == "11")
            {
                // p_id is the daily entry id that get_sql11 groups by.
                Session["daily_tr_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "p_id").ToString();
                ASPxGridView1.JSProperties["cp_redirect"] = true;
                ASPxGridView1.JSProperties["cp_redirect_url"] = "add_daily.aspx";
            }
            else if (Request.QueryString["id"] == "12")
            {
                // id 12 to id 13: branch name (_id), item name, branch id, item id and end date
                // f11 go to session. A non-null end date, even an empty one, makes id 13 filter on
                // it.
                Session["br_name_inp"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "_id").ToString();
                Session["item_name_inp"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "f1").ToString();
                Session["br_id_inp"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "br_id").ToString();
                Session["item_id_inp"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "id").ToString();
                Session["item_end_date_inp"]= ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "f11").ToString();
                
                ASPxWebControl.RedirectOnCallback("report_other_template.aspx?id=13");
            }
            else if (Request.QueryString["id"] == "13"||Request.QueryString["id"] == "15")
            {
                ASPxGridView1.JSProperties["cp_redirect"] = true;
                // The URL comes from get_tr_url, given the grid.
                string s1 = get_tr_url(ASPxGridView1);
                ASPxGridView1.JSProperties["cp_redirect_url"] = s1;
            }
            else if (Request.QueryString["id"] == "14")
            {
                // id 14 to id 13: item and branch ids and names go to session.
                Session["item_id_inp"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "id").ToString();
                Session["br_id_inp"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "br_id").ToString();
                Session["item_name_inp"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "f1").ToString();
                Session["br_name_inp"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "_id").ToString();
                // Clearing the end date makes id 13 list every movement of the item in that branch
                // and use n_q for f6.
                Session["item_end_date_inp"] = null;
                ASPxWebControl.RedirectOnCallback("report_other_template.aspx?id=13");
            }
            else if (Request.QueryString["id"] == "16")
            {
                // id 16 to the customer details page with the row's id and name.
                Session["cus_details_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "id").ToString();              
                Session["cus_details_name"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "name").ToString();
                ASPxWebControl.RedirectOnCallback("report_customer_details.aspx");
            }
        }


       
    }
    /// <summary>
    /// Maps the focused row's bill_id and tr_type to an editing page: types 1 and 2 to add_bill, 3
    /// to add_move, 4 to add_adj, 11 and 21 to add_adj2. Each case stores the type and id under
    /// that page's session key. A bill_id of 0 or less, or any other type, returns "". The values
    /// are stored as boxed ints, whereas the callback stores strings.
    /// </summary>
    private string get_tr_urlxxx()
    {
        string s1 = "";
        int bill_tr_id = int.Parse(ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "bill_id").ToString());
        int tr_id = int.Parse(ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "tr_type").ToString());
        if (bill_tr_id > 0)
        {
            if (tr_id == 1 || tr_id == 2)
            {
                Session["tr_type"] =  tr_id;
                Session["bill_tr_id"] =  bill_tr_id;
                s1 = "add_bill.aspx?t=" + Session["tr_type"]?.ToString();
            }
        }
        // For types 1 and 2 the first block has already set s1, and this chain leaves it untouched
        // for them.
        if (bill_tr_id > 0 && tr_id == 3)
        {
            Session["tr_type"] =  tr_id;
            Session["move_tr_id"] =  bill_tr_id;
            s1 = "add_move.aspx?t=" + Session["tr_type"]?.ToString();
        }
        else if (bill_tr_id > 0 && tr_id == 4)
        {
            Session["tr_type"] =  tr_id;
            Session["adj_tr_id"] =  bill_tr_id;
            s1 = "add_adj.aspx?t=" + Session["tr_type"]?.ToString();
        }
        else if (bill_tr_id > 0)
        {
            if (tr_id == 11 || tr_id == 21)
            {
                Session["tr_type"] =  tr_id;
                Session["adj2_tr_id"] =  bill_tr_id;
                s1 = "add_adj2.aspx?t=" + Session["tr_type"]?.ToString();
            }
        }

        return s1;
    }
    /// <summary>
    /// Computes Custom totals in three phases per summary item: Start resets the shared fields,
    /// Calculate runs once per row, and Finalize writes e.TotalValue. Each id with a Custom item
    /// has only one, so the shared fields never mix two totals.
    /// </summary>
    protected void ASPxGridView1_CustomSummaryCalculate(object sender, CustomSummaryEventArgs e)
    {
        if (Request.QueryString["id"] == "4")
        {
            if (e.SummaryProcess == CustomSummaryProcess.Start)
            {
                totalSumCredit = 0;
                totalSumDebit = 0;
            }
            if (e.SummaryProcess == CustomSummaryProcess.Calculate)
            {

                // id 4: f2 accumulates into totalSumCredit and f3 into totalSumDebit, so the total
                // is the f3 sum minus the f2 sum; rows with f2 70 and f3 50 give -20.
                totalSumCredit += double.Parse(e.GetValue("f2").ToString());
                totalSumDebit += double.Parse(e.GetValue("f3").ToString());
            }
            if (e.SummaryProcess == CustomSummaryProcess.Finalize)
            {

                e.TotalValue = totalSumDebit - totalSumCredit;
            }
        }
        else if (Request.QueryString["id"] == "5")
        {
            if (e.SummaryProcess == CustomSummaryProcess.Start)
            {
                totalSumCredit = 0;
                totalSumDebit = 0;
            }
            if (e.SummaryProcess == CustomSummaryProcess.Calculate)
            {
                // id 5 counts f4 only on per-account rows (f5 = 1) and skips the per-customer
                // rows.
                if (e.GetValue("f5").ToString() == "1")
                {
                    totalSumCredit += double.Parse(e.GetValue("f4").ToString());
                }
            }
            if (e.SummaryProcess == CustomSummaryProcess.Finalize)
            {

                e.TotalValue = totalSumCredit;
            }
        }
        else if (Request.QueryString["id"] == "9")
        {
            if (e.SummaryProcess == CustomSummaryProcess.Start)
            {
                totalSumCredit = 0;
                totalSumDebit = 0;
            }
            if (e.SummaryProcess == CustomSummaryProcess.Calculate)
            {
                // id 9: each bill adds (amount - tax_amount) times curr_price, with a 0 price read
                // as 1, negated for returns. Amount 115, tax 15 and price 2 on a return add -200.
                // A null amount or tax counts as 0.
                totalSumCredit += (Convert.ToDouble(e.GetValue("amount") == null ? "0" : e.GetValue("amount")) -
                    Convert.ToDouble(e.GetValue("tax_amount") == null ? "0" : e.GetValue("tax_amount"))) *
                    Convert.ToDouble(e.GetValue("curr_price").ToString()=="0"?"1": e.GetValue("curr_price")) *
                    Convert.ToDouble(e.GetValue("is_back").ToString() == "0" ? "1" : "-1"); ;


            }
            if (e.SummaryProcess == CustomSummaryProcess.Finalize)
            {

                e.TotalValue = totalSumCredit;
            }
        }
        else if (Request.QueryString["id"] == "6")
        {
            if (e.SummaryProcess == CustomSummaryProcess.Start)
            {
                totalSumCredit = 0;
                totalSumDebit = 0;
            }
            if (e.SummaryProcess == CustomSummaryProcess.Calculate)
            {
                // id 6: f5 times the currency price (0 read as 1), negated when is_back is not 0;
                // f5 500 at price 2 adds 1000.
                totalSumCredit += Convert.ToDouble(e.GetValue("f5") == null ? "0" : e.GetValue("f5")) *
                     Convert.ToDouble(e.GetValue("curr_price").ToString() == "0" ? "1" : e.GetValue("curr_price")) *
                    Convert.ToDouble(e.GetValue("is_back").ToString() == "0" ? "1" : "-1");
               
            }
            if (e.SummaryProcess == CustomSummaryProcess.Finalize)
            {

                e.TotalValue = totalSumCredit;
            }
        }
        else if (Request.QueryString["id"] == "13"||Request.QueryString["id"] == "15")
        {
            if (e.SummaryProcess == CustomSummaryProcess.Start)
            {
                totalSumCredit = 0;
                totalSumDebit = 0;
            }
            if (e.SummaryProcess == CustomSummaryProcess.Calculate)
            {

                // ids 13 and 15: the available total is incoming f4 minus outgoing f5, not a sum
                // of the per-row f6 values.
                totalSumCredit += double.Parse(e.GetValue("f5").ToString());
                totalSumDebit += double.Parse(e.GetValue("f4").ToString());
            }
            if (e.SummaryProcess == CustomSummaryProcess.Finalize)
            {

                e.TotalValue = totalSumDebit - totalSumCredit;
            }
        }
    }
    /// <summary>
    /// Replaces the text of total summaries with format_number, adding a net label for id 4 and a
    /// currency-difference label for id 5. Group summaries, as in id 10, keep their DisplayFormat.
    /// </summary>
    protected void ASPxGridView1_SummaryDisplayText(object sender, ASPxGridViewSummaryDisplayTextEventArgs e)
    {
        if (e.IsTotalSummary)
        {
            if (Request.QueryString["id"] == "4")
            {
                e.Text = "الصافي  : " + format_number(e.Value);
            }
            else if (Request.QueryString["id"] == "5")
            {
                e.Text = "فارق العملة  : " + format_number(e.Value);
            }
            else
            {
                e.Text = format_number(e.Value);
            }
        }
    }

    /// <summary>
    /// Formats the numeric fields of each report with format_number; other columns keep their
    /// default text. Each list names fields that create_grid adds for that id.
    /// </summary>
    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        if (Request.QueryString["id"] == "1")
        {
            if (e.Column.FieldName == "f3" || e.Column.FieldName == "f4" || e.Column.FieldName == "f5" ||
                e.Column.FieldName == "f6" || e.Column.FieldName == "f7")
            {
                e.DisplayText = format_number(e.Value);
            }
        }
        else if (Request.QueryString["id"] == "2")
        {
            if (e.Column.FieldName == "f3" || e.Column.FieldName == "f4" || e.Column.FieldName == "f5" ||
                e.Column.FieldName == "f2")
            {
                e.DisplayText = format_number(e.Value);
            }
        }
        else if (Request.QueryString["id"] == "3")
        {
            if (e.Column.FieldName == "f3" || e.Column.FieldName == "f4" || e.Column.FieldName == "f5" ||
                e.Column.FieldName == "f6")
            {
                e.DisplayText = format_number(e.Value);
            }
        }
        else if (Request.QueryString["id"] == "4")
        {
            if (e.Column.FieldName == "f2" || e.Column.FieldName == "f3")
            {
                e.DisplayText = format_number(e.Value);
            }
        }
        else if (Request.QueryString["id"] == "8")
        {
            if (e.Column.FieldName == "f2" || e.Column.FieldName == "f3" ||
                e.Column.FieldName == "f4" || e.Column.FieldName == "f5")
            {
                e.DisplayText = format_number(e.Value);
            }
        }
        else if (Request.QueryString["id"] == "5")
        {
            if (e.Column.FieldName == "f2" || e.Column.FieldName == "f3" ||
                e.Column.FieldName == "f4")
            {
                e.DisplayText = format_number(e.Value);
            }
        }
        else if (Request.QueryString["id"] == "6")
        {
            if (e.Column.FieldName == "f4" || e.Column.FieldName == "f5")
            {
                e.DisplayText = format_number(e.Value);
            }
        }
        else if (Request.QueryString["id"] == "7")
        {
            if (e.Column.FieldName == "f5" || e.Column.FieldName == "f6")
            {
                e.DisplayText = format_number(e.Value);
            }
        }
        else if (Request.QueryString["id"] == "9")
        {
            if (e.Column.FieldName == "amount" || e.Column.FieldName == "d_amount")
            {
                e.DisplayText = format_number(e.Value);
            }
        }
        else if (Request.QueryString["id"] == "10")
        {
            if (e.Column.FieldName == "amount")
            {
                e.DisplayText = format_number(e.Value);
            }
        }
        else if (Request.QueryString["id"] == "11")
        {
            if (e.Column.FieldName == "p_amount")
            {
                e.DisplayText = format_number(e.Value);
            }
        }
        else if (Request.QueryString["id"] == "13")
        {
            if (e.Column.FieldName == "f4" || e.Column.FieldName == "f5" || e.Column.FieldName == "f6")
            {
                e.DisplayText = format_number(e.Value);
            }
        }
        else if (Request.QueryString["id"] == "12")
        {
            if (e.Column.FieldName == "f2" || e.Column.FieldName == "f4" || e.Column.FieldName == "f5")
            {
                e.DisplayText = format_number(e.Value);
            }
        }
        else if (Request.QueryString["id"] == "14")
        {
            if (e.Column.FieldName == "f5" || e.Column.FieldName == "f6" || e.Column.FieldName == "f8")
            {
                e.DisplayText = format_number(e.Value);
            }
        }
        else if (Request.QueryString["id"] == "15")
        {
            if (e.Column.FieldName == "f4" || e.Column.FieldName == "f5" || e.Column.FieldName == "f6")
            {
                e.DisplayText = format_number(e.Value);
            }
        }
        else if (Request.QueryString["id"] == "16")
        {
            if (e.Column.FieldName == "cr1" || e.Column.FieldName == "cr_" || e.Column.FieldName == "db1" ||
                e.Column.FieldName == "db_" || e.Column.FieldName == "net_bal")
            {
                e.DisplayText = format_number(e.Value);
            }
        }
    }
    /// <summary>
    /// Captures the from-date editor when it loads, so later create_grid calls can read its text.
    /// </summary>
    protected void f_date__Load(object sender, EventArgs e)
    {
        f_date_ = sender as ASPxDateEdit;
    }
    /// <summary>
    /// Captures the to-date editor the same way.
    /// </summary>
    protected void t_date_Load(object sender, EventArgs e)
    {
        t_date_ = sender as ASPxDateEdit;
    }
}
