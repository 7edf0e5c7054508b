// List of stock adjustments (bills tr_type 4): new, edit, delete, print, export.
public class userControls_adj_list : stock_doc_list
{
    protected override int page_id { get { return 7; } }
    protected override string title { get { return "تسوية مخزنية"; } }
    protected override string list_title { get { return "التسويات المخزنية"; } }
    /// <summary>
    /// Same session key that userControls_adj_edit uses and reads in RowValidating to find the open
    /// document.
    /// </summary>
    protected override string session_key { get { return "adj_tr_id"; } }
    protected override string edit_page { get { return "add_adj.aspx"; } }
    protected override string print_page { get { return "print_adj.aspx"; } }
    /// <summary>
    /// tr_type 4 and the bills and bill_transactions tables match the adjustment editor's
    /// overrides, so the list and the editor work on the same rows.
    /// </summary>
    protected override int tr_type { get { return 4; } }
    /// <summary>
    /// The amount is read from the amount_ field rather than amount.
    /// </summary>
    protected override string amount_field { get { return "amount_"; } }
    protected override string bills { get { return "bills"; } }
    protected override string lines { get { return "bill_transactions"; } }
    protected override int[] tr_types { get { return new[] { 4 }; } }
}
