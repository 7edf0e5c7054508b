/*
 * Exercises the stock pages of the running site: stores, the transfer list, adjustments,
 * stocktakes, balances and stock-out entry. Fixtures are written straight into bills and
 * bill_transactions through NewItem and Move. Entry pages are driven by grid callbacks: an INSERT
 * or BATCH callback fills the page's lines, and a callback to the panel beside the hidden field hf
 * saves the document. Results are checked in the callback answers, which the local Callback
 * wrapper decodes, and by querying the database afterwards.
 */
using System;
using System.Collections.Generic;
using System.Text.RegularExpressions;
using Xunit;

namespace Tests
{
    // Stores, stock transfers, adjustments, issues, stocktakes and item balances, through
    // the started program as the seeded admin.
    public class StockTests
    {
        // A client callback; the answer's JSON envelope is returned decoded (Arabic text readable).
        static string Callback(Site s, string path, Dictionary<string, string> f, string target, string param, Dictionary<string, string> set = null) =>
            Regex.Unescape(s.Callback(path, f, target, param, set));

        // A new store is active (InitNewRow); branches.is_active is an integer: the check column's false is saved as 0.
        [Fact]
        public void Store_added_through_the_stores_grid_then_made_inactive()
        {
            // The tag keeps the store name unique, so the later lookup by name finds only this
            // row.
            string name = "مخزن " + Site.Tag();
            using (var s = Site.LoggedIn())
            {
                const string page = "/pages/add_stock.aspx";
                var f = Site.Inputs(s.Get(page));
                string grid = Site.Owner(f, "ASPxGridView1");
                // INSERT sends the new row's fields as JSON, and the grid's answer must list the
                // new name.
                Assert.Contains(name, Callback(s, page, f, grid, "INSERT|{\"name\":\"" + name + "\",\"address\":\"شارع 1\",\"gsm\":\"0500\",\"p_br_id2\":1}"));
                object id = Site.Scalar($"select id from branches where name='{name}' and comp_id=1 and is_active=1");
                // UPDATE carries the row key and then the edited fields; is_active is sent as the
                // JSON value false.
                Callback(s, page, f, grid, $"UPDATE|{id}|{{\"name\":\"{name}\",\"is_active\":false,\"p_br_id2\":{id}}}");
                // Scalar returns the integer column boxed as int, so it is compared with the int
                // 0.
                Assert.Equal(0, Site.Scalar($"select is_active from branches where id={id}"));
            }
        }

        [Fact]
        public void Transfer_list_shows_and_deletes_its_documents()
        {
            // A random six-digit document number, used to find the row in the list page's HTML.
            int no = new Random().Next(100000, 999999);
            // The id is max+1 and is written explicitly, so the test knows it without a returning
            // clause.
            object id = Site.Scalar("select coalesce(max(id),0)+1 from bills");
            Site.Scalar($"insert into bills(id,tr_type,bill_type,br_id,to_br_id,comp_id,user_id,r_user_id,curr_id,date_,amount,bill_no2) values({id},3,1,1,1,1,1,1,0,current_date,0,{no})");
            using (var s = Site.LoggedIn())
            {
                const string page = "/pages/report_move.aspx";
                string html = s.Get(page);
                Assert.Contains(no.ToString(), html);
                var f = Site.Inputs(html);
                // The DELETE callback names the row key, the id followed by 3. Afterwards count(*)
                // returns a long 0.
                Callback(s, page, f, Site.Owner(f, "ASPxGridView1"), "DELETE|" + id + "|3");
                Assert.Equal(0L, Site.Scalar($"select count(*) from bills where id={id}"));
            }
        }

        // A new item (base unit حبة) and, when qty > 0, that many in the main store through an
        // increase adjustment written directly.
        static string NewItem(string name, int qty)
        {
            string id = Site.Item(name);
            // When qty is positive, Move writes one tr_type 4 document into store 1 at cost 5.
            // With qty 0 the item has no stock.
            if (qty > 0) Move(4, 1, "null", id, qty, 5);
            return id;
        }

        // A stock document of one line written directly: type tr_type from store br (to store to), an adjustment being an increase.
        static void Move(int type, object br, string to, string item, int qty, int cost)
        {
            // The new id is also used as bill_no2, and every document is written with adj_id 2.
            object bill = Site.Scalar("select coalesce(max(id),0)+1 from bills");
            Site.Scalar($"insert into bills(id,tr_type,bill_type,br_id,to_br_id,comp_id,user_id,r_user_id,curr_id,date_,amount,bill_no2,adj_id) values({bill},{type},0,{br},{to},1,1,1,0,current_date,0,{bill},2)");
            // The single line is held in the base unit (u_val 1, unit 1), with qty and qty_pr
            // equal.
            Site.Scalar($"insert into bill_transactions(bill_id,item_id,qty,qty_pr,u_val,unit_id,cost_price) values({bill},{item},{qty},{qty},1,1,{cost})");
        }

        [Fact]
        public void Adjustment_of_10_shows_in_the_item_balance_and_movement_reports()
        {
            string tag = Site.Tag();
            string item = NewItem("صنف " + tag, 0);
            using (var s = Site.LoggedIn())
            {
                const string page = "/pages/add_adj.aspx";
                var f = Site.Inputs(s.Get(page));
                // The radio list is set to 2 before the lines are sent; the saved bill is then
                // found with adj_id=2.
                f[Site.Name(f, "ASPxRadioButtonList2")] = "2";
                Callback(s, page, f, Site.Owner(f, "ASPxGridView1"), "BATCH|{\"insert\":[" + Site.Line(item, 10) + "]}");
                // The save is a callback with parameter 1 to the panel beside hf, with remarks set
                // by ID. Its answer must contain cp_bill_succ.
                Assert.Contains("cp_bill_succ", Callback(s, page, f, Site.Beside(f, "hf", "ASPxCallbackPanel1"), "1", new Dictionary<string, string> { ["remarks"] = "adj " + tag }));
                // The sum of the quantity column comes back as a decimal, hence 10m.
                Assert.Equal(10m, Site.Scalar($"select sum(t.qty) from bills b join bill_transactions t on t.bill_id=b.id where b.tr_type=4 and b.adj_id=2 and b.remarks='adj {tag}' and t.item_id={item}"));

                const string report = "/pages/report_items_balance.aspx";
                string html = s.Get(report);
                // The row key is item|1 (store 1). Group 1 captures the visible index needed to
                // focus the row, and group 2 captures its cells.
                var row = Regex.Match(html, "<tr[^>]*data-visible-index=\"(\\d+)\" data-key=\"" + item + "\\|1\">(.*?)</tr>", RegexOptions.Singleline);
                Assert.True(row.Success);
                Assert.Matches("<td>10 </td>", row.Groups[2].Value);
                f = Site.Inputs(html);
                string grid = Site.Owner(f, "ASPxGridView1");
                // Posting the grid state with that index focused lets the CUSTOM|1 callback act on
                // this row; its answer names the details page.
                f[grid] = Site.Focus(row.Groups[1].Value);
                Assert.Contains("report_items_details.aspx", Callback(s, report, f, grid, "CUSTOM|1"));
                Assert.Contains("تسوية مخزنية", s.Get("/pages/report_items_details.aspx"));
            }
        }

        [Fact]
        public void Stocktake_saved_printed_and_matched_against_stock()
        {
            string tag = Site.Tag();
            // The item starts with 10 in store 1, and the stocktake counts 7 against that.
            string item = NewItem("صنف " + tag, 10);
            using (var s = Site.LoggedIn())
            {
                const string page = "/pages/add_inv.aspx";
                var f = Site.Inputs(s.Get(page));
                Callback(s, page, f, Site.Owner(f, "ASPxGridView1"), "BATCH|{\"insert\":[" + Site.Line(item, 7) + "]}");
                Assert.Contains("cp_bill_succ", Callback(s, page, f, Site.Beside(f, "hf", "ASPxCallbackPanel1"), "1", new Dictionary<string, string> { ["remarks"] = "inv " + tag }));
                // Stocktakes are read from bills2 and bill_transactions2, not from bills.
                object inv = Site.Scalar($"select b.id from bills2 b join bill_transactions2 t on t.bill_id=b.id where b.tr_type=7 and b.remarks='inv {tag}' and t.item_id={item} and t.qty=7");
                Assert.NotNull(inv);

                const string list = "/pages/report_inv.aspx";
                string html = s.Get(list);
                var row = Regex.Match(html, "data-visible-index=\"(\\d+)\" data-key=\"" + inv + "\\|7\"");
                Assert.True(row.Success);
                f = Site.Inputs(html);
                string grid = Site.Owner(f, "ASPxGridView1");
                f[grid] = Site.Focus(row.Groups[1].Value);
                // The Print toolbar command on the focused row answers naming print_inv.aspx,
                // which then serves a PDF in the same session.
                Assert.Contains("print_inv.aspx", Callback(s, list, f, grid, "TOOLBAR|Print"));
                s.Get("/pages/print_inv.aspx");
                Assert.Equal("application/pdf", s.Last.Content.Headers.ContentType.MediaType);

                // a second stocktake of the same branch: the branch is offered once
                Site.Scalar($"insert into bills2(id,tr_type,comp_id,br_id) select 900000+id,7,comp_id,br_id from bills2 where id={inv}");
                const string check = "/pages/add_inv_check.aspx";
                html = s.Get(check);
                // Counts the option tags inside the branch select's markup; exactly one must
                // appear.
                Assert.Single(Regex.Matches(Regex.Match(html, "br_name_0_I\">(.*?)</select>", RegexOptions.Singleline).Groups[1].Value, "<option"));
                f = Site.Inputs(html);
                string panel = Site.Beside(f, "hf", "ASPxCallbackPanel1");
                // Both bill number bounds are set to the stocktake id, so the check covers only
                // that document.
                f[Site.Name(f, "f_bill_no")] = inv.ToString();
                f[Site.Name(f, "t_bill_no")] = inv.ToString();
                string answer = Callback(s, check, f, panel, "5");
                Assert.Contains("print_inv_check.aspx", answer);
                // The row reads counted 7, stock 10, and a difference beginning "(3", the 3 that
                // separates 7 from 10.
                Assert.Matches("data-key=\"" + item + "\\|\">\\s*<td>صنف " + tag + "</td><td>حبة</td><td>7 </td><td>10 </td><td>\\(3", answer);
                s.Get("/pages/print_inv_check.aspx");
                Assert.Equal("application/pdf", s.Last.Content.Headers.ContentType.MediaType);

                // the difference posted as an adjustment, nothing is left to print: the page says so
                Assert.Contains("cp_bill_succ", Callback(s, check, f, panel, "1"));
                // Once parameter 1 has posted the difference, asking for the print again finds
                // nothing: the answer says there are no differences to print and names no print
                // page.
                answer = Callback(s, check, f, panel, "5");
                Assert.Contains("لا توجد فروقات للطباعة", answer);
                Assert.DoesNotContain("print_inv_check.aspx", answer);
            }
        }

        // Item balances are valued as the movement report runs them: a transfer comes in at the
        // sending store's average cost, and per store in value - out value = balance value.
        [Fact]
        public void Item_balance_values_agree_with_the_movement_report()
        {
            string tag = Site.Tag();
            string item = NewItem("صنف " + tag, 0);
            // A new empty store takes 10 in at 6, sends 6 to store 1, and then takes 4 in at 9.
            object br = Site.Scalar($"insert into branches(name,is_active,comp_id) values('مخزن {tag}',1,1) returning id");
            Move(2, br, "null", item, 10, 6);
            Move(3, br, "1", item, 6, 5);
            Move(2, br, "null", item, 4, 9);
            using (var s = Site.LoggedIn())
            {
                string html = s.Get("/pages/report_items_balance.aspx");
                // in qty, in value, out qty, out value, available, unit cost, balance value
                string row = "data-key=\"" + item + "\\|{0}\">\\s*(<td>[^<]*</td>){{3}}";
                // Store 1 receives the 6 at the sender's average cost of 60/10 = 6, giving an in
                // value of 36 and a balance of 6 at 6.
                Assert.Matches(string.Format(row, 1) + "<td>6 </td><td>36 </td><td>0 </td><td>0 </td><td>6 </td><td>6 </td><td>36 </td>", html);
                // In the new store, in is 10 + 4 = 14 worth 60 + 36 = 96 and out is 6 worth 36.
                // That leaves 8 worth 96 - 36 = 60, which is 7.5 each.
                Assert.Matches(string.Format(row, br) + "<td>14 </td><td>96 </td><td>6 </td><td>36 </td><td>8 </td><td>7.5</td><td>60 </td>", html);
            }
        }

        // Transfer (move_edit) and issue t=11 (adj2_edit): a line beyond the store's balance is
        // refused, one within it taken; the save meets the licence gate.
        [Theory]
        [InlineData("/pages/add_move.aspx")]
        [InlineData("/pages/add_adj2.aspx?t=11")]
        public void Stock_out_lines_checked_against_the_balance_and_the_save_gated(string page)
        {
            string tag = Site.Tag();
            string item = NewItem("صنف " + tag, 10);
            using (var s = Site.LoggedIn())
            {
                var f = Site.Inputs(s.Get(page));
                string grid = Site.Owner(f, "ASPxGridView1");
                // A line of 11 against a balance of 10 is refused, with a message giving the
                // available quantity.
                Assert.Contains("الكمية المتاحة : 10", Callback(s, page, f, grid, "INSERT|" + Site.Line(item, 11)));
                Callback(s, page, f, grid, "BATCH|{\"insert\":[" + Site.Line(item, 4) + "]}");
                // The accepted line of 4 is found in items_temp.
                Assert.Equal(4m, Site.Scalar($"select sum(qty) from items_temp where item_id={item}"));
                // The save answers with a redirect to the contact page, and the query below finds
                // no bill for the item besides the tr_type 4 seed.
                Assert.Contains("\"redirect\":\"/pages/contact_us.aspx\"", Callback(s, page, f, Site.Beside(f, "hf", "ASPxCallbackPanel1"), "1"));
                Assert.Equal(0L, Site.Scalar($"select count(*) from bills b join bill_transactions t on t.bill_id=b.id where t.item_id={item} and b.tr_type<>4"));
            }
        }
    }
}
