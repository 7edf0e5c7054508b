/*
 * Requests the identify page and expects status 200, a body that is the current user name, and a
 * session cookie set by the visit.
 */
using System;
using Xunit;

namespace Tests
{
    public class StartTests
    {
        [Fact]
        public void Identify_page_runs_through_the_start_path()
        {
            using (var s = new Site())
            {
                string body = s.Get("/Identify.aspx");
                Assert.Equal(200, (int)s.Last.StatusCode);
                Assert.Equal(Environment.UserName, body.Trim());
                Assert.NotNull(s.Cookies.GetCookies(new Uri(Site.Root))["ASP.NET_SessionId"]);
            }
        }
    }
}
