using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Text.RegularExpressions;
using Xunit;

namespace Tests
{
    // Issue "Administration": currencies, users and roles, companies and branches, settings, backup,
    // logs, upgrade, subscription, under construction.
    public class AdminTests
    {
        const string P = "ctl00$MainContent$"; // controls of a page on Root3.master / Main.master

        // The page's form fields: hidden and text inputs, checked check boxes (values as rendered).
        static Dictionary<string, string> Fields(string html)
        {
            var d = new Dictionary<string, string>();
            foreach (Match m in Regex.Matches(html, "<input\\b[^>]*>", RegexOptions.IgnoreCase))
            {
                string tag = m.Value;
                string name = Attr(tag, "name"), type = (Attr(tag, "type") ?? "text").ToLowerInvariant();
                if (name == null || type == "submit" || type == "button" || type == "file") continue;
                if ((type == "checkbox" || type == "radio") && !Regex.IsMatch(tag, "\\bchecked\\b")) continue;
                d[name] = WebUtility.HtmlDecode(Attr(tag, "value") ?? "");
            }
            return d;
        }

        static string Attr(string tag, string a)
        {
            var m = Regex.Match(tag, "\\b" + a + "=\"([^\"]*)\"", RegexOptions.IgnoreCase);
            return m.Success ? WebUtility.HtmlDecode(m.Groups[1].Value) : null;
        }

        static string Callback(Site s, string path, string html, string uid, string param, Dictionary<string, string> extra = null)
        {
            var f = Fields(html);
            if (extra != null) foreach (var kv in extra) f[kv.Key] = kv.Value;
            f["__CALLBACKID"] = uid;
            f["__CALLBACKPARAM"] = param;
            return s.Post(path, f);
        }

        static Site Login(string user, string pw)
        {
            var s = new Site();
            s.LogIn(user, pw);
            return s;
        }

        // UniqueID of a control: from a rendered input named by it (or inside it), else the fallback.
        static string Uid(string html, string id, string fallback)
        {
            var m = Regex.Match(html, "name=\"([^\"]*\\$" + id + ")[\"$]");
            return m.Success ? m.Groups[1].Value : fallback;
        }

        static string Str(object o) { return o == null || o is DBNull ? null : o.ToString(); }

        [Fact]
        public void Currency_and_rate_added()
        {
            string code = "T" + DateTime.Now.Ticks % 100000;
            using (var s = Login("admin", "admin"))
            {
                string html = s.Get("/pages/currency.aspx");
                Callback(s, "/pages/currency.aspx", html, Uid(html, "ASPxGridView1", P + "uc_test$ASPxGridView1"),
                    "INSERT|{\"name\":\"dollar " + code + "\",\"code_name\":\"" + code + "\",\"fils_name\":\"cent\"}");
                string id = Str(Site.Scalar("select id from currency where code_name='" + code + "'"));
                Assert.NotNull(id);
                html = s.Get("/pages/currency.aspx");
                Callback(s, "/pages/currency.aspx", html, Uid(html, "ASPxGridView2", P + "uc_test$ASPxGridView2"),
                    "INSERT|{\"curr_id\":" + id + ",\"price\":3.75,\"f_date\":\"2024-01-01\"}");
                Assert.Equal("3.75", Str(Site.Scalar("select price from currency_price where curr_id=" + id)));
                // the rate an entry form reads for that currency and a date in its range
                Assert.Equal("3.75", Str(Site.Scalar(
                    "select price from currency_price where curr_id=" + id + " and '2024-06-01' between f_date and coalesce(t_date,'2024-06-01')")));
            }
        }

        [Fact]
        public void User_added_with_role_logs_in_and_sees_only_its_pages()
        {
            string name = "u" + DateTime.Now.Ticks % 1000000;
            string role = Str(Site.Scalar("insert into roles(name) values('currency only " + name + "') returning id"));
            Site.Scalar("insert into role_privilege(role_id,page_priv_id) select " + role + ",id from page_privilege where page_id=14");
            using (var s = Login("admin", "admin"))
            {
                // the grid's new-row form posted as shown: its "active" box starts ticked (InitNewRow's is_active 1)
                string html = s.Get("/Test.aspx"), grid = Uid(html, "grid", P + "uc_test$grid");
                var f = Fields(EditForm(Callback(s, "/Test.aspx", html, grid, "ADDNEW")));
                Callback(s, "/Test.aspx", html, grid, "UPDATEEDIT|{\"name\":\"" + name + "\",\"username\":\"" + name
                    + "\",\"pw\":\"secret1\",\"role_id\":" + role + ",\"comp_id\":1,\"br_id\":1}", f);
            }
            Assert.Equal(Str(Site.Scalar("select md5('secret1')")), Str(Site.Scalar("select pw from users where username='" + name + "'")));
            using (var s = Login(name, "secret1"))
            {
                string html = s.Get("/pages/currency.aspx");
                Assert.Contains("ASPxGridView1", html);
                s.Get("/pages/users.aspx");
                Assert.Contains("/Account/Login.aspx", s.Last.RequestMessage.RequestUri.AbsoluteUri);
            }
        }

        [Fact]
        public void Role_privileges_changed_and_seen_at_next_log_in()
        {
            string name = "r" + DateTime.Now.Ticks % 1000000;
            string role = Str(Site.Scalar("insert into roles(name) values('role " + name + "') returning id"));
            Site.Scalar("insert into users(name,username,pw,is_active,role_id,br_id,all_br,admin_br) values('" + name + "','" + name + "',md5('secret1'),1," + role + ",1,0,0)");
            using (var s = Login(name, "secret1"))
            {
                s.Get("/pages/currency.aspx");
                Assert.Contains("/Account/Login.aspx", s.Last.RequestMessage.RequestUri.AbsoluteUri);
            }
            using (var s = Login("admin", "admin"))
            {
                // the role focused in the roles list, its privileges opened, reading and adding of page 14 ticked
                string html = s.Get("/pages/users.aspx");
                string roles = Uid(html, "roles2\\$BootstrapGridView1", P + "uc_test$roles2$BootstrapGridView1");
                var focus = RolesFocused(html, role);
                Callback(s, "/pages/users.aspx", html, roles.Replace("BootstrapGridView1", "ASPxCallbackPanel1"), "0", focus);
                Callback(s, "/pages/users.aspx", html, roles.Replace("BootstrapGridView1", "ASPxGridView1"),
                    "BATCH|{\"update\":[{\"key\":\"14\",\"values\":{\"p1\":true,\"p2\":true}}]}", focus);
            }
            Assert.Equal("2", Str(Site.Scalar("select count(*) from role_privilege e join page_privilege d on d.id=e.page_priv_id where d.page_id=14 and e.role_id=" + role)));
            using (var s = Login(name, "secret1"))
            {
                Assert.Contains("ASPxGridView1", s.Get("/pages/currency.aspx"));
                Assert.DoesNotContain("/Account/Login.aspx", s.Last.RequestMessage.RequestUri.AbsoluteUri);
            }
        }

        // The edit form in a grid callback's answer (the html of its JSON envelope).
        static string EditForm(string answer)
        {
            var m = Regex.Match(answer, "\"html\":\"((?:[^\"\\\\]|\\\\.)*)\"");
            return Regex.Unescape(m.Groups[1].Value);
        }

        // users.aspx posts the roles list's state with the given role focused (the first row when none):
        // its Page_Load reads the focused role's name.
        static Dictionary<string, string> RolesFocused(string html, string role = null)
        {
            string uid = Uid(html, "roles2\\$BootstrapGridView1", P + "uc_test$roles2$BootstrapGridView1");
            int at = html.IndexOf("roles2_BootstrapGridView1", StringComparison.Ordinal);
            var m = Regex.Match(html.Substring(Math.Max(at, 0)), "data-visible-index=\"(\\d+)\" data-key=\"" + (role ?? "\\d+") + "\"");
            Assert.True(m.Success || role == null, "role " + role + " not listed");
            return new Dictionary<string, string> { { uid, "{\"f\":" + (m.Success ? m.Groups[1].Value : "0") + ",\"p\":0,\"s\":[],\"n\":false,\"e\":null}" } };
        }

        [Fact]
        public void Company_and_branch_added()
        {
            string name = "comp" + DateTime.Now.Ticks % 1000000;
            using (var s = Login("admin", "admin"))
            {
                string html = s.Get("/pages/users.aspx");
                string uid = Regex.Match(html, "name=\"([^\"]*\\$comp_branch\\$)grid_comp\"").Groups[1].Value;
                Assert.NotEqual("", uid);
                Callback(s, "/pages/users.aspx", html, uid + "grid_comp", "INSERT|{\"name\":\"" + name + "\",\"address\":\"a\",\"gsm\":\"1\",\"tax_no\":\"2\"}", RolesFocused(html));
                string comp = Str(Site.Scalar("select id from companies where name='" + name + "'"));
                Assert.NotNull(comp);
                Assert.Equal("4", Str(Site.Scalar("select count(*) from customers where comp_id=" + comp + " and id<0")));
                html = s.Get("/pages/users.aspx");
                Callback(s, "/pages/users.aspx", html, uid + "grid_br", "INSERT|{\"name\":\"br " + name + "\",\"comp_id\":" + comp + "}", RolesFocused(html));
                Assert.Equal(comp, Str(Site.Scalar("select comp_id from branches where name='br " + name + "'")));
            }
        }

        [Fact]
        public void Branch_on_the_stores_page_saved_active_then_inactive()
        {
            string name = "br" + Guid.NewGuid().ToString("N").Substring(0, 8);
            using (var s = Login("admin", "admin"))
            {
                string html = s.Get("/pages/add_stock.aspx");
                string grid = Uid(html, "ASPxGridView1", P + "uc_test$ASPxGridView1");
                // branches.is_active is an integer: the check column's value is saved as 1 / 0.
                Callback(s, "/pages/add_stock.aspx", html, grid, "INSERT|{\"name\":\"" + name + "\",\"address\":\"a\",\"gsm\":\"1\",\"is_active\":true,\"p_br_id2\":1}");
                string id = Str(Site.Scalar("select id from branches where name='" + name + "'"));
                Assert.NotNull(id);
                Assert.Equal("1", Str(Site.Scalar("select is_active from branches where id=" + id)));
                html = s.Get("/pages/add_stock.aspx");
                Callback(s, "/pages/add_stock.aspx", html, grid, "UPDATE|" + id + "|{\"name\":\"" + name + "\",\"address\":\"a\",\"gsm\":\"1\",\"is_active\":false,\"p_br_id2\":" + id + "}");
                Assert.Equal("0", Str(Site.Scalar("select is_active from branches where id=" + id)));
            }
        }

        [Fact]
        public void Setting_saved_and_read_back()
        {
            Site.Scalar("update sys_conf set value_='0' where id=12");
            using (var s = Login("admin", "admin"))
            {
                string html = s.Get("/pages/others.aspx");
                var f = Fields(html);
                f[Regex.Match(html, "name=\"([^\"]*account_remarks)\"").Groups[1].Value] = "statement footer";
                f[Regex.Match(html, "name=\"([^\"]*ASPxFormLayout1_E2)\"").Groups[1].Value] = "save";
                s.Post("/pages/others.aspx", f);
                Assert.Equal("statement footer", Str(Site.Scalar("select value_ from sys_conf where id=12")));
                Assert.Contains("statement footer", s.Get("/pages/others.aspx"));
            }
        }

        [Fact]
        public void Backup_through_the_page_and_the_api_restores_into_a_new_database()
        {
            using (var s = Login("admin", "admin"))
            {
                Assert.Contains("true", s.Get("/api/session/status"));
                // the page's save button answers with the dump as a download
                string html = s.Get("/pages/backup_db.aspx");
                var f = Fields(html);
                f[Regex.Match(html, "name=\"([^\"]*btn_save)\"").Groups[1].Value] = "save";
                var page = s.Http.PostAsync(Site.Root + "/pages/backup_db.aspx", new System.Net.Http.FormUrlEncodedContent(f)).Result;
                Assert.Equal("PGDMP", System.Text.Encoding.ASCII.GetString(page.Content.ReadAsByteArrayAsync().Result, 0, 5));
                var r = s.Http.GetAsync(Site.Root + "/api/session/backup").Result;
                byte[] dump = r.Content.ReadAsByteArrayAsync().Result;
                Assert.Equal("PGDMP", System.Text.Encoding.ASCII.GetString(dump, 0, 5));
                Assert.NotNull(Str(Site.Scalar("select value_ from sys_conf where id=22")));

                string file = Path.GetTempFileName(), db = "restore_test_" + Process.GetCurrentProcess().Id;
                File.WriteAllBytes(file, dump);
                Site.Scalar("drop database if exists " + db);
                Site.Scalar("create database " + db);
                var si = new ProcessStartInfo("pg_restore", "-h 127.0.0.1 -U dortenor --no-owner -d " + db + " \"" + file + "\"") { UseShellExecute = false };
                si.EnvironmentVariables["PGPASSWORD"] = "dortenor";
                using (var p = Process.Start(si)) p.WaitForExit();
                using (var c = new Npgsql.NpgsqlConnection(Site.Db.Replace("Database=" + Site.Port, "Database=" + db)))
                {
                    c.Open();
                    using (var cmd = new Npgsql.NpgsqlCommand("select username from users where id=0", c))
                        Assert.Equal("admin", cmd.ExecuteScalar());
                }
                Npgsql.NpgsqlConnection.ClearAllPools();
                Site.Scalar("drop database if exists " + db);
                File.Delete(file);
            }
        }

        [Fact]
        public void Logs_page_lists_a_logged_line_and_under_construction_opens()
        {
            string line = "test log line " + DateTime.Now.Ticks;
            Site.Scalar("insert into logs(name) values('" + line + "')");
            using (var s = Login("admin", "admin"))
            {
                Assert.Contains(line, s.Get("/pages/logs.aspx"));
                s.Get("/pages/under.aspx");
                Assert.Equal(200, (int)s.Last.StatusCode);
                Assert.DoesNotContain("/Account/Login.aspx", s.Last.RequestMessage.RequestUri.AbsoluteUri);
            }
        }

        [Fact]
        public void Upgrade_records_app_ver()
        {
            Site.Scalar("delete from app_ver");
            using (var s = Login("admin", "admin"))
            {
                string html = s.Get("/pages/upgrade.aspx");
                Callback(s, "/pages/upgrade.aspx", html, Uid(html, "ASPxCallbackPanel1", P + "upgrade_uc$ASPxCallbackPanel1"), "1");
                Assert.Equal("1", Str(Site.Scalar("select count(*) from app_ver")));
            }
        }

        [Fact]
        public void Subscription_request_and_activation_are_refused()
        {
            using (var s = Login("admin", "admin"))
            {
                string html = s.Get("/pages/contact_us.aspx");
                string uid = Uid(html, "ASPxCallbackPanel1", P + "contacts$ASPxCallbackPanel1");
                string name = Regex.Match(html, "name=\"([^\"]*cus_name_add)\"").Groups[1].Value;
                string gsm = Regex.Match(html, "name=\"([^\"]*cus_gsm_add)\"").Groups[1].Value;
                string answer = Callback(s, "/pages/contact_us.aspx", html, uid, "1",
                    new Dictionary<string, string> { { name, "client" }, { gsm, "0500000000" } });
                Assert.Contains("subscription request: refused", answer);
                answer = Callback(s, "/pages/contact_us.aspx", html, uid, "2");
                Assert.Contains("activation: refused", answer);
            }
        }
    }
}
