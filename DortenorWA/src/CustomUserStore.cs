/*
 * Backs ASP.NET Identity's user, password, e-mail, phone and security-stamp stores for CustomUser.
 * Lookups read through an entity context owned by the store, while create and update run direct
 * SQL against the users table, so the two meet only in that table. The Set and Get methods only
 * change or read the in-memory user; nothing is written until the manager calls UpdateAsync. The
 * nested Md5Hasher produces the hash format kept in pw.
 */
using System.Threading.Tasks;
using System.Data.Entity;
using System.Linq;
using Microsoft.AspNet.Identity;
using System;
using System.Web;
using Dortenor;



public class CustomUserStore
: IUserStore<CustomUser>, IUserStore<CustomUser, string>, IUserPasswordStore<CustomUser>,
  IUserEmailStore<CustomUser>, IUserPhoneNumberStore<CustomUser>, IUserSecurityStampStore<CustomUser>
{
    CustomDbContext database;

    public CustomUserStore()
    {
        database = new CustomDbContext();
    }

    public void Dispose()
    {
        // Disposes the context created in the constructor, so the store cannot be used afterwards.
        database.Dispose();
    }

    // A self-registered user (~/Account/Register.aspx): active, in the first active branch, with no
    // role until the administrator gives one on the users screen.
    public Task CreateAsync(CustomUser user)
    {
        // The insert returns the new id, and scalar's result is written onto the user, so later
        // calls on the same object see it. The name and username columns both take UserName.
        user.Id = new DB.fun().scalar(@"insert into users(name, username, pw, email, is_active, br_id, all_br, admin_br, email_confirmed, security_stamp)
              values (@username, @username, @pw, @email, 1, (select min(id) from branches where coalesce(is_active,1)=1), 0, 0, 0, @stamp) returning id",
            DB.fun.p("username", user.UserName), DB.fun.p("pw", user.pw), DB.fun.p("email", user.Email), DB.fun.p("stamp", user.SecurityStamp));
        return Task.FromResult(0);
    }

    public async Task<CustomUser> FindByIdAsync(string userId)
    {
        // Returns null when no row has that id, which Identity treats as "user not found".
        return await database.CustomUsers.Where(c => c.Id == userId).FirstOrDefaultAsync<CustomUser>();
    }

    public async Task<CustomUser> FindByNameAsync(string userName)
    {
        return await database.CustomUsers.Where(c => c.UserName == userName).FirstOrDefaultAsync<CustomUser>();
    }

 

    // What the identity classes change: the password, the e-mail, the phone, their confirmation and the stamp.
    public Task UpdateAsync(CustomUser user)
    {
        // Booleans are written as 1 or 0, and the string Id is cast with ::int, so an Id that is
        // not numeric makes the statement fail.
        new DB.fun().exec(new[] { @"update users set pw=@pw, email=@email, email_confirmed=@email_confirmed,
            phone=@phone, phone_confirmed=@phone_confirmed, security_stamp=@stamp where id=@id::int" },
            DB.fun.p("pw", user.pw), DB.fun.p("email", user.Email), DB.fun.p("email_confirmed", user.EmailConfirmed ? 1 : 0),
            DB.fun.p("phone", user.PhoneNumber), DB.fun.p("phone_confirmed", user.PhoneNumberConfirmed ? 1 : 0),
            DB.fun.p("stamp", user.SecurityStamp), DB.fun.p("id", user.Id));
        return Task.FromResult(0);
    }

    public Task SetEmailAsync(CustomUser user, string email) { user.Email = email; return Task.FromResult(0); }
    public Task<string> GetEmailAsync(CustomUser user) { return Task.FromResult(user.Email); }
    public Task<bool> GetEmailConfirmedAsync(CustomUser user) { return Task.FromResult(user.EmailConfirmed); }
    public Task SetEmailConfirmedAsync(CustomUser user, bool confirmed) { user.EmailConfirmed = confirmed; return Task.FromResult(0); }
    public Task<CustomUser> FindByEmailAsync(string email)
    {
        // Matches ignoring case and surrounding spaces, and skips rows with a null e-mail. A null
        // argument is compared as an empty string. When several rows match, the first one returned
        // is used, and the lookup runs synchronously before being wrapped in a task.
        return Task.FromResult(database.CustomUsers.FirstOrDefault(c => c.Email != null && string.Equals(c.Email.Trim(), (email ?? "").Trim(), StringComparison.OrdinalIgnoreCase)));
    }

    public Task SetPhoneNumberAsync(CustomUser user, string phoneNumber) { user.PhoneNumber = phoneNumber; return Task.FromResult(0); }
    public Task<string> GetPhoneNumberAsync(CustomUser user) { return Task.FromResult(user.PhoneNumber); }
    public Task<bool> GetPhoneNumberConfirmedAsync(CustomUser user) { return Task.FromResult(user.PhoneNumberConfirmed); }
    public Task SetPhoneNumberConfirmedAsync(CustomUser user, bool confirmed) { user.PhoneNumberConfirmed = confirmed; return Task.FromResult(0); }

    public Task SetSecurityStampAsync(CustomUser user, string stamp) { user.SecurityStamp = stamp; return Task.FromResult(0); }
    /// <summary>
    /// A missing stamp is reported as an empty string rather than null.
    /// </summary>
    public Task<string> GetSecurityStampAsync(CustomUser user) { return Task.FromResult(user.SecurityStamp ?? ""); }

    public Task SetPasswordHashAsync(CustomUser user, string passwordHash) { user.pw = passwordHash; return Task.FromResult(0); }
    public Task<string> GetPasswordHashAsync(CustomUser user) { return Task.FromResult(user.pw); }
    /// <summary>
    /// True for any stored value, including an empty string.
    /// </summary>
    public Task<bool> HasPasswordAsync(CustomUser user) { return Task.FromResult(user.pw != null); }

    // md5 as lower-case hex, the form PostgreSQL's md5() stores.
    public class Md5Hasher : IPasswordHasher
    {
        public string HashPassword(string password)
        {
            // The password's UTF-8 bytes are hashed, and each of the 16 digest bytes is written as
            // two lower-case hex digits, giving 32 characters.
            using (var md5 = System.Security.Cryptography.MD5.Create())
                return string.Concat(md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(password)).Select(b => b.ToString("x2")));
        }

        public PasswordVerificationResult VerifyHashedPassword(string hashedPassword, string providedPassword)
        {
            // Comparing without regard to case lets upper-case hex in the table match too. The
            // result is only ever Success or Failed, never SuccessRehashNeeded.
            return string.Equals(hashedPassword, HashPassword(providedPassword), StringComparison.OrdinalIgnoreCase)
                ? PasswordVerificationResult.Success : PasswordVerificationResult.Failed;
        }
    }

    public Task DeleteAsync(CustomUser user)
    {
        throw new NotImplementedException();
    }
}
