using Microsoft.AspNet.Identity;
using Microsoft.Owin;
using Microsoft.Owin.Extensions;
using Microsoft.Owin.Security.Cookies;
using Owin;

[assembly: OwinStartup(typeof(DortenorWA.Startup))]

namespace DortenorWA
{
    // OWIN start: the identity classes per request and the "ApplicationCookie" sign-in cookie.
    public class Startup
    {
        public void Configuration(IAppBuilder app)
        {
            app.CreatePerOwinContext<CustomUserManager>(() =>
            {
                // Passwords are stored as md5 (as the users screen writes them); user names may be Arabic.
                CustomUserManager manager = CustomUserManager.Create();
                manager.PasswordHasher = new CustomUserStore.Md5Hasher();
                manager.UserValidator = new UserValidator<CustomUser>(manager) { AllowOnlyAlphanumericUserNames = false };
                return manager;
            });
            app.CreatePerOwinContext<CustomSignInManager>(CustomSignInManager.Create);
            app.UseCookieAuthentication(new CookieAuthenticationOptions { AuthenticationType = DefaultAuthenticationTypes.ApplicationCookie });
            app.UseStageMarker(PipelineStage.Authenticate);
        }
    }
}
