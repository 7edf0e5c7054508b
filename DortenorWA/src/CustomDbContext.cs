using System;
using System.Collections.Generic;
using System.Linq;
using System.Threading.Tasks;
using System.Data;

namespace Dortenor
{
    // CustomUserStore's user source: the users table (company = comp_id of the user's branch), read through DB.fun.
    public class CustomDbContext : IDisposable
    {
        public IQueryable<CustomUser> CustomUsers
        {
            get
            {
                return dortenor.ControlBase.define_db2().query(@"select u.id::text, u.username, u.pw, b.comp_id::text, u.br_id::text, u.email, coalesce(u.email_confirmed,0)=1,
                    u.phone, coalesce(u.phone_confirmed,0)=1, u.security_stamp from users u left join branches b on b.id = u.br_id").Rows.Cast<DataRow>()
                    .Select(r => new CustomUser { Id = (string)r[0], UserName = r[1] as string, pw = r[2] as string, comp_id = r[3] as string, br_id = r[4] as string,
                        Email = r[5] as string, EmailConfirmed = (bool)r[6], PhoneNumber = r[7] as string, PhoneNumberConfirmed = (bool)r[8], SecurityStamp = r[9] as string })
                    .ToList().AsQueryable();
            }
        }

        public void Dispose()
        {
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
