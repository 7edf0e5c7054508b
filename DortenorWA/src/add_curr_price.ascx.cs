/*
 * Records an exchange rate for a currency from a given date and pushes it into the current
 * session's draft lines. Page_Load stores the company id in a hidden field on the first request
 * only. The callback validates the three inputs, runs an insert and an update in one DB.fun.exec
 * call, and reports back to client script through the cp_error or cp_added JSProperties. The
 * update assigns curr_id to itself, a write whose effect comes from the table's trigger.
 */
using System;
using System.Web.UI.WebControls;
using DevExpress.Web;
using DevExpress.Web.Bootstrap;

// ~/userControls/add_curr_price.ascx: the exchange-rate pop-up of the entry forms. Its callback puts a
// rate for a currency from a date into currency_price; the tr_p_temps trigger then gives it to the lines
// being edited in this session.
public class userControls_add_curr_price : dortenor.ControlBase
{
    protected ASPxHiddenField hf_comp_id;
    protected BootstrapTextBox curr_name_;
    protected BootstrapTextBox curr_price_date_;
    protected BootstrapSpinEdit curr_price_value;
    protected BootstrapButton btn_add;
    protected SqlDataSource SqlDataSource_main_accounts;
    protected ASPxPanel ASPxPanel1;
    protected BootstrapPopupControl ASPxPopupControl_add_curr;
    protected BootstrapCallbackPanel ASPxCallbackPanel_add_curr;

    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
        if (!IsPostBack)
            hf_comp_id.Set("comp_id", Session["comp_id"]);
    }

    protected void ASPxCallbackPanel_add_curr_Callback(object sender, CallbackEventArgsBase e)
    {
        reset_sessions_info();
        decimal price;
        DateTime date;
        string name = (curr_name_.Text ?? "").Trim();
        // The callback rejects an empty name, a date that does not parse in the invariant culture,
        // a missing or non-numeric value and a zero rate; each of these sets cp_error and leaves
        // the pop-up open.
        if (name.Length == 0 || !DateTime.TryParse(curr_price_date_.Text, System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, out date)
            || curr_price_value.Value == null || !decimal.TryParse(curr_price_value.Value.ToString(), System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, out price)
            || price == 0)
        {
            ASPxCallbackPanel_add_curr.JSProperties["cp_error"] = true;
            return;
        }
        // The rate is stored as its absolute value, so -3.5 is kept as 3.5. The currency is found
        // by name, skipping id 0 and taking the lowest id, and an unknown name inserts nothing.
        // Only draft rows of this user and session that have a nonzero currency on either side are
        // touched.
        int n = define_db().exec(new[] {
            "insert into currency_price(curr_id,f_date,price) select id,@d::date,abs(@v::numeric) from currency where name=@n and id<>0 order by id limit 1",
            "update tr_p_temps set curr_id=curr_id where (curr_id<>0 or p_curr_id<>0) and user_id=@u::int and session_id=@s" },
            DB.fun.p("d", date.ToString("yyyy-MM-dd")), DB.fun.p("v", price.ToString(System.Globalization.CultureInfo.InvariantCulture)),
            DB.fun.p("n", name), DB.fun.p("u", Session["user_id"].ToString()), DB.fun.p("s", Session["session_id"].ToString()));
        // cp_added is true when exec returned more than zero; the pop-up is hidden either way.
        ASPxCallbackPanel_add_curr.JSProperties["cp_added"] = n > 0;
        ASPxPopupControl_add_curr.ShowOnPageLoad = false;
    }
}
