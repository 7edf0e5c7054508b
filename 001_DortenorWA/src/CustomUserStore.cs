using System.Threading.Tasks;
using System.Data.Entity;
using System.Linq;
using Microsoft.AspNet.Identity;
using System;
using System.Web;
using Dortenor;



public class CustomUserStore
: IUserStore<CustomUser>, IUserStore<CustomUser, string>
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
        throw new NotImplementedException();
    }

    public Task DeleteAsync(CustomUser user)
    {
        throw new NotImplementedException();
    }
}
