/*
 * Carries two integer ids, a date kept as text and a double quantity.
 */
using System.Web;

public class End_date
{
    public int br_id { get; set; }
    public int item_id { get; set; }
    public string item_date { get; set; }
    public double item_qty { get; set; }
}
