using System.Web;
using System.Web.Http;

namespace DortenorWA.OLD_App_Code
{
    public static class WebApiConfig
    {
        // The logged-in user's id and pages, kept in the request's session (ASP.global_asax hands the
        // api routes to SessionHandler for it).
        public static string user_id { get { return (HttpContext.Current.Session?["user_id"] as string) ?? ""; } set { HttpContext.Current.Session["user_id"] = value; } }
        public static System.Data.DataTable pages_dt { get { return HttpContext.Current.Session?["pages"] as System.Data.DataTable; } set { HttpContext.Current.Session["pages"] = value; } }
        public static void Register(HttpConfiguration config)
        {
            // Web API routes
            config.MapHttpAttributeRoutes();   // bunu kapatinca api/items/get_items bulamiyor

            config.Routes.MapHttpRoute(
                name: "DefaultApi",
                routeTemplate: "api/{controller}/{action}/{id}",
                defaults: new { id = RouteParameter.Optional }
            );
        }

        public class SessionHandler : System.Web.Http.WebHost.HttpControllerHandler, System.Web.SessionState.IReadOnlySessionState
        {
            public SessionHandler(System.Web.Routing.RouteData routeData) : base(routeData) { }
        }
    }
}
