// One line of a bill, as sent to the thermal/JSON print (json_bill.items) and the UBL e-invoice XML (ubl_xml).
public class invoice_item
{
    public string id;
    public string name;
    public string unit;
    public decimal qty;
    public decimal unit_price;
    public decimal total_amount;
    public int tax_per;
    public int discount;

    public invoice_item(string id, string name, string unit, decimal qty, decimal unit_price, decimal total_amount, int tax_per, int discount)
    {
        this.id = id;
        this.name = name;
        this.unit = unit;
        this.qty = qty;
        this.unit_price = unit_price;
        this.total_amount = total_amount;
        this.tax_per = tax_per;
        this.discount = discount;
    }
}
