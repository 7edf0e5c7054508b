// List of stock transfers between stores (bills tr_type 3/31): new, edit, delete, print, export.
public class userControls_move_list : stock_doc_list
{
    /// <summary>
    /// These overrides only return constants, and stock_doc_list decides how each one is used, so a
    /// change here reaches every place it reads them.
    /// </summary>
    protected override int page_id { get { return 6; } }
    protected override string title { get { return "تحويل مخزني"; } }
    protected override string list_title { get { return "التحويلات المخزنية"; } }
    protected override string session_key { get { return "move_tr_id"; } }
    protected override string edit_page { get { return "add_move.aspx"; } }
    protected override string print_page { get { return "print_move.aspx"; } }
    protected override int tr_type { get { return 3; } }
    protected override string amount_field { get { return "amount"; } }
    protected override string bills { get { return "bills"; } }
    protected override string lines { get { return "bill_transactions"; } }
    /// <summary>
    /// A new array is built on each read. tr_type holds the single value 3, while this set holds
    /// both 3 and 31.
    /// </summary>
    protected override int[] tr_types { get { return new[] { 3, 31 }; } }
}
