/*
 * Defines the ASP.NET Identity user type, keyed by a string Id, and the user and sign-in managers
 * built on it. CustomUserManager.Create pairs a manager with a new CustomUserStore.
 * CustomSignInManager.Create takes the user manager already registered in the OWIN context, plus
 * that context's authentication manager, so the user manager has to be registered in the context
 * before the sign-in factory runs.
 */
using System.Web;
using Microsoft.AspNet.Identity;
using Microsoft.AspNet.Identity.Owin;
using Microsoft.Owin;

public class CustomUser : IUser<string>
{
    public string Id { get; set; }
    public string UserName { get; set; }
    /// <summary>
    /// Holds the stored password hash; the store's SetPasswordHashAsync and GetPasswordHashAsync
    /// read and write this property.
    /// </summary>
    public string pw { get; set; }
    public string comp_id { get; set; }
    public string br_id { get; set; }
    public string Email { get; set; }
    public bool EmailConfirmed { get; set; }
    public string PhoneNumber { get; set; }
    public bool PhoneNumberConfirmed { get; set; }
    public string SecurityStamp { get; set; }
}


public class CustomUserManager : UserManager<CustomUser>
{
    // constructor
    public CustomUserManager(IUserStore<CustomUser> store)
        : base(store)
    {

    }

  

    //  implement the UserManager Create static function
    public static CustomUserManager Create()
    {
        // Each call builds a fresh store, and with it a fresh database context, which the manager
        // disposes when it is disposed itself.
        var manager = new CustomUserManager(new CustomUserStore());
        return manager;
    }

    /// <summary>
    /// Gives true for any userId without asking the store, unlike the store's HasPasswordAsync,
    /// which tests pw for null.
    /// </summary>
    public bool HasPassword(string userId)
    {
        return true;
    }
}

public class CustomSignInManager : SignInManager<CustomUser, string>
{
    public CustomSignInManager(CustomUserManager userManager, Microsoft.Owin.Security.IAuthenticationManager authenticationManager) :
        base(userManager, authenticationManager)
    { }

    public static CustomSignInManager Create(IdentityFactoryOptions<CustomSignInManager> options,
            IOwinContext context)
    {
        return new CustomSignInManager(context.GetUserManager<CustomUserManager>(), context.Authentication);
    }
}
