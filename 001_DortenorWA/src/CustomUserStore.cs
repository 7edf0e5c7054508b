using System.Threading.Tasks;
using System.Data.Entity;
using System.Linq;
using Microsoft.AspNet.Identity;
using System;
using System.Web;
using Dortenor;



public class CustomUserStore
: IUserStore<CustomUser>, IUserStore<CustomUser, string>, IUserPasswordStore<CustomUser>
{
    CustomDbContext database;

    public CustomUserStore()
    {
        database = new CustomDbContext();
    }

    public void Dispose()
    {
        database.Dispose();
    }

    public Task CreateAsync(CustomUser user)
    {
        throw new NotImplementedException();
    }

    public async Task<CustomUser> FindByIdAsync(string userId)
    {
        return await database.CustomUsers.Where(c => c.Id == userId).FirstOrDefaultAsync<CustomUser>();
    }

    public async Task<CustomUser> FindByNameAsync(string userName)
    {
        return await database.CustomUsers.Where(c => c.UserName == userName).FirstOrDefaultAsync<CustomUser>();
    }

 

    public Task UpdateAsync(CustomUser user)
    {
        // Only the password is changed through the identity classes.
        using (var conn = new Npgsql.NpgsqlConnection(new DB.fun().get_conn_string()))
        using (var cmd = new Npgsql.NpgsqlCommand("update users set pw=@pw where id=@id::int", conn))
        {
            cmd.Parameters.AddWithValue("pw", user.pw);
            cmd.Parameters.AddWithValue("id", user.Id);
            conn.Open();
            cmd.ExecuteNonQuery();
        }
        return Task.FromResult(0);
    }

    public Task SetPasswordHashAsync(CustomUser user, string passwordHash) { user.pw = passwordHash; return Task.FromResult(0); }
    public Task<string> GetPasswordHashAsync(CustomUser user) { return Task.FromResult(user.pw); }
    public Task<bool> HasPasswordAsync(CustomUser user) { return Task.FromResult(user.pw != null); }

    // md5 as lower-case hex, the form PostgreSQL's md5() stores.
    public class Md5Hasher : IPasswordHasher
    {
        public string HashPassword(string password)
        {
            using (var md5 = System.Security.Cryptography.MD5.Create())
                return string.Concat(md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(password)).Select(b => b.ToString("x2")));
        }

        public PasswordVerificationResult VerifyHashedPassword(string hashedPassword, string providedPassword)
        {
            return string.Equals(hashedPassword, HashPassword(providedPassword), StringComparison.OrdinalIgnoreCase)
                ? PasswordVerificationResult.Success : PasswordVerificationResult.Failed;
        }
    }

    public Task DeleteAsync(CustomUser user)
    {
        throw new NotImplementedException();
    }
}
