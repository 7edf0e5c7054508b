// Code-behind of ~/userControls/customer_details_cash.ascx (the cash statement, page
// report_customer_details2.aspx), absent from the first commit; generated class:
// 002/customer_details_cash.ascx.vb. The account statement (statement_list) over the cash and bank accounts.
public partial class userControls_customer_details_cash : statement_list
{
    protected override int page_id { get { return 17; } }
    protected override string id_key { get { return "cash_details_id"; } }
    protected override string name_key { get { return "cash_details_name"; } }
    protected override string print_id_key { get { return "inp_cus_id"; } }
    protected override string print_name_key { get { return "inp_cus_name"; } }
    protected override string print_url { get { return "print_account.aspx"; } }
    protected override string title { get { return "كشف حساب الصندوق"; } }
}
