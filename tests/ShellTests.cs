/*
 * Drives the running site through Site sessions to check sign-in and sign-out, the menu shell, the
 * dashboard's account count, the item-loading page method and password change. Each test opens its
 * own session, so no cookie carries from one test to the next. Tests that need data insert it
 * straight into the database first, tagged with Site.Tag so that repeated runs do not collide, and
 * then look for it in the pages' answers.
 */
using System.Text.RegularExpressions;
using Xunit;

namespace Tests
{
    // Log in, log out, the shell and its menus, the dashboard, the item search and change password.
    public class ShellTests
    {
        [Fact]
        public void Login_with_the_administrator_and_once_with_a_wrong_password()
        {
            using (var s = new Site())
            {
                // A wrong password lands back on the login page with the incorrect user name or
                // password message, and no log-in cookie is held.
                string body = s.LogIn("admin", "wrong");
                Assert.Equal("/Account/Login.aspx", s.Path);
                Assert.Contains("اسم المستخدم أو كلمة المرور غير صحيحة", body);
                Assert.False(s.SignedIn);
                // Without the cookie the protected page redirects to the login page; redirects are
                // followed, so Path shows where the request ended.
                s.Get("/Default2.aspx");
                Assert.Equal("/Account/Login.aspx", s.Path);

                // With no arguments LogIn uses the seeded administrator, and the same session can
                // then stay on the protected page.
                body = s.LogIn();
                Assert.Contains("ifMainContent", body);
                Assert.True(s.SignedIn);
                s.Get("/Default2.aspx");
                Assert.Equal("/Default2.aspx", s.Path);
            }
        }

        [Fact]
        public void Shell_lists_the_menu_groups_the_administrator_may_see()
        {
            using (var s = Site.LoggedIn())
            {
                string body = s.Get("/");
                foreach (string group in new[] { "المبيعات", "المشتريات", "عمليات مخزنية", "الأصناف", "الحسابات", "قبض/صرف", "التقارير", "إعدادات النظام", "نسخة إحتياطية" })
                    Assert.Contains(group, body);
                // Each group's sub-menu (its SideMenu.sitemap node) lists its pages as links into the frame.
                Assert.Contains("فواتير المبيعات", body);
                // The pattern allows whitespace after the opening parenthesis and escapes the dots
                // and question mark of the page path.
                Assert.Matches("menu_item_click2\\(\\s*'/pages/report_bills\\.aspx\\?t=1'\\)", body);
                Assert.Matches("menu_item_click2\\(\\s*'/pages/account_tree2\\.aspx'\\)", body);
            }
        }

        [Fact]
        public void Dashboard_counts_the_company_accounts()
        {
            // The count is taken after the insert, so it is at least one. It is compared as text
            // with the digits in the dashboard badge.
            Site.Scalar("insert into customers(name, comp_id) values ('test customer " + Site.Tag() + "', 1)");
            string count = Site.Scalar("select count(*) from customers where id>0 and comp_id=1").ToString();
            using (var s = Site.LoggedIn())
            {
                string body = s.Get("/Default2.aspx");
                // Captures the digits of the rounded badge that sits just before the link opening
                // the account tree page.
                Match m = Regex.Match(body, "rounded-pill\">(\\d*)</span>\\s*<a\\s*onclick=\"[^\"]*account_tree2\\.aspx");
                // On failure the whole body is shown as the message.
                Assert.True(m.Success, body);
                Assert.Equal(count, m.Groups[1].Value);
            }
        }

        [Fact]
        public void LoadApp_returns_the_company_items()
        {
            string name = "test item " + Site.Tag();
            Site.Item(name);
            using (var s = Site.LoggedIn())
            {
                // The page method is posted as JSON with no arguments, and the new item's name
                // must appear in its answer.
                string body = s.Method("/Default.aspx/LoadApp", "{}");
                Assert.Equal(200, (int)s.Last.StatusCode);
                Assert.Contains(name, body);
            }
        }

        [Fact]
        public void Change_password_then_log_in_with_the_new_one()
        {
            string user = "pw" + Site.Tag();
            // The user is stored with md5('old123'), so the first LogIn with old123 succeeds.
            Site.Scalar("insert into users(name, username, pw, is_active, role_id, br_id) values ('" + user + "', '" + user + "', md5('old123'), 1, 0, 1)");
            using (var s = new Site())
            {
                s.LogIn(user, "old123");
                Assert.True(s.SignedIn);
                string page = s.Get("/Account/ChangePassword.aspx");
                // Submit reposts the form with its hidden fields and the three editors set by ID,
                // with the button's posted name as the event target.
                s.Submit("/Account/ChangePassword.aspx", page, "btnChangePassword",
                    ("tbCurrentPassword", "old123"), ("tbPassword", "new4567"), ("tbConfirmPassword", "new4567"));
                Assert.Equal("/Account/ChangePasswordSuccess.aspx", s.Path);
            }
            // A fresh session carries no cookie from the first one, so this log-in shows that the
            // new password was saved.
            using (var s = new Site())
            {
                s.LogIn(user, "new4567");
                Assert.True(s.SignedIn);
                // After log-in the site lands on the root path.
                Assert.Equal("/", s.Path);
            }
        }

        [Fact]
        public void Log_out_then_a_protected_page_redirects_to_login()
        {
            using (var s = new Site())
            {
                string body = s.LogIn();
                // The postback target appears either HTML-encoded (&#39;) or in plain quotes, so
                // either group 1 or group 2 captures the control name.
                Match logout = Regex.Match(body, "__doPostBack\\(&#39;([^&]*HeadLoginStatus[^&]*)&#39;|__doPostBack\\('([^']*HeadLoginStatus[^']*)'");
                Assert.True(logout.Success, body);
                var f = Site.Inputs(body);
                f["__EVENTTARGET"] = logout.Groups[1].Success ? logout.Groups[1].Value : logout.Groups[2].Value;
                f["__EVENTARGUMENT"] = "";
                body = s.Post("/", f);
                // The administrator holds the backup page (23): the backup prompt, whose script then
                // logs out through Default.aspx/LogOut.
                Assert.Contains("startBackup();", body);
                // The page method does the actual sign-out. Afterwards the cookie is gone, and
                // protected pages redirect to login.
                s.Method("/Default.aspx/LogOut", "{}");
                Assert.False(s.SignedIn);
                s.Get("/Default2.aspx");
                Assert.Equal("/Account/Login.aspx", s.Path);
            }
        }
    }
}
