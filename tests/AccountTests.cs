/*
 * Drives the account self-service pages over HTTP and checks the outcome in the users table and in
 * the message files that the e-mail service writes. Each test registers a user, reads the newest
 * message sent to that address with the expected subject, follows the first link in it and then
 * logs in. The reset test uses the mailed code a second time to show that it is refused once the
 * password has changed.
 */
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Text.RegularExpressions;
using Xunit;

namespace Tests
{
    // The account self-service pages (~/Account).
    public class AccountTests
    {
        // The messages the program would have sent (stubs/Messaging): run/site/App_Data/Messages.
        static string LastMessage(string to, string subject)
        {
            // Walks up from the test binaries' folder until it finds one that holds run/site.
            // Trimming the trailing slash makes each GetDirectoryName step drop a whole folder
            // rather than only the slash.
            string dir = AppDomain.CurrentDomain.BaseDirectory;
            while (!Directory.Exists(Path.Combine(dir, "run", "site"))) dir = Path.GetDirectoryName(dir.TrimEnd('/'));
            // Message file names start with a yyyyMMdd-HHmmssfff time, so sorting by name puts the
            // oldest first and Last picks the newest match. The To and Subject header values are
            // matched with the newlines on both sides, so one address cannot match as part of a
            // longer one.
            return Directory.GetFiles(Path.Combine(dir, "run", "site", "App_Data", "Messages")).OrderBy(f => f)
                .Select(File.ReadAllText).Last(m => m.Contains("\nTo: " + to + "\n") && m.Contains("\nSubject: " + subject + "\n"));
        }

        /// <summary>
        /// Takes the first href value in the message body and decodes HTML entities such as
        /// &amp;amp;, so the query string can be requested as it stands.
        /// </summary>
        static string Link(string message) => WebUtility.HtmlDecode(Regex.Match(message, "href=\"([^\"]*)\"").Groups[1].Value);

        static string Register(Site s, string name, string email, string password)
        {
            string page = s.Get("/Account/Register.aspx");
            return s.Submit("/Account/Register.aspx", page, "btnCreateUser",
                ("tbUserName", name), ("tbEmail", email), ("tbPassword", password), ("tbConfirmPassword", password));
        }

        [Fact]
        public void Register_a_user_confirm_the_email_and_log_in_as_them()
        {
            string name = "reg" + Site.Tag(), email = name + "@example.com";
            using (var s = new Site())
            {
                string body = Register(s, name, email, "secret1");
                Assert.Equal("/Account/RegisterSuccess.aspx", s.Path);
                // PostgreSQL returns count(*) as a bigint, which is why the expected value is the
                // long 1L. The password is stored as the md5 of the plain text.
                Assert.Equal(1L, Site.Scalar("select count(*) from users where username='" + name + "' and email='" + email + "' and pw=md5('secret1') and is_active=1 and br_id is not null"));

                // Only the path and query of the mailed link are requested, so the request goes to
                // this site whatever host the link names.
                body = s.Get(new Uri(Link(LastMessage(email, "Confirm your account"))).PathAndQuery);
                Assert.Contains("Thank you for confirming your account", body);
                Assert.Equal(1, Site.Scalar("select email_confirmed from users where username='" + name + "'"));

                body = s.LogIn(name, "secret1");
                Assert.Contains("ifMainContent", body);
                Assert.True(s.SignedIn);
            }
        }

        [Fact]
        public void Forgot_password_then_reset_with_the_mailed_code_then_log_in()
        {
            string name = "fp" + Site.Tag(), email = name + "@example.com";
            using (var s = new Site())
            {
                Register(s, name, email, "oldpass1");
                string page = s.Get("/Account/ForgotPassword.aspx");
                string body = s.Submit("/Account/ForgotPassword.aspx", page, "btnSubmit", ("Email", email));
                Assert.Contains("Please check your email to reset your password.", body);

                string reset = new Uri(Link(LastMessage(email, "Reset Password"))).PathAndQuery;
                Assert.StartsWith("/Account/ResetPassword.aspx?code=", reset);
                page = s.Get(reset);
                s.Submit(reset, page, "Reset", ("Email", email), ("Password", "newpass1"), ("ConfirmPassword", "newpass1"));
                Assert.Equal("/Account/ResetPasswordConfirmation.aspx", s.Path);
                Assert.Equal(1L, Site.Scalar("select count(*) from users where username='" + name + "' and pw=md5('newpass1')"));

                // The code was for one use: the changed password renewed the security stamp.
                page = s.Get(reset);
                body = s.Submit(reset, page, "Reset", ("Email", email), ("Password", "other1"), ("ConfirmPassword", "other1"));
                Assert.Contains("Invalid token", body);

                Assert.Contains("ifMainContent", s.LogIn(name, "newpass1"));
                Assert.True(s.SignedIn);
            }
        }
    }
}
