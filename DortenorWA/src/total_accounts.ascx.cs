// Code-behind of ~/userControls/total_accounts.ascx (income statement, page 20): the grid reads
// get_total_accounts_report(comp_id, f_date, t_date), the revenue and expense accounts; the footer
// shows the result (credits less debits: a profit when positive, a loss when negative).
public partial class userControls_total_accounts : account_totals_report
{
    protected override string name { get { return "قائمة الدخل"; } }
    protected override double total(string field, double debit, double credit)
    {
        return credit - debit;
    }
    protected override string total_text(string field, string value)
    {
        return "الصافي  : " + value;
    }
}
