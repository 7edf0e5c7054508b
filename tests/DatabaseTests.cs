using System.Collections.Generic;
using Npgsql;
using Xunit;

namespace Tests
{
    public class DatabaseTests
    {
        [Fact]
        public void First_administrator_holds_every_privilege_of_a_page()
        {
            // PageBase.VerifyPermission's own query, for user 0 on page 15.
            const string sql = @"select c.id,c.name
        from page_group a, pages b, privileges c, page_privilege d, users f, role_privilege e
        where a.id = b.p_g_id and d.priv_id = c.id and d.page_id = b.id
        and e.page_priv_id = d.id and  e.role_id = f.role_id
        and f.id = 0
        and b.id = 15";
            var ids = new List<int>();
            using (var c = new NpgsqlConnection(Site.Db))
            {
                c.Open();
                using (var r = new NpgsqlCommand(sql, c).ExecuteReader())
                    while (r.Read()) ids.Add(r.GetInt32(0));
            }
            ids.Sort();
            Assert.Equal(new[] { 1, 2, 3, 4 }, ids);
        }
    }
}
