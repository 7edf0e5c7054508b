using System;
using System.Collections.Generic;
using System.Net;
using System.Net.Http;
using System.Text;
using System.Text.RegularExpressions;
using Npgsql;
using Xunit;

namespace Tests
{
    // Log in, log out, the shell and its menus, the dashboard, the item search and change password.
    public class ShellTests
    {
        // Logs in through ~/Account/Login.aspx; answers the page the browser lands on.
        public static string Login(Site s, string user = "admin", string password = "admin")
        {
            string page = s.Get("/Account/Login.aspx");
            return Submit(s, "/Account/Login.aspx", page, "btnLogin", ("tbUserName", user), ("tbPassword", password));
        }

        // Posts a page's form back with its own inputs, the given editor values (by control ID) and
        // the button (by control ID) as the event target.
        public static string Submit(Site s, string path, string page, string button, params (string id, string value)[] values)
        {
            var f = Fields(page);
            string first = null;
            foreach (var v in values)
            {
                string name = NameOf(page, v.id);
                first = first ?? name;
                f[name] = v.value;
            }
            string target = NameOf(page, button) ?? first.Substring(0, first.LastIndexOf('$') + 1) + button;
            f["__EVENTTARGET"] = target;
            f["__EVENTARGUMENT"] = "";
            return s.Post(path, f);
        }

        // The inputs a browser would post (no buttons, no unchecked boxes).
        public static Dictionary<string, string> Fields(string page)
        {
            var f = new Dictionary<string, string>();
            foreach (Match m in Regex.Matches(page, "<input[^>]*>"))
            {
                string name = Attr(m.Value, "name"), type = (Attr(m.Value, "type") ?? "text").ToLowerInvariant();
                if (name == null || type == "submit" || type == "button" || type == "image") continue;
                if ((type == "checkbox" || type == "radio") && !m.Value.Contains("checked")) continue;
                f[name] = WebUtility.HtmlDecode(Attr(m.Value, "value") ?? "");
            }
            return f;
        }

        static string Attr(string tag, string name)
        {
            Match m = Regex.Match(tag, "\\s" + name + "=\"([^\"]*)\"");
            return m.Success ? m.Groups[1].Value : null;
        }

        static string NameOf(string page, string id)
        {
            Match m = Regex.Match(page, "name=\"([^\"]*\\$" + Regex.Escape(id) + ")\"");
            return m.Success ? m.Groups[1].Value : null;
        }

        static string Path(Site s) => s.Last.RequestMessage.RequestUri.AbsolutePath;

        static bool SignedIn(Site s) => s.Cookies.GetCookies(new Uri(Site.Root))[".AspNet.ApplicationCookie"] != null;

        static void Exec(string sql, params (string name, object value)[] ps)
        {
            using (var c = new NpgsqlConnection(Site.Db))
            {
                c.Open();
                using (var cmd = new NpgsqlCommand(sql, c))
                {
                    foreach (var p in ps) cmd.Parameters.AddWithValue(p.name, p.value);
                    cmd.ExecuteNonQuery();
                }
            }
        }

        [Fact]
        public void Login_with_the_administrator_and_once_with_a_wrong_password()
        {
            using (var s = new Site())
            {
                string body = Login(s, "admin", "wrong");
                Assert.Equal("/Account/Login.aspx", Path(s));
                Assert.Contains("اسم المستخدم أو كلمة المرور غير صحيحة", body);
                Assert.False(SignedIn(s));
                s.Get("/Default2.aspx");
                Assert.Equal("/Account/Login.aspx", Path(s));

                body = Login(s);
                Assert.Contains("ifMainContent", body);
                Assert.True(SignedIn(s));
                s.Get("/Default2.aspx");
                Assert.Equal("/Default2.aspx", Path(s));
            }
        }

        [Fact]
        public void Shell_lists_the_menu_groups_the_administrator_may_see()
        {
            using (var s = new Site())
            {
                Login(s);
                string body = s.Get("/");
                foreach (string group in new[] { "المبيعات", "المشتريات", "عمليات مخزنية", "الأصناف", "الحسابات", "قبض/صرف", "التقارير", "إعدادات النظام", "نسخة إحتياطية" })
                    Assert.Contains(group, body);
                // Each group's sub-menu (its SideMenu.sitemap node) lists its pages as links into the frame.
                Assert.Contains("فواتير المبيعات", body);
                Assert.Matches("menu_item_click2\\(\\s*'/pages/report_bills\\.aspx\\?t=1'\\)", body);
                Assert.Matches("menu_item_click2\\(\\s*'/pages/account_tree2\\.aspx'\\)", body);
            }
        }

        [Fact]
        public void Dashboard_counts_the_company_accounts()
        {
            Exec("insert into customers(name, comp_id) values (@name, 1)", ("name", "test customer " + Guid.NewGuid().ToString("N")));
            string count = Site.Scalar("select count(*) from customers where id>0 and comp_id=1").ToString();
            using (var s = new Site())
            {
                Login(s);
                string body = s.Get("/Default2.aspx");
                Match m = Regex.Match(body, "rounded-pill\">(\\d*)</span>\\s*<a\\s*onclick=\"[^\"]*account_tree2\\.aspx");
                Assert.True(m.Success, body);
                Assert.Equal(count, m.Groups[1].Value);
            }
        }

        [Fact]
        public void LoadApp_returns_the_company_items()
        {
            string name = "test item " + Guid.NewGuid().ToString("N");
            Exec("insert into items(name, comp_id, is_active) values (@name, 1, 1)", ("name", name));
            using (var s = new Site())
            {
                Login(s);
                s.Last = s.Http.PostAsync(Site.Root + "/Default.aspx/LoadApp", new StringContent("{}", Encoding.UTF8, "application/json")).Result;
                string body = s.Last.Content.ReadAsStringAsync().Result;
                Assert.Equal(200, (int)s.Last.StatusCode);
                Assert.Contains(name, body);
            }
        }

        [Fact]
        public void Change_password_then_log_in_with_the_new_one()
        {
            string user = "pw" + Guid.NewGuid().ToString("N").Substring(0, 8);
            Exec("insert into users(name, username, pw, is_active, role_id, br_id) values (@u, @u, md5('old123'), 1, 0, 1)", ("u", user));
            using (var s = new Site())
            {
                Login(s, user, "old123");
                Assert.True(SignedIn(s));
                string page = s.Get("/Account/ChangePassword.aspx");
                Submit(s, "/Account/ChangePassword.aspx", page, "btnChangePassword",
                    ("tbCurrentPassword", "old123"), ("tbPassword", "new4567"), ("tbConfirmPassword", "new4567"));
                Assert.Equal("/Account/ChangePasswordSuccess.aspx", Path(s));
            }
            using (var s = new Site())
            {
                Login(s, user, "new4567");
                Assert.True(SignedIn(s));
                Assert.Equal("/", Path(s));
            }
        }

        [Fact]
        public void Log_out_then_a_protected_page_redirects_to_login()
        {
            using (var s = new Site())
            {
                string body = Login(s);
                Match logout = Regex.Match(body, "__doPostBack\\(&#39;([^&]*HeadLoginStatus[^&]*)&#39;|__doPostBack\\('([^']*HeadLoginStatus[^']*)'");
                Assert.True(logout.Success, body);
                var f = Fields(body);
                f["__EVENTTARGET"] = logout.Groups[1].Success ? logout.Groups[1].Value : logout.Groups[2].Value;
                f["__EVENTARGUMENT"] = "";
                body = s.Post("/", f);
                // The administrator holds the backup page (23): the backup prompt, whose script then
                // logs out through Default.aspx/LogOut.
                Assert.Contains("startBackup();", body);
                s.Http.PostAsync(Site.Root + "/Default.aspx/LogOut", new StringContent("{}", Encoding.UTF8, "application/json")).Wait();
                Assert.False(SignedIn(s));
                s.Get("/Default2.aspx");
                Assert.Equal("/Account/Login.aspx", Path(s));
            }
        }
    }
}
