using Microsoft.AspNet.Identity;
using Microsoft.AspNet.Identity.Owin;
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
            app.CreatePerOwinContext<CustomUserManager>((options, context) =>
            {
                // Passwords are stored as md5 (as the users screen writes them); user names may be Arabic.
                CustomUserManager manager = CustomUserManager.Create();
                manager.PasswordHasher = new CustomUserStore.Md5Hasher();
                manager.UserValidator = new UserValidator<CustomUser>(manager) { AllowOnlyAlphanumericUserNames = false };
                // Confirmation and password-reset codes of the account pages; messages are recorded (stubs/Messaging).
                manager.UserTokenProvider = new DataProtectorTokenProvider<CustomUser>(options.DataProtectionProvider.Create("ASP.NET Identity"));
                manager.RegisterTwoFactorProvider("Phone Code", new PhoneNumberTokenProvider<CustomUser> { MessageFormat = "Your security code is {0}" });
                manager.RegisterTwoFactorProvider("Email Code", new EmailTokenProvider<CustomUser> { Subject = "Security Code", BodyFormat = "Your security code is {0}" });
                manager.EmailService = new RecordedMessageService("email");
                manager.SmsService = new RecordedMessageService("sms");
                return manager;
            });
            app.CreatePerOwinContext<CustomSignInManager>(CustomSignInManager.Create);
            app.UseCookieAuthentication(new CookieAuthenticationOptions { AuthenticationType = DefaultAuthenticationTypes.ApplicationCookie });
            app.UseTwoFactorSignInCookie(DefaultAuthenticationTypes.TwoFactorCookie, System.TimeSpan.FromMinutes(5));
            app.UseStageMarker(PipelineStage.Authenticate);
        }
    }
}
