using System.Web.Http;

namespace DortenorWA.OLD_App_Code
{
    public static class WebApiConfig
    {
        public static string user_id = "";
        public static System.Data.DataTable pages_dt = null;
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
    }
}
