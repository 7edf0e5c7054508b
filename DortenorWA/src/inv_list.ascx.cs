// List of stocktakes (bills2 tr_type 7): new, edit, delete, print, export, and on to stock matching.
public class userControls_inv_list : stock_doc_list
{
    protected override int page_id { get { return 8; } }
    protected override string title { get { return "جرد مخزني"; } }
    protected override string list_title { get { return "الجرد المخزني"; } }
    protected override string session_key { get { return "inv_tr_id"; } }
    protected override string edit_page { get { return "add_inv.aspx"; } }
    protected override string print_page { get { return "print_inv.aspx"; } }
    protected override int tr_type { get { return 7; } }
    protected override string amount_field { get { return "amount"; } }
    protected override string bills { get { return "bills2"; } }
    protected override string lines { get { return "bill_transactions2"; } }
    /// <summary>
    /// Only tr_type 7 bills are listed.
    /// </summary>
    protected override int[] tr_types { get { return new[] { 7 }; } }
    /// <summary>
    /// Stocktakes cannot be deleted from this list.
    /// </summary>
    protected override bool can_delete { get { return false; } }

    /// <summary>
    /// The Post toolbar button opens stock matching. Any other name does nothing here.
    /// </summary>
    protected override void toolbar_item(string name)
    {
        if (name == "Post") Response.Redirect("add_inv_check.aspx");
    }
}
