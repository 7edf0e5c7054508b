/*
 * Runs the administration pages as the seeded admin and checks their effect in the database. The
 * pages cover currencies and rates, users and roles, companies and branches, a stored setting,
 * logs, upgrade and the licence requests. The user and role tests then log in as the new user to
 * show which pages the role opens. The backup test takes a dump from the page and from
 * /api/session/backup and shows that a client that has not logged in gets neither. It then
 * restores the dump with pg_restore into a scratch database and reads the admin user back.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Text.RegularExpressions;
using Xunit;

namespace Tests
{
    // Administration: currencies, users and roles, companies and branches, settings, backup,
    // logs, upgrade, subscription, under construction.
    public class AdminTests
    {
        /// <summary>
        /// Reads a scalar as text, so ids and numbers compare as strings. A null or DBNull becomes
        /// null.
        /// </summary>
        static string Str(object o) { return o == null || o is DBNull ? null : o.ToString(); }

        [Fact]
        public void Currency_and_rate_added()
        {
            // Ticks modulo 100000 gives a code such as T12345.
            string code = "T" + DateTime.Now.Ticks % 100000;
            using (var s = Site.LoggedIn())
            {
                var f = Site.Inputs(s.Get("/pages/currency.aspx"));
                s.Callback("/pages/currency.aspx", f, Site.Owner(f, "ASPxGridView1"),
                    "INSERT|{\"name\":\"dollar " + code + "\",\"code_name\":\"" + code + "\",\"fils_name\":\"cent\"}");
                string id = Str(Site.Scalar("select id from currency where code_name='" + code + "'"));
                Assert.NotNull(id);
                f = Site.Inputs(s.Get("/pages/currency.aspx"));
                s.Callback("/pages/currency.aspx", f, Site.Owner(f, "ASPxGridView2"),
                    "INSERT|{\"curr_id\":" + id + ",\"price\":3.75,\"f_date\":\"2024-01-01\"}");
                Assert.Equal("3.75", Str(Site.Scalar("select price from currency_price where curr_id=" + id)));
            }
        }

        [Fact]
        public void User_added_with_role_logs_in_and_sees_only_its_pages()
        {
            string name = "u" + DateTime.Now.Ticks % 1000000;
            // The new role receives every page_privilege row of page 14. That is the page the user
            // later opens as /pages/currency.aspx.
            string role = Str(Site.Scalar("insert into roles(name) values('currency only " + name + "') returning id"));
            Site.Scalar("insert into role_privilege(role_id,page_priv_id) select " + role + ",id from page_privilege where page_id=14");
            using (var s = Site.LoggedIn())
            {
                // the grid's new-row form posted as shown: its "active" box starts ticked (InitNewRow's is_active 1)
                var f = Site.Inputs(s.Get("/Test.aspx"));
                string grid = Site.Owner(f, "grid");
                // ADDNEW answers with the new-row edit form. Its inputs are merged into the posted
                // fields, so UPDATEEDIT is sent with that form's editors and their starting
                // values.
                foreach (var kv in Site.Inputs(EditForm(s.Callback("/Test.aspx", f, grid, "ADDNEW")))) f[kv.Key] = kv.Value;
                s.Callback("/Test.aspx", f, grid, "UPDATEEDIT|{\"name\":\"" + name + "\",\"username\":\"" + name
                    + "\",\"pw\":\"secret1\",\"phone\":\"0551234567\",\"role_id\":" + role + ",\"comp_id\":1,\"br_id\":1}");
                // the grid shows the phone that was saved
                Assert.Contains("<td>0551234567</td>", s.Get("/Test.aspx"));
                // a second one with the box unticked (only its hidden "U" posted) is saved inactive
                f = Site.Inputs(s.Get("/Test.aspx"));
                foreach (var kv in Site.Inputs(EditForm(s.Callback("/Test.aspx", f, grid, "ADDNEW")))) f[kv.Key] = kv.Value;
                f[Site.Name(f, "is_active")] = "U";
                s.Callback("/Test.aspx", f, grid, "UPDATEEDIT|{\"name\":\"x" + name + "\",\"username\":\"x" + name
                    + "\",\"pw\":\"secret1\",\"role_id\":" + role + ",\"comp_id\":1,\"br_id\":1}");
            }
            // The user whose box was unticked is stored with is_active 0 and cannot sign in. The
            // first user's password is stored as the md5 of secret1.
            Assert.Equal("0", Str(Site.Scalar("select is_active from users where username='x" + name + "'")));
            using (var s = Site.LoggedIn("x" + name, "secret1")) Assert.False(s.SignedIn);
            Assert.Equal(Str(Site.Scalar("select md5('secret1')")), Str(Site.Scalar("select pw from users where username='" + name + "'")));
            using (var s = Site.LoggedIn(name, "secret1"))
            {
                string html = s.Get("/pages/currency.aspx");
                Assert.Contains("ASPxGridView1", html);
                s.Get("/pages/users.aspx");
                // A page outside the role's privileges sends the user to the login page.
                Assert.Equal("/Account/Login.aspx", s.Path);
            }
        }

        [Fact]
        public void Role_privileges_changed_and_seen_at_next_log_in()
        {
            string name = "r" + DateTime.Now.Ticks % 1000000;
            string role = Str(Site.Scalar("insert into roles(name) values('role " + name + "') returning id"));
            // The user is inserted directly with a role that has no privileges yet, so the first
            // login is turned away from the currency page.
            Site.Scalar("insert into users(name,username,pw,is_active,role_id,br_id,all_br,admin_br) values('" + name + "','" + name + "',md5('secret1'),1," + role + ",1,0,0)");
            using (var s = Site.LoggedIn(name, "secret1"))
            {
                s.Get("/pages/currency.aspx");
                Assert.Equal("/Account/Login.aspx", s.Path);
            }
            using (var s = Site.LoggedIn())
            {
                // the role focused in the roles list, its privileges opened, reading and adding of page 14 ticked
                var f = RolesFocused(s.Get("/pages/users.aspx"), role);
                string roles = Site.Owner(f, "roles2$BootstrapGridView1");
                // The names of the role's callback panel and privileges grid are derived from the
                // roles grid's posted name by swapping its last part.
                s.Callback("/pages/users.aspx", f, roles.Replace("BootstrapGridView1", "ASPxCallbackPanel1"), "0");
                // A batch update of row key 14 with p1 and p2 true adds two role_privilege rows
                // for page 14, which is the count checked below.
                s.Callback("/pages/users.aspx", f, roles.Replace("BootstrapGridView1", "ASPxGridView1"),
                    "BATCH|{\"update\":[{\"key\":\"14\",\"values\":{\"p1\":true,\"p2\":true}}]}");
            }
            Assert.Equal("2", Str(Site.Scalar("select count(*) from role_privilege e join page_privilege d on d.id=e.page_priv_id where d.page_id=14 and e.role_id=" + role)));
            using (var s = Site.LoggedIn(name, "secret1"))
            {
                Assert.Contains("ASPxGridView1", s.Get("/pages/currency.aspx"));
                Assert.Equal("/pages/currency.aspx", s.Path);
            }
        }

        // The edit form in a grid callback's answer (the html of its JSON envelope).
        static string EditForm(string answer)
        {
            // Captures the JSON string after "html", letting backslash escapes such as an escaped
            // quote through. Regex.Unescape then turns the escapes back into characters.
            var m = Regex.Match(answer, "\"html\":\"((?:[^\"\\\\]|\\\\.)*)\"");
            return Regex.Unescape(m.Groups[1].Value);
        }

        // users.aspx's fields, the roles list's state with the given role focused (the first row when none):
        // its Page_Load reads the focused role's name.
        static Dictionary<string, string> RolesFocused(string html, string role = null)
        {
            var f = Site.Inputs(html);
            // The search starts at the roles grid's id, so rows of other grids earlier in the page
            // are not matched. When the id is absent, IndexOf gives -1 and Math.Max makes the
            // search cover the whole page.
            int at = html.IndexOf("roles2_BootstrapGridView1", StringComparison.Ordinal);
            var m = Regex.Match(html.Substring(Math.Max(at, 0)), "data-visible-index=\"(\\d+)\" data-key=\"" + (role ?? "\\d+") + "\"");
            Assert.True(m.Success || role == null, "role " + role + " not listed");
            // When no role is given and no row matches, visible index 0 is focused.
            f[Site.Owner(f, "roles2$BootstrapGridView1")] = Site.Focus(m.Success ? m.Groups[1].Value : "0");
            return f;
        }

        [Fact]
        public void Company_and_branch_added()
        {
            string name = "comp" + DateTime.Now.Ticks % 1000000;
            using (var s = Site.LoggedIn())
            {
                var f = RolesFocused(s.Get("/pages/users.aspx"));
                s.Callback("/pages/users.aspx", f, Site.Owner(f, "comp_branch$grid_comp"), "INSERT|{\"name\":\"" + name + "\",\"address\":\"a\",\"gsm\":\"1\",\"tax_no\":\"2\"}");
                string comp = Str(Site.Scalar("select id from companies where name='" + name + "'"));
                Assert.NotNull(comp);
                // Adding the company also creates four customers rows with negative ids for it.
                Assert.Equal("4", Str(Site.Scalar("select count(*) from customers where comp_id=" + comp + " and id<0")));
                f = RolesFocused(s.Get("/pages/users.aspx"));
                s.Callback("/pages/users.aspx", f, Site.Owner(f, "comp_branch$grid_br"), "INSERT|{\"name\":\"br " + name + "\",\"comp_id\":" + comp + "}");
                Assert.Equal(comp, Str(Site.Scalar("select comp_id from branches where name='br " + name + "'")));
            }
        }

        [Fact]
        public void Setting_saved_and_read_back()
        {
            // The setting is reset first, so the read-back below can pass only through the page's
            // save.
            Site.Scalar("update sys_conf set value_='0' where id=12");
            using (var s = Site.LoggedIn())
            {
                s.Submit("/pages/others.aspx", s.Get("/pages/others.aspx"), "ASPxFormLayout1_E2", ("account_remarks", "statement footer"));
                Assert.Equal("statement footer", Str(Site.Scalar("select value_ from sys_conf where id=12")));
                Assert.Contains("statement footer", s.Get("/pages/others.aspx"));
            }
        }

        [Fact]
        public void Backup_through_the_page_and_the_api_restores_into_a_new_database()
        {
            using (var s = Site.LoggedIn())
            {
                Assert.Contains("true", s.Get("/api/session/status"));
                // the page's save button answers with the dump as a download
                Assert.StartsWith("PGDMP", s.Submit("/pages/backup_db.aspx", s.Get("/pages/backup_db.aspx"), "btn_save"));
                Assert.StartsWith("PGDMP", s.Get("/api/session/backup"));
                // The bytes of the API download are kept for the restore below.
                byte[] dump = s.Last.Content.ReadAsByteArrayAsync().Result;
                // a client that has not logged in gets neither the admin's state nor a backup
                using (var other = new Site())
                {
                    Assert.Contains("false", other.Get("/api/session/status"));
                    Assert.DoesNotContain("PGDMP", other.Get("/api/session/backup"));
                }
                // The backup leaves a value in sys_conf row 22.
                Assert.NotNull(Str(Site.Scalar("select value_ from sys_conf where id=22")));

                // The scratch database is named after this process's id. Drop if exists lets the
                // create succeed when a database of that name is already there.
                string file = Path.GetTempFileName(), db = "restore_test_" + Process.GetCurrentProcess().Id;
                File.WriteAllBytes(file, dump);
                Site.Scalar("drop database if exists " + db);
                Site.Scalar("create database " + db);
                // --no-owner lets the dump restore into a database owned by the connecting user,
                // whatever owners the dump records. PGPASSWORD passes the password without a
                // prompt.
                var si = new ProcessStartInfo("pg_restore", "-h 127.0.0.1 -U dortenor --no-owner -d " + db + " \"" + file + "\"") { UseShellExecute = false };
                si.EnvironmentVariables["PGPASSWORD"] = "dortenor";
                using (var p = Process.Start(si)) p.WaitForExit();
                // The Site.Db connection string is pointed at the scratch database by swapping its
                // Database= value.
                using (var c = new Npgsql.NpgsqlConnection(Site.Db.Replace("Database=" + Site.Port, "Database=" + db)))
                {
                    c.Open();
                    using (var cmd = new Npgsql.NpgsqlCommand("select username from users where id=0", c))
                        Assert.Equal("admin", cmd.ExecuteScalar());
                }
                // The pooled connections to the scratch database are closed first, because
                // PostgreSQL refuses to drop a database that still has open sessions.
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
            using (var s = Site.LoggedIn())
            {
                Assert.Contains(line, s.Get("/pages/logs.aspx"));
                s.Get("/pages/under.aspx");
                // The under-construction page answers 200 and stays on its own path, with no
                // redirect to login.
                Assert.Equal(200, (int)s.Last.StatusCode);
                Assert.Equal("/pages/under.aspx", s.Path);
            }
        }

        [Fact]
        public void Upgrade_records_app_ver()
        {
            // app_ver is emptied so that the count of 1 after the upgrade callback can only come
            // from that callback.
            Site.Scalar("delete from app_ver");
            using (var s = Site.LoggedIn())
            {
                var f = Site.Inputs(s.Get("/pages/upgrade.aspx"));
                s.Callback("/pages/upgrade.aspx", f, "ctl00$MainContent$upgrade_uc$ASPxCallbackPanel1", "1"); // the page posts no input beside it
                Assert.Equal("1", Str(Site.Scalar("select count(*) from app_ver")));
            }
        }

        [Fact]
        public void Subscription_request_and_activation_are_refused()
        {
            using (var s = Site.LoggedIn())
            {
                var f = Site.Inputs(s.Get("/pages/contact_us.aspx"));
                string uid = Site.Beside(f, "cus_name_add", "ASPxCallbackPanel1");
                string answer = s.Callback("/pages/contact_us.aspx", f, uid, "1",
                    new Dictionary<string, string> { ["cus_name_add"] = "client", ["cus_gsm_add"] = "0500000000" });
                // These texts come from LicenceReply.Refuse, which adds ": refused (licence server
                // not available)" to the request name. Callback 1 carries the name and phone, and
                // callback 2 asks for activation.
                Assert.Contains("subscription request: refused", answer);
                answer = s.Callback("/pages/contact_us.aspx", f, uid, "2");
                Assert.Contains("activation: refused", answer);
            }
        }
    }
}
