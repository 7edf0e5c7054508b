using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Net.Http;
using System.Text;
using System.Text.RegularExpressions;
using Xunit;

namespace Tests
{
    // Issue 9: chart of accounts, cost centres, statements, importing accounts.
    public class AccountsTests
    {
        static Site LoggedIn()
        {
            var s = new Site();
            s.LogIn();
            return s;
        }

        static Dictionary<string, string> Form(string html)
        {
            var f = new Dictionary<string, string>();
            foreach (Match m in Regex.Matches(html, "<input[^>]*type=\"hidden\"[^>]*>"))
            {
                var n = Regex.Match(m.Value, "name=\"([^\"]+)\""); var v = Regex.Match(m.Value, "value=\"([^\"]*)\"");
                if (n.Success) f[n.Groups[1].Value] = System.Net.WebUtility.HtmlDecode(v.Success ? v.Groups[1].Value : "");
            }
            return f;
        }

        static string Name(string html, string id) => Regex.Match(html, "name=\"([^\"]*\\$" + id + ")\"").Groups[1].Value;

        static string Callback(Site s, string path, string html, string target, string param, Dictionary<string, string> set = null)
        {
            var f = Form(html);
            if (set != null) foreach (var kv in set) f[Name(html, kv.Key)] = kv.Value;
            f["__CALLBACKID"] = target;
            f["__CALLBACKPARAM"] = param;
            return s.Post(path, f);
        }

        static string Grid(string html) => Name(html, "ASPxGridView1");
        static string Panel(string html) => Grid(html).Replace("ASPxGridView1", "ASPxCallbackPanel1");
        static int Int(string sql) => Convert.ToInt32(Site.Scalar(sql));
        static string Tag() => Guid.NewGuid().ToString("N").Substring(0, 6);
        static string Json(string name, string parent, string type) =>
            "{\"acc_name\":\"" + name + "\"" + (parent == null ? "" : ",\"parent_id\":\"" + parent + "\"") + ",\"acc_type\":\"" + type + "\"}";

        [Fact]
        public void Account_added_under_a_node_shows_in_the_tree_with_its_number()
        {
            using (var s = LoggedIn())
            {
                string name = "عميل " + Tag(), path = "/pages/account_tree2.aspx", page = s.Get(path);
                Callback(s, path, page, Grid(page), "CUSTOM|العملاء");
                string answer = Callback(s, path, page, Grid(page), "INSERT|" + Json(name, null, "1"));
                string no = Site.Scalar("select acc_no::text from customers where name='" + name + "' and acc_p_id=123 and comp_id=1").ToString();
                Assert.Matches("^123[0-9]{3}$", no);
                Assert.Contains(name, answer);
            }
        }

        // Issue 18: the seeded accounts' row keys (customers.id_no) are not tree node ids.
        [Fact]
        public void Seeded_account_edited_in_the_chart_changes_that_account_and_not_a_node()
        {
            using (var s = LoggedIn())
            {
                string path = "/pages/add_account_tree.aspx", page = s.Get(path), phone = "05" + Tag();
                string key = Regex.Match(page, "data-key=\"([^\"]*)\">\\s*<td>121001</td>").Groups[1].Value;
                Callback(s, path, page, Grid(page), "UPDATE|" + key + "|{\"acc_name\":\"الصندوق\",\"acc_no\":\"121001\",\"parent_id\":\"121\",\"acc_type\":\"1\",\"phone\":\"" + phone + "\"}");
                Assert.Equal(phone, Site.Scalar("select gsm from customers where id=-3 and comp_id=1"));
                Assert.Equal("الأصول", Site.Scalar("select name from account_tree where id=1"));
            }
        }

        [Fact]
        public void Movement_list_row_opens_the_statement_of_that_account()
        {
            using (var s = LoggedIn())
            {
                string name = "حركة " + Tag(), path = "/pages/report_accounts.aspx";
                Account(name);
                var f = Site.Inputs(s.Get(path));
                string grid = Site.Owner(f, "ASPxGridView1");
                Match row = Match.Empty;
                for (int p = 0; p < 99 && !row.Success; p++)
                    row = Regex.Match(Regex.Unescape(s.Callback(path, f, grid, "PAGE|" + p)), "data-visible-index=\"(\\d+)\"[^>]*>(?:(?!</tr>).)*>" + name + "<", RegexOptions.Singleline);
                f[grid] = "{\"f\":" + row.Groups[1].Value + ",\"p\":0,\"s\":[],\"n\":false,\"e\":null}";
                Assert.Contains("report_customer_details.aspx", s.Callback(path, f, grid, "CUSTOM|1"));
                Assert.Contains("كشف حساب : " + name, s.Get("/pages/report_customer_details.aspx"));
            }
        }

        [Fact]
        public void Cost_centre_added_under_a_main_centre()
        {
            using (var s = LoggedIn())
            {
                string main = "مركز " + Tag(), sub = main + " فرعي", page = s.Get("/pages/account_tree2_cc.aspx");
                // the grid requires a main centre's parent: the seeded root centre 1
                Callback(s, "/pages/account_tree2_cc.aspx", page, Grid(page), "INSERT|" + Json(main, "1", "0"));
                string id = Site.Scalar("select id::text from cc_account_tree where name='" + main + "'").ToString();
                Callback(s, "/pages/account_tree2_cc.aspx", page, Grid(page), "CUSTOM|" + main);
                string answer = Callback(s, "/pages/account_tree2_cc.aspx", page, Grid(page), "INSERT|" + Json(sub, null, "1"));
                Assert.Equal(id, Site.Scalar("select acc_p_id::text from cc_customers where name='" + sub + "' and comp_id=1"));
                Assert.Contains(sub, answer);
            }
        }

        static string Account(string name) =>
            Site.Scalar("insert into customers(name,acc_p_id,acc_no,comp_id) values('" + name + "',123,get_acc_no(123,1),1) returning id").ToString();

        static void Line(string p, string dr, string cr, int amount, string date, string cc = "null") =>
            Site.Scalar("insert into transactions(p_id,cus_id,t_cus_id,out,curr_id,bill_id,date_,\"in\",comp_id,tr_type,remarks,cc_cus_id) values(" +
                p + "," + dr + "," + cr + "," + amount + ",0,-2,'" + date + "',1,1,2,'t'," + cc + ")");

        // The title names the account; the footer gives the period's totals and the closing balance;
        // a journal line's cost centre shows (issue 18).
        [Fact]
        public void Account_statement_has_its_name_the_running_balance_the_totals_the_cost_centre_and_writes_the_print_inputs()
        {
            using (var s = LoggedIn())
            {
                string t = Tag(), a = Account("كشف " + t), b = Account("مقابل " + t);
                string cc = Site.Scalar("insert into cc_customers(name,acc_p_id,comp_id) values('مركز " + t + "',null,1) returning id").ToString();
                Line("990001", a, b, 50, "2025-12-01");
                Line("990002", a, b, 100, "2026-01-05", cc);
                Line("990003", b, a, 30, "2026-01-10");
                string path = "/pages/report_customer_details.aspx", page = s.Get(path);
                var set = new Dictionary<string, string> { ["inp_cus_name_"] = a, ["f_date_"] = "2026-01-01", ["t_date"] = "2026-01-31" };
                string answer = Callback(s, path, page, Panel(page), "100", set);
                Assert.Matches("50[^0-9]+.*150[^0-9]+.*120", answer.Replace("\\u003c", "<"));
                Assert.Contains("كشف حساب : كشف " + t, answer);
                Assert.Matches("مجموع المدين : 100[^0-9]+مجموع الدائن : 30[^0-9]+الرصيد : 120[^0-9]", answer);
                Assert.Matches(">مركز " + t + "<(?:(?!</tr>).)*>100", Regex.Unescape(answer));
                answer = Callback(s, path, page, Panel(page), "print", set);
                Assert.Contains("\"cp_redirect_url\":\"print_account.aspx\"", answer);
            }
        }

        [Fact]
        public void Cost_centre_statement_lists_the_lines_of_the_centre()
        {
            using (var s = LoggedIn())
            {
                string t = Tag();
                string cc = Site.Scalar("insert into cc_customers(name,acc_p_id,comp_id) values('مركز " + t + "',null,1) returning id").ToString();
                string a = Account("كلفة " + t), b = Account("مقابل " + t);
                Line("990011", a, b, 40, "2026-03-01", cc);
                Line("990012", a, b, 25, "2026-03-02", cc);
                string path = "/pages/report_cost_details.aspx", page = s.Get(path);
                var set = new Dictionary<string, string> { ["inp_cus_name_"] = cc };
                string answer = Callback(s, path, page, Panel(page), "100", set);
                Assert.Matches("40[^0-9]+.*65", answer);
                Assert.Contains("كشف مركز تكلفة : مركز " + t, answer);
                answer = Callback(s, path, page, Panel(page), "print", set);
                Assert.Contains("\"cp_redirect_url\":\"print_cost.aspx\"", answer);
            }
        }

        // A one-sheet .xlsx: a caption row, then the rows.
        static byte[] Xlsx(params string[][] rows)
        {
            var sheet = new StringBuilder("<?xml version=\"1.0\" encoding=\"UTF-8\"?><worksheet xmlns=\"http://schemas.openxmlformats.org/spreadsheetml/2006/main\"><sheetData>");
            var all = new List<string[]> { new[] { "name", "phone", "address", "debit", "credit", "parent", "currency" } }; all.AddRange(rows);
            for (int r = 0; r < all.Count; r++)
            {
                sheet.Append("<row r=\"" + (r + 1) + "\">");
                for (int c = 0; c < all[r].Length; c++)
                    sheet.Append("<c r=\"" + (char)('A' + c) + (r + 1) + "\" t=\"inlineStr\"><is><t>" + System.Security.SecurityElement.Escape(all[r][c]) + "</t></is></c>");
                sheet.Append("</row>");
            }
            sheet.Append("</sheetData></worksheet>");
            var parts = new Dictionary<string, string>
            {
                ["[Content_Types].xml"] = "<?xml version=\"1.0\" encoding=\"UTF-8\"?><Types xmlns=\"http://schemas.openxmlformats.org/package/2006/content-types\"><Default Extension=\"rels\" ContentType=\"application/vnd.openxmlformats-package.relationships+xml\"/><Default Extension=\"xml\" ContentType=\"application/xml\"/><Override PartName=\"/xl/workbook.xml\" ContentType=\"application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml\"/><Override PartName=\"/xl/worksheets/sheet1.xml\" ContentType=\"application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml\"/></Types>",
                ["_rels/.rels"] = "<?xml version=\"1.0\" encoding=\"UTF-8\"?><Relationships xmlns=\"http://schemas.openxmlformats.org/package/2006/relationships\"><Relationship Id=\"rId1\" Type=\"http://schemas.openxmlformats.org/officeDocument/2006/relationships/officeDocument\" Target=\"xl/workbook.xml\"/></Relationships>",
                ["xl/workbook.xml"] = "<?xml version=\"1.0\" encoding=\"UTF-8\"?><workbook xmlns=\"http://schemas.openxmlformats.org/spreadsheetml/2006/main\" xmlns:r=\"http://schemas.openxmlformats.org/officeDocument/2006/relationships\"><sheets><sheet name=\"S\" sheetId=\"1\" r:id=\"rId1\"/></sheets></workbook>",
                ["xl/_rels/workbook.xml.rels"] = "<?xml version=\"1.0\" encoding=\"UTF-8\"?><Relationships xmlns=\"http://schemas.openxmlformats.org/package/2006/relationships\"><Relationship Id=\"rId1\" Type=\"http://schemas.openxmlformats.org/officeDocument/2006/relationships/worksheet\" Target=\"worksheets/sheet1.xml\"/></Relationships>",
                ["xl/worksheets/sheet1.xml"] = sheet.ToString(),
            };
            var ms = new MemoryStream();
            using (var z = new ZipArchive(ms, ZipArchiveMode.Create, true))
                foreach (var p in parts)
                    using (var w = new StreamWriter(z.CreateEntry(p.Key).Open(), new UTF8Encoding(false))) w.Write(p.Value);
            return ms.ToArray();
        }

        static string Upload(Site s, byte[] file)
        {
            string path = "/pages/excel_import_account.aspx", page = s.Get(path);
            var content = new MultipartFormDataContent();
            foreach (var f in Form(page)) content.Add(new StringContent(f.Value), f.Key);
            content.Add(new ByteArrayContent(file), Name(page, "ASPxUploadControl2"), "accounts.xlsx");
            s.Last = s.Http.PostAsync(Site.Root + path, content).Result;
            page = s.Last.Content.ReadAsStringAsync().Result;
            return Callback(s, path, page, Grid(page), "CUSTOM|1");
        }

        [Fact]
        public void Accounts_imported_from_xlsx_and_an_empty_name_rejected()
        {
            using (var s = LoggedIn())
            {
                string a = "مستورد " + Tag(), b = a + " ب";
                string answer = Upload(s, Xlsx(new[] { a, "0500", "", "20", "", "123", "" }, new[] { b, "", "", "", "", "", "" }));
                Assert.Contains("add_account_tree.aspx", answer);
                Assert.Equal(2, Int("select count(*) from customers where name in ('" + a + "','" + b + "') and acc_p_id=123 and comp_id=1"));
                Assert.Equal(20, Int("select sum(out) from transactions where bill_id=-1 and cus_id=(select id from customers where name='" + a + "' and comp_id=1)"));

                string c = a + " ج";
                answer = Upload(s, Xlsx(new[] { c, "", "", "", "", "", "" }, new[] { "", "0501", "", "", "", "", "" }));
                Assert.Contains("cpFailure", answer);
                Assert.Equal(0, Int("select count(*) from customers where name='" + c + "'"));
                Assert.Equal("name", Site.Scalar("select error from excel_log where f2='0501'"));
            }
        }
    }
}
