using System;
using System.Collections.Generic;
using System.Linq;
using System.Threading.Tasks;
using Npgsql;

namespace Dortenor
{
    // CustomUserStore's user source: the users table (company = comp_id of the user's branch), read with Npgsql.
    public class CustomDbContext : IDisposable
    {
        NpgsqlConnection conn;

        public IQueryable<CustomUser> CustomUsers
        {
            get
            {
                if (conn == null)
                {
                    conn = new NpgsqlConnection(dortenor.ControlBase.define_db2().conn_string);
                    conn.Open();
                }
                var users = new List<CustomUser>();
                using (var cmd = new NpgsqlCommand(@"select u.id::text, u.username, u.pw, b.comp_id::text, u.br_id::text, u.email, coalesce(u.email_confirmed,0)=1,
                    u.phone, coalesce(u.phone_confirmed,0)=1, u.security_stamp from users u left join branches b on b.id = u.br_id", conn))
                using (var r = cmd.ExecuteReader())
                    while (r.Read())
                        users.Add(new CustomUser { Id = r.GetString(0), UserName = r.IsDBNull(1) ? null : r.GetString(1), pw = r.IsDBNull(2) ? null : r.GetString(2), comp_id = r.IsDBNull(3) ? null : r.GetString(3), br_id = r.IsDBNull(4) ? null : r.GetString(4),
                            Email = r.IsDBNull(5) ? null : r.GetString(5), EmailConfirmed = r.GetBoolean(6), PhoneNumber = r.IsDBNull(7) ? null : r.GetString(7), PhoneNumberConfirmed = r.GetBoolean(8), SecurityStamp = r.IsDBNull(9) ? null : r.GetString(9) });
                return users.AsQueryable();
            }
        }

        public void Dispose()
        {
            if (conn != null) conn.Dispose();
        }
    }
}

namespace System.Data.Entity
{
    // Stands in for Entity Framework 6's QueryableExtensions.FirstOrDefaultAsync (EF is not used: its Npgsql provider is not served).
    internal static class QueryableExtensions
    {
        public static Task<T> FirstOrDefaultAsync<T>(this IQueryable<T> source)
        {
            return Task.FromResult(source.FirstOrDefault());
        }
    }
}
