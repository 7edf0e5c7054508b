/*
 * Drives the sales, offer, design and production pages as the seeded admin. The helpers write test
 * data straight into bills, bills3, bill_transactions and thr_bills. Lines are entered through
 * grid callbacks into items_temp, and the tests check its sums before the save. Saving a sales
 * bill, a design or a production order returns a redirect to the contact page and writes nothing,
 * while offers do save. Other tests open and print saved bills, download thermal receipt JSON and
 * read the production cost report.
 */
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;
using Xunit;

namespace Tests
{
    // Bills, offers, thermal/e-invoice downloads, product design and production, through the
    // started program as the seeded admin.
    public class BillsTests
    {
        // A purchase of 10 of the item into the main store, so that it has stock to sell.
        static void Stock(string item, string tag)
        {
            // A new bill id is max(id)+1, or 1 on an empty table, and it is written explicitly
            // along with bill_no2.
            string id = Site.Scalar("select COALESCE(max(id),0)+1 from bills").ToString();
            // A purchase bill, tr_type 2, of 10 units at cost 5, so the amount is 50. The line's
            // qty of 10 is what the sales page later reports as available.
            Site.Scalar($"insert into bills(id,tr_type,date_,amount,bill_type,bill_no2,curr_id,br_id,comp_id,r_user_id,remarks) values({id},2,current_date,50,1,{id},0,1,1,0,'stock {tag}')");
            Site.Scalar($"insert into bill_transactions(bill_id,item_id,qty,qty_pr,cost_price,unit_id,u_val) values({id},{item},10,10,5,1,1)");
        }

        // A saved sales bill of one line (2 x 50 of the item), discount 5, tax 9, net 104, written as the program saves it.
        static string Bill(string item, string tag, string date)
        {
            string id = Site.Scalar("select COALESCE(max(id),0)+1 from bills").ToString();
            // The net of 104 is 2 x 50 = 100, less the discount of 5, plus the tax of 9. The
            // param2 customer text is what the bills list shows.
            Site.Scalar($"insert into bills(id,tr_type,date_,due_date,amount,d_amount,tax_amount,bill_type,bill_no2,curr_id,br_id,comp_id,r_user_id,param2,remarks,time_,cash_id) values({id},1,'{date}','{date}',104,5,9,1,{id},0,1,1,0,'زبون {tag}','فاتورة {tag}','10:00:00',-3)");
            Site.Scalar($"insert into bill_transactions(bill_id,item_id,qty,qty_pr,sls_u_price,unit_id,u_val,tax_id,curr_id) values({id},{item},2,2,50,1,1,0,0)");
            return id;
        }

        [Fact]
        public void Sales_bill_lines_totals_stock_check_and_licence_gate()
        {
            string tag = Site.Tag();
            string a = Site.Item("صنف بيع " + tag), b = Site.Item("صنف ثان " + tag);
            Stock(a, tag); Stock(b, tag);
            string tax = Site.Scalar($"insert into tax(name,tax_type_id,per) values('ضريبة {tag}',1,15) returning id").ToString();
            using (var s = Site.LoggedIn())
            {
                const string page = "/pages/add_bill.aspx?t=1&id=0";
                var f = Site.Inputs(s.Get(page));
                // The grid takes the lines. The callback panel beside the hidden h_comp_id field
                // takes the bill-level callbacks used below: 2 for the totals and 1 for the save.
                string grid = Site.Owner(f, "ASPxGridView1"), panel = Site.Beside(f, "h_comp_id", "ASPxCallbackPanel1");
                // more than the store holds: refused
                Assert.Contains("الكمية المتاحة : 10", s.Callback(page, f, grid, "INSERT|" + Site.Line(a, 50, 50)));
                Assert.Equal(0L, Site.Scalar($"select count(*) from items_temp where item_id={a}"));
                // two lines, one taxed at 15%, and a discount of 10
                s.Callback(page, f, grid, "BATCH|{\"insert\":[" + Site.Line(a, 2, 50, tax) + "," + Site.Line(b, 1, 30) + "]}");
                // The lines come to 2 x 50 + 1 x 30 = 130 before tax. The 15% tax applies to the
                // first line only: 15% of 100 is 15.
                Assert.Equal(130m, Site.Scalar($"select sum(qty*price*u_val) from items_temp where item_id in ({a},{b})"));
                Assert.Equal(15m, Site.Scalar($"select sum(t_val) from items_temp where item_id in ({a},{b})"));
                string answer = s.Callback(page, f, panel, "2", new Dictionary<string, string> { ["discount"] = "10", ["discount_type"] = "1" });
                Assert.Equal(10m, Site.Scalar($"select sum(d_val) from items_temp where item_id in ({a},{b})"));
                // The total shown is 130 + 15 tax - 10 discount = 135. The discount is stored
                // across the lines as d_val values summing to 10.
                Assert.Contains("135", answer);
                // the save is behind the licence gate
                answer = s.Callback(page, f, panel, "1", new Dictionary<string, string> { ["discount"] = "10", ["discount_type"] = "1" });
                Assert.Contains("/pages/contact_us.aspx", answer);
                // The save answer redirects to the contact page, and no sales bill line for the
                // item exists.
                Assert.Equal(0L, Site.Scalar($"select count(*) from bill_transactions t join bills b on b.id=t.bill_id where t.item_id={a} and b.tr_type=1"));
            }
        }

        [Fact]
        public void Bills_list_opens_and_prints_a_bill()
        {
            string tag = Site.Tag();
            string a = Site.Item("صنف فاتورة " + tag);
            // The bill is dated one day after the later of today and the newest sales bill, so it
            // is the newest bill and sorts first in the list.
            string id = Bill(a, tag, Site.Scalar("select (greatest(max(date_),current_date)+1)::text from bills where tr_type=1").ToString());
            using (var s = Site.LoggedIn())
            {
                const string list = "/pages/report_bills.aspx?t=1";
                string html = s.Get(list);
                Assert.Contains("زبون " + tag, html);
                Assert.DoesNotContain("زبون " + tag, s.Get("/pages/report_bills.aspx?t=2"));
                var l = Site.Inputs(s.Get(list));
                string grid = Site.Owner(l, "ASPxGridView1");
                l[grid] = Site.Focus(0); // the first row (the newest bill) focused
                Assert.Contains("add_bill.aspx?t=1", s.Callback(list, l, grid, "CUSTOM|1"));
                var f = Site.Inputs(s.Get("/pages/add_bill.aspx?t=1"));
                // Opening the bill page after CUSTOM|1 loads the focused bill's single line into
                // items_temp.
                Assert.Equal(1L, Site.Scalar($"select count(*) from items_temp where item_id={a}"));
                Assert.Contains("print_bill.aspx", s.Callback(list, l, grid, "TOOLBAR|Print"));
                Assert.StartsWith("%PDF", s.Get("/pages/print_bill.aspx"));
                // printed from the bill on the thermal printer with the QR code: the receipt's total is the net
                Site.Scalar("update sys_conf set value_=case id when 10 then '2' else '1' end where id in (10,18)");
                // Settings 10 and 18 are set back to "0" in finally, so they do not stay set for
                // other tests when an assertion fails.
                try
                {
                    string answer = s.Callback("/pages/add_bill.aspx?t=1", f, Site.Beside(f, "h_comp_id", "ASPxCallbackPanel1"), "5");
                    // The callback answer names the receipt file as a number in cp_print_file, and
                    // download_.aspx?print= serves that file.
                    string file = Regex.Match(answer, "\"cp_print_file\":(\\d+)").Groups[1].Value;
                    Assert.Contains("\"total\":\"104\"", s.Get("/pages/download_.aspx?print=" + file));
                }
                finally { Site.Scalar("update sys_conf set value_='0' where id in (10,18)"); }
            }
        }

        [Fact]
        public void Thermal_receipt_json_fresh_and_expired()
        {
            string tag = Site.Tag();
            // Two receipts are written: one without a date_ and one dated five minutes back. The
            // doubled braces in the interpolated string write literal JSON braces.
            Site.Scalar($"insert into thr_bills(user_id,session_id,json_,file_name) values(0,'t','{{\"bill_no\":\"{tag}\"}}','{tag}1')");
            Site.Scalar($"insert into thr_bills(user_id,session_id,json_,file_name,date_) values(0,'t','{{\"bill_no\":\"old{tag}\"}}','{tag}2',now()-interval '5 minutes')");
            using (var s = new Site())
            {
                Assert.Contains("\"bill_no\":\"" + tag + "\"", s.Get("/pages/download_.aspx?print=" + tag + "1"));
                // Only the fresh receipt's JSON is served; the five-minute-old one is not.
                Assert.DoesNotContain("old" + tag, s.Get("/pages/download_.aspx?print=" + tag + "2"));
            }
        }

        [Fact]
        public void Offer_saved_listed_and_printed()
        {
            string tag = Site.Tag();
            string a = Site.Item("صنف عرض " + tag), b = Site.Item("صنف آخر " + tag);
            using (var s = Site.LoggedIn())
            {
                s.Get("/pages/report_offer.aspx?t=8");
                const string page = "/pages/add_offer.aspx?t=8&id=0";
                var f = Site.Inputs(s.Get(page));
                s.Callback(page, f, Site.Owner(f, "ASPxGridView1"), "BATCH|{\"insert\":[" + Site.Line(a, 2, 50) + "," + Site.Line(b, 1, 30) + "]}");
                s.Callback(page, f, Site.Beside(f, "h_comp_id", "ASPxCallbackPanel1"), "1", new Dictionary<string, string> { ["remarks"] = "عرض " + tag, ["cus_name"] = "عميل " + tag, ["date_"] = "2099-01-02" });
                string id = Site.Scalar($"select id from bills2 where remarks='عرض {tag}' and tr_type=8").ToString();
                // The amount is 2 x 50 + 1 x 30 = 130 and both lines are saved. Offers save
                // without the contact-page redirect that the other forms return.
                Assert.Equal(130m, Site.Scalar($"select amount from bills2 where id={id}"));
                Assert.Equal(2L, Site.Scalar($"select count(*) from bill_transactions2 where bill_id={id}"));
                Assert.Contains("عميل " + tag, s.Get("/pages/report_offer.aspx?t=8"));
                Assert.StartsWith("%PDF", s.Get("/pages/print_offer.aspx"));
            }
        }

        // A product design (bills3 tr_type 41) of one piece of the product from 2 of one component and 1 of another.
        static string Design(string product, string c1, string c2, string tag)
        {
            string id = Site.Scalar("select COALESCE(max(id),0)+1 from bills3").ToString();
            // The lines are 2 of c1 at cost 3 and 1 of c2 at cost 4, which is 10 for each unit of
            // the product.
            Site.Scalar($"insert into bills3(id,tr_type,date_,item_id,qty,unit_id,u_val,cost_t,bill_type,bill_no2,curr_id,br_id,comp_id,r_user_id,status,remarks) values({id},41,current_date,{product},1,1,1,5,1,{id},0,1,1,0,0,'تصميم {tag}')");
            Site.Scalar($"insert into bill_transactions3(bill_id,item_id,qty,qty_pr,cost_price,unit_id,u_val,curr_id) values({id},{c1},2,2,3,1,1,0),({id},{c2},1,1,4,1,1,0)");
            return id;
        }

        [Fact]
        public void Production_order_takes_the_design_components_and_is_refused_by_the_gate()
        {
            string tag = Site.Tag();
            string product = Site.Item("منتج " + tag), c1 = Site.Item("مكون أ " + tag), c2 = Site.Item("مكون ب " + tag);
            string design = Design(product, c1, c2, tag);
            using (var s = Site.LoggedIn())
            {
                string page = "/pages/add_manu.aspx?t=42&id=0&r=" + design;
                var f = Site.Inputs(s.Get(page));
                // Opening the form with r set to the design fills its order_id field with the
                // design id.
                Assert.Equal(design, f[Site.Name(f, "order_id")]);
                // three of the product: the design's components times three
                string panel = Site.Beside(f, "h_comp_id", "ASPxCallbackPanel1");
                // Callback -500 with tr_qty 3 scales the design's lines: 2 x 3 = 6 of the first
                // component and 1 x 3 = 3 of the second.
                s.Callback(page, f, panel, "-500", new Dictionary<string, string> { ["tr_qty"] = "3" });
                Assert.Equal(6m, Site.Scalar($"select sum(qty) from items_temp where item_id={c1}"));
                Assert.Equal(3m, Site.Scalar($"select sum(qty) from items_temp where item_id={c2}"));
                // the save is behind the licence gate
                Assert.Contains("/pages/contact_us.aspx", s.Callback(page, f, panel, "1", new Dictionary<string, string> { ["tr_qty"] = "3" }));
                Assert.Equal(0L, Site.Scalar($"select count(*) from bills3 where tr_type=42 and item_id={product}"));
            }
        }

        [Fact]
        public void Production_cost_report_over_written_rows()
        {
            string tag = Site.Tag();
            string product = Site.Item("منتج تكلفة " + tag);
            // an order of 10 with 20 of running costs, and the receipt of 5 made under it, costing 100
            string order = Site.Scalar("select COALESCE(max(id),0)+1 from bills3").ToString();
            // The order is tr_type 42 for 10 units with cost_t 20. The receipt is a bills row of
            // tr_type 211 that points to the order through order_id, with 5 units costing 100.
            Site.Scalar($"insert into bills3(id,tr_type,date_,item_id,qty,unit_id,u_val,cost_t,bill_type,bill_no2,curr_id,br_id,comp_id,r_user_id,status) values({order},42,current_date,{product},10,1,1,20,1,{order},0,1,1,0,3)");
            string bill = Site.Scalar("select COALESCE(max(id),0)+1 from bills").ToString();
            Site.Scalar($"insert into bills(id,tr_type,date_,amount,order_id,bill_type,bill_no2,curr_id,br_id,comp_id,r_user_id,remarks) values({bill},211,current_date,100,{order},1,{bill},0,1,1,0,'توريد {tag}')");
            Site.Scalar($"insert into bill_transactions(bill_id,item_id,qty,qty_pr,cost_price,unit_id,u_val) values({bill},{product},5,5,20,1,1)");
            using (var s = Site.LoggedIn())
            {
                Assert.Contains("منتج تكلفة " + tag, s.Get("/pages/report_design.aspx?t=42")); // the orders list
                string html = s.Get("/pages/report_manu.aspx?t=42");
                // The report row's data-key is the receipt's id and type joined by |. Its cells
                // are taken in order, with their text trimmed.
                var row = Regex.Match(html, "<tr[^>]*data-key=\"" + bill + "\\|211\"[^>]*>(.*?)</tr>", RegexOptions.Singleline);
                Assert.True(row.Success);
                var cells = Regex.Matches(row.Groups[1].Value, "<td>(.*?)</td>").Cast<Match>().Select(m => m.Groups[1].Value.Trim()).ToList();
                Assert.Contains("توريد " + tag, cells);
                // quantity received, ordered, materials (100 - 20 x 5/10), running costs (the received half's), total
                Assert.Equal(new[] { "5", "10", "90", "10", "100" }, cells.Skip(cells.Count - 5));
            }
        }

        [Fact]
        public void Design_components_entered_and_save_refused_by_the_gate()
        {
            string tag = Site.Tag();
            string product = Site.Item("منتج تصميم " + tag), c1 = Site.Item("مكون أ " + tag), c2 = Site.Item("مكون ب " + tag);
            // A design for another product, with this tag in its remarks, gives the design list a
            // row to show.
            Design(Site.Item("منتج سابق " + tag), c1, c2, tag);
            using (var s = Site.LoggedIn())
            {
                Assert.Contains("تصميم " + tag, s.Get("/pages/report_design.aspx?t=41"));
                const string page = "/pages/add_design.aspx?t=41&id=0";
                var f = Site.Inputs(s.Get(page));
                string answer = s.Callback(page, f, Site.Owner(f, "ASPxGridView1"), "BATCH|{\"insert\":[" + Site.Line(c1, 2, 3) + "," + Site.Line(c2, 1, 4) + "]}");
                // The batch answer renders both entered lines as grid data rows, and their value
                // is 2 x 3 + 1 x 4 = 10.
                Assert.Equal(2, Regex.Matches(answer, "dxgvDataRow").Count);
                Assert.Equal(10m, Site.Scalar($"select sum(qty*price*u_val) from items_temp where item_id in ({c1},{c2})"));
                // the product and its components saved: behind the licence gate
                answer = s.Callback(page, f, Site.Beside(f, "h_comp_id", "ASPxCallbackPanel1"), "1", new Dictionary<string, string> { ["cus_name"] = product });
                Assert.Contains("/pages/contact_us.aspx", answer);
                // No bills3 row exists for the new product after the refused save.
                Assert.Equal(0L, Site.Scalar($"select count(*) from bills3 where item_id={product}"));
            }
        }
    }
}
