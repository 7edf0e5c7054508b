/*
 * Drives the journal entry, opening balance and voucher forms of the running site. Each test first
 * creates its own accounts and currencies with SQL, then loads the form once and reuses those
 * fields for all of its callbacks: BATCH commands to the lines grid and "1" to the form's callback
 * panel to save. Before saving, the lines are checked in tr_p_temps (bill_id -2 for the journal,
 * -3 for receipt vouchers); after saving they are checked in transactions, and bill_id -1 marks
 * opening lines. The order of the steps matters: the lines are written, the missing rate is given,
 * and only then is the entry saved.
 */
using System;
using System.Collections.Generic;
using System.Text.RegularExpressions;
using Xunit;

namespace Tests
{
    // Journal entries, opening balances, vouchers and the exchange-rate pop-up, through the
    // started program as the seeded admin.
    public class JournalTests
    {
        [Fact]
        public void Journal_entry_saved_listed_printed_and_rate_added()
        {
            string tag = Site.Tag();
            string a = Site.Account("مدين " + tag), b = Site.Account("دائن " + tag);
            // The new currency has no exchange rate, which later makes the save ask for one.
            Site.Scalar($"insert into currency(name,code_name) values('عملة {tag}','C{tag}')");
            string cur = Site.Scalar($"select id from currency where name='عملة {tag}'").ToString();
            using (var s = Site.LoggedIn())
            {
                const string page = "/pages/add_daily.aspx?id=0";
                var f = Site.Inputs(s.Get(page));
                // Two callback targets are used: the grid takes line batches, and the panel takes
                // the save command.
                string grid = Site.Owner(f, "ASPxGridView1"), panel = Site.Beside(f, "h_comp_id", "ASPxCallbackPanel1");
                // a line with no account is refused (the batch is not written), then two lines
                string answer = s.Callback(page, f, grid, $"BATCH|{{\"insert\":[{{\"curr_name\":{cur},\"cr_amount\":7}}]}}");
                Assert.Contains("*Required", answer);
                // The currency is new to this test, so matching on it counts only this test's
                // lines.
                Assert.Equal(0L, Site.Scalar($"select count(*) from tr_p_temps where bill_id=-2 and curr_id={cur}"));
                s.Callback(page, f, grid, "BATCH|{\"insert\":[" +
                    $"{{\"cus_name\":\"{a}\",\"curr_name\":{cur},\"cr_amount\":100}}," +
                    $"{{\"cus_name\":\"{b}\",\"curr_name\":{cur},\"db_amount\":100}}]}}");
                Assert.Equal(2L, Site.Scalar($"select count(*) from tr_p_temps where bill_id=-2 and cus_id in ({a},{b})"));
                // Until a rate exists, the lines carry a rate of 0.
                Assert.Equal(0m, Site.Scalar($"select COALESCE(sum(curr_price),0) from tr_p_temps where cus_id={a}"));
                // saving asks for the missing rate
                Assert.Contains("\"cp_add_curr\":\"عملة " + tag, s.Callback(page, f, panel, "1"));
                // the rate pop-up: the currency has no rate for the date; after it, the line takes it
                string popup = Site.Beside(f, "curr_name_", "ASPxCallbackPanel_add_curr");
                // The pop-up adds a rate of 2.5 for today's date, the date on which the lines are
                // later checked.
                s.Callback(page, f, popup, "1", new Dictionary<string, string> {
                    ["curr_name_"] = "عملة " + tag, ["curr_price_date_"] = DateTime.Today.ToString("yyyy-MM-dd"), ["curr_price_value"] = "2.5" });
                // The rate is copied onto the already written line.
                Assert.Equal(2.5m, Site.Scalar($"select curr_price from tr_p_temps where bill_id=-2 and cus_id={a}"));
                // save
                s.Callback(page, f, panel, "1", new Dictionary<string, string> { ["remarks"] = "قيد " + tag });
                // "in" is quoted because it is an SQL keyword. Account a had the credit line
                // (cr_amount 100) and gets 1, while b had the debit line and gets -1.
                Assert.Equal(1, Site.Scalar($"select \"in\" from transactions where bill_id=-2 and cus_id={a}"));
                Assert.Equal(-1, Site.Scalar($"select \"in\" from transactions where bill_id=-2 and cus_id={b}"));
                // The refused line of 7 never reached transactions.
                Assert.Equal(0L, Site.Scalar("select count(*) from transactions where bill_id=-2 and out=7"));
                Assert.Contains("قيد " + tag, s.Get("/pages/report_daily.aspx"));
                // The print page answers with a PDF, whose bytes start with "%PDF".
                Assert.StartsWith("%PDF", s.Get("/pages/print_daily.aspx"));
            }
        }

        [Fact]
        public void Opening_balance_saved_and_reopened()
        {
            string tag = Site.Tag();
            string a = Site.Account("افتتاحي " + tag);
            // The second account is chosen in the form by name through hf below.
            Site.Account("رأس مال " + tag, 211);
            using (var s = Site.LoggedIn())
            {
                const string page = "/pages/add_open_tr.aspx";
                var f = Site.Inputs(s.Get(page));
                // The hidden field's cbVal names the other side of the opening entry.
                f[Site.Name(f, "hf")] = "{\"cbVal\":\"رأس مال " + tag + "\"}";
                s.Callback(page, f, Site.Beside(f, "hf", "ASPxCallbackPanel1"), "1",
                    new Dictionary<string, string> { ["acc_name"] = a, ["amount"] = "250" });
                // Opening lines carry bill_id -1, and the amount is kept in out.
                Assert.Equal(250m, Site.Scalar($"select out from transactions where bill_id=-1 and cus_id={a}"));
                // reopened from the account statement: its first row is the opening line
                const string st = "/pages/report_customer_details.aspx";
                var l = Site.Inputs(s.Get(st));
                string grid = Site.Owner(l, "ASPxGridView1");
                // Site.Focus(0) is set as the grid's state so that CUSTOM|1 acts on the first row.
                l[grid] = Site.Focus(0);
                string answer = s.Callback(st, l, grid, "CUSTOM|1", new Dictionary<string, string> { ["inp_cus_name_"] = a });
                Assert.Contains("\"redirect\":\"/pages/add_open_tr.aspx\"", answer);
                // Opening the form again after the redirect shows 250 in the amount field.
                Assert.Matches("name=\"[^\"]*amount\"[^>]*value=\"250\"", s.Get(page));
            }
        }

        [Fact]
        public void Receipt_voucher_lines_total_and_licence_gate()
        {
            string tag = Site.Tag();
            string a = Site.Account("عميل " + tag);
            using (var s = Site.LoggedIn())
            {
                // t=5 is the receipt voucher, and id=0 starts a new one.
                const string page = "/pages/add_doc.aspx?t=5&id=0";
                var f = Site.Inputs(s.Get(page));
                string answer = s.Callback(page, f, Site.Owner(f, "ASPxGridView1"),
                    $"BATCH|{{\"insert\":[{{\"cus_name\":\"{a}\",\"curr_name\":0,\"amount\":40}},{{\"cus_name\":\"{a}\",\"curr_name\":0,\"amount\":60}}]}}");
                Assert.Equal(100m, Site.Scalar($"select sum(out) from tr_p_temps where bill_id=-3 and cus_id={a}"));
                Assert.Contains("labelSum\\\"\\u003e100 ", answer);
                answer = s.Callback(page, f, Site.Beside(f, "hf", "ASPxCallbackPanel1"), "1");
                // Saving is answered with the contact page link, and transactions gets no row for
                // the account.
                Assert.Contains("/pages/contact_us.aspx", answer);
                Assert.Equal(0L, Site.Scalar($"select count(*) from transactions where cus_id={a}"));
                // a line in a currency with no rate: saving asks for the rate
                var cur = Site.Scalar($"insert into currency(name,code_name) values('عملة {tag}','C{tag}') returning id");
                s.Callback(page, f, Site.Owner(f, "ASPxGridView1"), $"BATCH|{{\"insert\":[{{\"cus_name\":\"{a}\",\"curr_name\":{cur},\"amount\":20}}]}}");
                Assert.Contains("\"cp_add_curr\":\"عملة " + tag, s.Callback(page, f, Site.Beside(f, "hf", "ASPxCallbackPanel1"), "1"));
                // the payment vouchers' list opens a new payment voucher
                var l = Site.Inputs(s.Get("/pages/report_docs.aspx?t=6"));
                // TOOLBAR|New on the payment list (t=6) leads to the new-voucher form, and
                // s.Last's request URI shows where it led.
                s.Callback("/pages/report_docs.aspx?t=6", l, Site.Owner(l, "ASPxGridView1"), "TOOLBAR|New");
                Assert.EndsWith("/pages/add_doc.aspx?t=6", s.Last.RequestMessage.RequestUri.PathAndQuery);
            }
        }
    }
}
