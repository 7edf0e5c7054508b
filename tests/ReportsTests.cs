/*
 * Writes accounts, journal lines and bills straight into the database, then loads report pages and
 * reads their HTML with regular expressions. Rows counts grid rows, Footer reads the footer cells,
 * and Row picks out the row naming an account. Dated posts a page back with its date editors set.
 * Journal lines use a random year between 2200 and 2899, along with random p_id ranges, so lines
 * from other tests or runs stay out of the reported period. The drill-down and export checks focus
 * a grid row through the Callback helper before sending a CUSTOM or TOOLBAR command.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;
using Xunit;

namespace Tests
{
    // Trial balance, income statement, balance sheet, the other reports and print_table,
    // through the started program as the seeded admin, on rows the tests write.
    public class ReportsTests
    {
        // The page posted back with its date editors set ("%" leaves one out).
        static string Dated(Site s, string page, string from, string to)
        {
            var f = Site.Inputs(s.Get(page));
            // The keys are copied to a list before values are replaced while walking them.
            foreach (var k in f.Keys.ToList())
            {
                if (k.EndsWith("$f_date_")) f[k] = from;
                if (k.EndsWith("$t_date")) f[k] = to;
            }
            return s.Post(page, f);
        }

        /// <summary>
        /// Each grid data row carries one data-visible-index attribute, so the count of matches is
        /// the number of rows.
        /// </summary>
        static int Rows(string html) => Regex.Matches(html, "data-visible-index=").Count;

        /// <summary>
        /// Only the first &lt;tfoot&gt; is read, and only cells written as a bare &lt;td&gt; are
        /// matched. Empty cells come back as "", so callers filter on Length.
        /// </summary>
        static string[] Footer(string html) =>
            Regex.Matches(Regex.Match(html, "<tfoot>.*?</tfoot>", RegexOptions.Singleline).Value, "<td>([^<]*)</td>")
                 .Cast<Match>().Select(m => m.Groups[1].Value.Trim()).ToArray();

        /// <summary>
        /// The tempered part keeps the name inside a single row, and the match stops at that row's
        /// &lt;/tr&gt;. If no row holds the name, the result is "".
        /// </summary>
        static string Row(string html, string name) =>
            Regex.Match(html, "<tr[^>]*data-visible-index[^>]*>(?:(?!</tr>).)*" + Regex.Escape(name) + ".*?</tr>", RegexOptions.Singleline).Value;

        /// <summary>
        /// Each call writes one line with bill_id and tr_type -2. The amount goes into out and the
        /// side (1 or -1) into "in", so Line(p, "-3", 1, 300, d) stores out 300 and "in" 1.
        /// </summary>
        static void Line(long p, string acc, int sign, int amount, string date, string curr = "0", string rate = "0") =>
            Site.Scalar($@"insert into transactions(p_id,cus_id,out,""in"",curr_id,curr_price,p_curr_id,bill_id,tr_type,date_,p_date,comp_id,user_id,r_user_id)
                values({p},{acc},{amount},{sign},{curr},{rate},0,-2,-2,'{date}','{date}',1,1,1)");

        [Fact]
        public void Trial_balance_income_statement_and_balance_sheet_from_journal_lines()
        {
            string tag = Site.Tag();
            int year = 2200 + new Random().Next(700);
            string d = year + "-03-", from = d + "01", to = d + "31";
            string capital = Site.Account("رأس مال " + tag, 211), expense = Site.Account("مصروف " + tag, 31),
                   customer = Site.Account("عميل " + tag, 123), sales = Site.Account("مبيعات " + tag, 41);
            long p = 900000000L + new Random().Next(99999999);
            // Three balanced entries: cash (account -3) 300 against capital, expense 50 against
            // cash, and customer 200 against sales. Cash ends at 300 - 50 = 250.
            Line(p, "-3", 1, 300, d + "02"); Line(p, capital, -1, 300, d + "02");
            Line(p + 1, expense, 1, 50, d + "03"); Line(p + 1, "-3", -1, 50, d + "03");
            Line(p + 2, customer, 1, 200, d + "04"); Line(p + 2, sales, -1, 200, d + "04");
            using (var s = Site.LoggedIn())
            {
                string tb = Dated(s, "/pages/report_trail_balance.aspx", from, to);
                // The five rows are cash, capital, expense, customer and sales.
                Assert.Equal(5, Rows(tb));
                Assert.Contains(">250 <", Row(tb, "الصندوق"));
                Assert.Contains(">300 <", Row(tb, "رأس مال " + tag));
                // Debits are 250 + 50 + 200 = 500 and credits are 300 + 200 = 500. Skip(1) drops
                // the first non-empty footer cell before the two totals.
                Assert.Equal(new[] { "500", "500" }, Footer(tb).Where(x => x.Length > 0).Skip(1).ToArray());
                Assert.Equal(0, Rows(Dated(s, "/pages/report_trail_balance.aspx", (year - 1) + "-01-01", (year - 1) + "-12-31")));

                string inc = Dated(s, "/pages/report_total_accounts.aspx", from, to);
                Assert.Equal(2, Rows(inc));
                // Sales 200 less expense 50 gives 150.
                Assert.Contains("150", Footer(inc).First(x => x.Length > 0));

                // "%" leaves the start date out, so the balance sheet covers everything up to the
                // end of March, and its two footer sides must be equal.
                string bs = Dated(s, "/pages/report_balance_sheet.aspx", "%", to);
                Assert.True(Rows(bs) > 0);
                var sides = Footer(bs).Where(x => x.Length > 0).ToArray();
                Assert.Equal(2, sides.Length);
                Assert.Equal(sides[0], sides[1]);
                Assert.Equal(0, Rows(Dated(s, "/pages/report_balance_sheet.aspx", "%", "1900-01-01")));
            }
        }

        [Fact]
        public void Exchange_rate_differences_at_the_later_of_two_rates()
        {
            string tag = Site.Tag();
            string acc = Site.Account("فرق عملة " + tag, 123);
            string cur = Site.Scalar($"insert into currency(name,code_name) values('عملة {tag}','C{tag}') returning id").ToString();
            string D(int days) => DateTime.Today.AddDays(days).ToString("yyyy-MM-dd");
            long p = 700000000L + new Random().Next(99999999);
            // 20 units at 3.75 are booked as 75 against cash. The later rate of 4 values them at
            // 80, and the 5 difference is shown as (5.00).
            Line(p, acc, 1, 20, D(-2), cur, "3.75"); Line(p, "-3", -1, 75, D(-2));
            using (var s = Site.LoggedIn())
            {
                // two open-ended rates through the entry form's rate pop-up: the later one closes the first
                const string page = "/pages/add_daily.aspx?id=0";
                var f = Site.Inputs(s.Get(page));
                foreach (var r in new[] { new[] { D(-2), "3.75" }, new[] { D(-1), "4" } })
                    s.Callback(page, f, Site.Beside(f, "curr_name_", "ASPxCallbackPanel_add_curr"), "1", new Dictionary<string, string> {
                        ["curr_name_"] = "عملة " + tag, ["curr_price_date_"] = r[0], ["curr_price_value"] = r[1] });
                Assert.Contains("(5.00)", Row(s.Get("/pages/report_other_template.aspx?id=5"), "فرق عملة " + tag));
            }
        }

        /// <summary>
        /// The default focus of -1 is passed to Site.Focus for callbacks that need no particular
        /// row.
        /// </summary>
        static string Callback(Site s, string page, string param, int focus = -1)
        {
            var f = Site.Inputs(s.Get(page));
            string grid = Site.Owner(f, "ASPxGridView1");
            f[grid] = Site.Focus(focus);
            return s.Callback(page, f, grid, param);
        }

        [Fact]
        public void Every_other_report_answers_rows_and_print_table_prints_them()
        {
            string tag = Site.Tag();
            string date = DateTime.Today.ToString("yyyy-MM-dd");
            string cus = Site.Account("عميل تقارير " + tag, 123), sup = Site.Account("مورد تقارير " + tag, 221);
            string item = Site.Scalar($"insert into items(name,comp_id,is_active,unit_id) values('صنف {tag}',1,1,1) returning id").ToString();
            string br = Site.Scalar("select min(id) from branches").ToString();
            // A purchase (t=2) of 10 at 3 from the supplier and a sale (t=1) of 4 at 5 to the
            // customer. The amount is qty times price (30 and 20), and each bill id is max(id)+1
            // from within the insert.
            foreach (var b in new[] { new { t = 2, c = sup, q = 10, pr = 3 }, new { t = 1, c = cus, q = 4, pr = 5 } })
            {
                string bill = Site.Scalar($@"insert into bills(id,tr_type,date_,amount,cus_id,bill_no2,curr_id,br_id,is_back,comp_id,user_id,r_user_id,curr_price,tax_amount,d_amount,bill_type)
                    values((select COALESCE(max(id),0)+1 from bills),{b.t},'{date}',{b.q * b.pr},{b.c},1,0,{br},0,1,1,1,0,0,0,1) returning id").ToString();
                Site.Scalar($@"insert into bill_transactions(bill_id,item_id,qty,u_val,unit_id,cost_price,sls_u_price,curr_id)
                    values({bill},{item},{b.q},1,1,{b.pr},{b.pr},0)");
            }
            long p = 800000000L + new Random().Next(99999999);
            Line(p, cus, 1, 40, date); Line(p, sup, -1, 40, date);
            using (var s = Site.LoggedIn())
            {
                string R(string q) => "/pages/report_other_template.aspx?id=" + q + "&name=" + Uri.EscapeDataString("تقرير " + tag);
                // The failure message carries up to the first 400 characters of the page.
                foreach (var q in new[] { "1", "3", "4", "6&t=1", "6&t=2", "9&t=1", "9&t=2", "10", "11", "12", "14", "15", "16" })
                {
                    string h = s.Get(R(q));
                    Assert.True(s.Last.IsSuccessStatusCode, q + ": " + h.Substring(0, Math.Min(400, h.Length)));
                    Assert.True(Rows(h) > 0, "report " + q + " has no rows");
                }
                // Report 5 is checked only for a success status, with its page as the message.
                Assert.True(s.Last.IsSuccessStatusCode, s.Get(R("5")));
                // drill-downs: 1 -> 2, 3 -> 8, 6 -> 7, 12 -> 13, 14 -> 13 (from the first row)
                foreach (var pair in new[] { new[] { "1", "2" }, new[] { "3", "8" }, new[] { "6&t=1", "7" }, new[] { "12", "13" }, new[] { "14", "13" } })
                {
                    // CUSTOM|1 on the focused first row answers with a link to the drill-down
                    // report.
                    Assert.Contains("report_other_template.aspx?id=" + pair[1], Callback(s, R(pair[0]), "CUSTOM|1", 0));
                    string h = s.Get(R(pair[1]));
                    Assert.True(s.Last.IsSuccessStatusCode && Rows(h) > 0, "drill-down " + pair[1]);
                }
                // the PDF item exports the rows shown; an empty range exports fewer
                string pdf = Callback(s, R("11"), "TOOLBAR|ExportToPDF");
                Assert.StartsWith("%PDF", pdf);
                var f = Site.Inputs(s.Get(R("11")));
                // The same export limited to two days in 1900 must give a shorter file than the
                // unfiltered one.
                Assert.True(pdf.Length > s.Callback(R("11"), f, Site.Owner(f, "ASPxGridView1"), "TOOLBAR|ExportToPDF",
                    new Dictionary<string, string> { ["f_date_"] = "1900-01-01", ["t_date"] = "1900-01-02" }).Length);
                // print_table prints the table the chart of accounts' print item hands over
                Assert.Contains("print_table.aspx", Callback(s, "/pages/account_tree2.aspx", "TOOLBAR|Print"));
                Assert.StartsWith("%PDF", s.Get("/pages/print_table.aspx"));
            }
        }
    }
}
