/*
 * Fills the document-information pop-up on a callback. The document id comes from the callback
 * parameter when is_number accepts it, and otherwise from Session["bill_gv_info"]. For each
 * customer that the document's transactions touch, the query sums the lines account_lines returns
 * per currency, rounded to two places. The result is bound to the grid and the pop-up is shown on
 * load.
 */
using System;
using DevExpress.Web;
using DevExpress.Web.Bootstrap;

// ~/userControls/info_keyboard2.ascx: the shortcut and document-information pop-ups; the callback fills
// the document's accounts with their balances (the document is the one ProcessRequest_bill_info chose).
public class userControls_info_keyboard2 : dortenor.ControlBase
{
    protected BootstrapPopupControl item_info_popup;
    protected BootstrapGridView ASPxGridView_bill_info;
    protected BootstrapPopupControl bill_info_popup;
    protected BootstrapCallbackPanel ASPxCallbackPanel_bill_info;

    protected void ASPxCallbackPanel_bill_info_Callback(object sender, CallbackEventArgsBase e)
    {
        reset_sessions_info();
        object p_id = is_number(e.Parameter ?? "") ? e.Parameter : Session["bill_gv_info"];
        // With no id in either place, the grid is left unbound and the pop-up stays hidden.
        if (p_id == null || p_id.ToString().Length == 0) return;
        ASPxGridView_bill_info.DataSource = define_db().query(@"select c.name ""الحساب"", cu.name ""العملة"", round(sum(l.amount),2) ""الرصيد""
from (select distinct cus_id from transactions where p_id=@p::bigint and comp_id=@c::int) d
join customers c on c.id=d.cus_id and c.comp_id=@c::int
cross join lateral account_lines(d.cus_id,@c::int) l
left join currency cu on cu.id=l.curr_id
group by c.name,cu.name order by c.name", DB.fun.p("p", p_id.ToString()), DB.fun.p("c", Session["comp_id"].ToString()));
        ASPxGridView_bill_info.DataBind();
        bill_info_popup.ShowOnPageLoad = true;
    }
}
