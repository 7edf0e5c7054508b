/*
 * Exercises the chart of accounts and the cost-centre pages through grid callbacks, then checks
 * the rows they wrote in customers, cc_customers and transactions. Line writes journal lines
 * straight into transactions, so the account and cost-centre statements have known figures to
 * total. The import test sends generated spreadsheet rows. It checks both what is saved and what
 * excel_log records for a refused file.
 */
using System.Collections.Generic;
using System.Text.RegularExpressions;
using Xunit;

namespace Tests
{
    // Chart of accounts, cost centres, statements, importing accounts.
    public class AccountsTests
    {
        /// <summary>
        /// Builds a grid row's values as JSON. When parent is null the parent_id key is left out,
        /// and the node chosen by an earlier CUSTOM callback then decides the parent. For example,
        /// Json("x", null, "1") gives {"acc_name":"x","acc_type":"1"}.
        /// </summary>
        static string Json(string name, string parent, string type) =>
            "{\"acc_name\":\"" + name + "\"" + (parent == null ? "" : ",\"parent_id\":\"" + parent + "\"") + ",\"acc_type\":\"" + type + "\"}";

        [Fact]
        public void Account_added_under_a_node_shows_in_the_tree_with_its_number()
        {
            using (var s = Site.LoggedIn())
            {
                string name = "عميل " + Site.Tag(), path = "/pages/account_tree2.aspx";
                var f = Site.Inputs(s.Get(path));
                string grid = Site.Owner(f, "ASPxGridView1");
                // Selects the tree node by its name before the insert. The new account then lands
                // under parent 123, as the query below expects; its number is 123 followed by
                // three digits, such as 123001.
                s.Callback(path, f, grid, "CUSTOM|العملاء");
                string answer = s.Callback(path, f, grid, "INSERT|" + Json(name, null, "1"));
                string no = Site.Scalar("select acc_no::text from customers where name='" + name + "' and acc_p_id=123 and comp_id=1").ToString();
                Assert.Matches("^123[0-9]{3}$", no);
                Assert.Contains(name, answer);
            }
        }

        // The seeded accounts' row keys (customers.id_no) are not tree node ids.
        [Fact]
        public void Seeded_account_edited_in_the_chart_changes_that_account_and_not_a_node()
        {
            using (var s = Site.LoggedIn())
            {
                string path = "/pages/add_account_tree.aspx", page = s.Get(path), phone = "05" + Site.Tag();
                // The row whose first cell reads 121001 supplies its data-key, which is the key
                // the UPDATE callback must carry.
                string key = Regex.Match(page, "data-key=\"([^\"]*)\">\\s*<td>121001</td>").Groups[1].Value;
                var f = Site.Inputs(page);
                s.Callback(path, f, Site.Owner(f, "ASPxGridView1"), "UPDATE|" + key + "|{\"acc_name\":\"الصندوق\",\"acc_no\":\"121001\",\"parent_id\":\"121\",\"acc_type\":\"1\",\"phone\":\"" + phone + "\"}");
                // The phone reaches the customers row with id -3, and account_tree row 1 keeps its
                // name, so the key did not resolve to a tree node.
                Assert.Equal(phone, Site.Scalar("select gsm from customers where id=-3 and comp_id=1"));
                Assert.Equal("الأصول", Site.Scalar("select name from account_tree where id=1"));
            }
        }

        [Fact]
        public void Movement_list_row_opens_the_statement_of_that_account()
        {
            using (var s = Site.LoggedIn())
            {
                string name = "حركة " + Site.Tag(), path = "/pages/report_accounts.aspx";
                Site.Account(name);
                var f = Site.Inputs(s.Get(path));
                string grid = Site.Owner(f, "ASPxGridView1");
                Match row = Match.Empty;
                // Pages through the grid, up to 99 pages, until a row holding the account's name
                // appears. Regex.Unescape turns the JSON-escaped callback html back into markup.
                // The (?!</tr>) guard keeps the match inside one row, so the captured visible
                // index belongs to that row.
                for (int p = 0; p < 99 && !row.Success; p++)
                    row = Regex.Match(Regex.Unescape(s.Callback(path, f, grid, "PAGE|" + p)), "data-visible-index=\"(\\d+)\"[^>]*>(?:(?!</tr>).)*>" + name + "<", RegexOptions.Singleline);
                // The CUSTOM|1 callback acts on the focused index. Its answer names the statement
                // page, and the GET that follows shows the statement of the same account.
                f[grid] = Site.Focus(row.Groups[1].Value);
                Assert.Contains("report_customer_details.aspx", s.Callback(path, f, grid, "CUSTOM|1"));
                Assert.Contains("كشف حساب : " + name, s.Get("/pages/report_customer_details.aspx"));
            }
        }

        [Fact]
        public void Cost_centre_added_under_a_main_centre()
        {
            using (var s = Site.LoggedIn())
            {
                string main = "مركز " + Site.Tag(), sub = main + " فرعي", path = "/pages/account_tree2_cc.aspx";
                var f = Site.Inputs(s.Get(path));
                string grid = Site.Owner(f, "ASPxGridView1");
                // the grid requires a main centre's parent: the seeded root centre 1
                s.Callback(path, f, grid, "INSERT|" + Json(main, "1", "0"));
                string id = Site.Scalar("select id::text from cc_account_tree where name='" + main + "'").ToString();
                // Selecting the main centre by name makes it the parent of the next insert, which
                // gives no parent of its own.
                s.Callback(path, f, grid, "CUSTOM|" + main);
                string answer = s.Callback(path, f, grid, "INSERT|" + Json(sub, null, "1"));
                Assert.Equal(id, Site.Scalar("select acc_p_id::text from cc_customers where name='" + sub + "' and comp_id=1"));
                Assert.Contains(sub, answer);
            }
        }

        /// <summary>
        /// Writes one transactions row: p goes to p_id, dr to cus_id, cr to t_cus_id and the amount
        /// to out. cc is pasted into the SQL as it is, so its default puts the literal null in
        /// cc_cus_id.
        /// </summary>
        static void Line(string p, string dr, string cr, int amount, string date, string cc = "null") =>
            Site.Scalar("insert into transactions(p_id,cus_id,t_cus_id,out,curr_id,bill_id,date_,\"in\",comp_id,tr_type,remarks,cc_cus_id) values(" +
                p + "," + dr + "," + cr + "," + amount + ",0,-2,'" + date + "',1,1,2,'t'," + cc + ")");

        // The title names the account; the footer gives the period's totals and the closing balance;
        // a journal line's cost centre shows.
        [Fact]
        public void Account_statement_has_its_name_the_running_balance_the_totals_the_cost_centre_and_writes_the_print_inputs()
        {
            using (var s = Site.LoggedIn())
            {
                string t = Site.Tag(), a = Site.Account("كشف " + t), b = Site.Account("مقابل " + t);
                string cc = Site.Scalar("insert into cc_customers(name,acc_p_id,comp_id) values('مركز " + t + "',null,1) returning id").ToString();
                // Only the first of the three lines falls before the January period, so its 50 is
                // the opening balance. The period then adds 100, which carries the cost centre,
                // and takes off 30.
                Line("990001", a, b, 50, "2025-12-01");
                Line("990002", a, b, 100, "2026-01-05", cc);
                Line("990003", b, a, 30, "2026-01-10");
                string path = "/pages/report_customer_details.aspx";
                var f = Site.Inputs(s.Get(path));
                string panel = Site.Beside(f, "ASPxGridView1", "ASPxCallbackPanel1");
                var set = new Dictionary<string, string> { ["inp_cus_name_"] = a, ["f_date_"] = "2026-01-01", ["t_date"] = "2026-01-31" };
                string answer = s.Callback(path, f, panel, "100", set);
                // The running balance reads 50 brought forward, then 50 + 100 = 150, then 150 - 30
                // = 120. The JSON answer escapes the < character, and the Replace puts it back
                // before matching.
                Assert.Matches("50[^0-9]+.*150[^0-9]+.*120", answer.Replace("\\u003c", "<"));
                Assert.Contains("كشف حساب : كشف " + t, answer);
                // The footer totals cover the period only: debit 100 and credit 30. The closing
                // balance, 120, includes the opening 50.
                Assert.Matches("مجموع المدين : 100[^0-9]+مجموع الدائن : 30[^0-9]+الرصيد : 120[^0-9]", answer);
                Assert.Matches(">مركز " + t + "<(?:(?!</tr>).)*>100", Regex.Unescape(answer));
                // The same panel callback with "print" in place of "100" answers with a redirect
                // to the print page.
                answer = s.Callback(path, f, panel, "print", set);
                Assert.Contains("\"cp_redirect_url\":\"print_account.aspx\"", answer);
            }
        }

        [Fact]
        public void Cost_centre_statement_lists_the_lines_of_the_centre()
        {
            using (var s = Site.LoggedIn())
            {
                string t = Site.Tag();
                string cc = Site.Scalar("insert into cc_customers(name,acc_p_id,comp_id) values('مركز " + t + "',null,1) returning id").ToString();
                string a = Site.Account("كلفة " + t), b = Site.Account("مقابل " + t);
                Line("990011", a, b, 40, "2026-03-01", cc);
                Line("990012", a, b, 25, "2026-03-02", cc);
                string path = "/pages/report_cost_details.aspx";
                var f = Site.Inputs(s.Get(path));
                string panel = Site.Beside(f, "ASPxGridView1", "ASPxCallbackPanel1");
                var set = new Dictionary<string, string> { ["inp_cus_name_"] = cc };
                string answer = s.Callback(path, f, panel, "100", set);
                // No dates are posted, and both centre lines show: 40, then the running total 40 +
                // 25 = 65.
                Assert.Matches("40[^0-9]+.*65", answer);
                Assert.Contains("كشف مركز تكلفة : مركز " + t, answer);
                answer = s.Callback(path, f, panel, "print", set);
                Assert.Contains("\"cp_redirect_url\":\"print_cost.aspx\"", answer);
            }
        }

        [Fact]
        public void Accounts_imported_from_xlsx_and_an_empty_name_rejected()
        {
            using (var s = Site.LoggedIn())
            {
                string a = "مستورد " + Site.Tag(), b = a + " ب";
                // Two rows are imported. The first has a name, 0500 in the second cell, 20 in the
                // fourth and 123 in the sixth. The second has only a name.
                string answer = s.Import("/pages/excel_import_account.aspx", new[] { a, "0500", "", "20", "", "123", "" }, new[] { b, "", "", "", "", "", "" });
                Assert.Contains("add_account_tree.aspx", answer);
                Assert.Equal(2, Site.Int("select count(*) from customers where name in ('" + a + "','" + b + "') and acc_p_id=123 and comp_id=1"));
                // The 20 in the first row's fourth cell is saved on that account as a transaction
                // with bill_id -1 and out 20.
                Assert.Equal(20, Site.Int("select sum(out) from transactions where bill_id=-1 and cus_id=(select id from customers where name='" + a + "' and comp_id=1)"));

                string c = a + " ج";
                // A file in which one row has no name is refused as a whole. The named row is not
                // saved either, and excel_log keeps the reason "name" against the row whose second
                // cell is 0501.
                answer = s.Import("/pages/excel_import_account.aspx", new[] { c, "", "", "", "", "", "" }, new[] { "", "0501", "", "", "", "", "" });
                Assert.Contains("cpFailure", answer);
                Assert.Equal(0, Site.Int("select count(*) from customers where name='" + c + "'"));
                Assert.Equal("name", Site.Scalar("select error from excel_log where f2='0501'"));
            }
        }
    }
}
