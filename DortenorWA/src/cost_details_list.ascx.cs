// Code-behind of ~/userControls/cost_details_list.ascx (cost-centre statement, page
// report_cost_details.aspx; get_cc_account_det); generated class: 002/cost_details_list.ascx.designer.vb.
// Same screen as the account statement (statement_list in customer_details_list.ascx.cs).
public partial class userControls_cost_details_list : statement_list
{
    protected override int page_id { get { return 32; } }
    protected override string id_key { get { return "cost_details_id"; } }
    protected override string name_key { get { return "cost_details_name"; } }
    protected override string print_id_key { get { return "inp_cost_id"; } }
    protected override string print_name_key { get { return "inp_cost_name"; } }
    protected override string print_url { get { return "print_cost.aspx"; } }
    protected override string title { get { return "كشف مركز تكلفة"; } }
    protected override string accounts { get { return "cc_customers"; } }
}
