// Strongly-typed access to App_GlobalResources/Resource.resx (as Visual Studio generates it, compact).
// The .resx is embedded as "Resources.Resource.resources".
using System.Globalization;
using System.Resources;
using System.Web.Compilation;

namespace Resources {
    public class Resource {
        static ResourceManager resourceMan;

        public static ResourceManager ResourceManager {
            get { return resourceMan ?? (resourceMan = new ResourceManager("Resources.Resource", typeof(Resource).Assembly)); }
        }

        public static CultureInfo Culture { get; set; }

        public static string total { get { return ResourceManager.GetString("total", Culture); } }
        public static string tax { get { return ResourceManager.GetString("tax", Culture); } }
        public static string discount { get { return ResourceManager.GetString("discount", Culture); } }
        public static string other_cost { get { return ResourceManager.GetString("other_cost", Culture); } }
        public static string net { get { return ResourceManager.GetString("net", Culture); } }
        public static string shortcuts2 { get { return ResourceManager.GetString("shortcuts2", Culture); } }
        public static string password { get { return ResourceManager.GetString("password", Culture); } }
        public static string change_pw { get { return ResourceManager.GetString("change_pw", Culture); } }
        public static string login { get { return ResourceManager.GetString("login", Culture); } }
        public static string success_pw { get { return ResourceManager.GetString("success_pw", Culture); } }
        public static string save_gv { get { return ResourceManager.GetString("save_gv", Culture); } }
        public static string cancel_gv { get { return ResourceManager.GetString("cancel_gv", Culture); } }
        public static string new_gv { get { return ResourceManager.GetString("new_gv", Culture); } }
        public static string edit_gv { get { return ResourceManager.GetString("edit_gv", Culture); } }
        public static string side_menu { get { return ResourceManager.GetString("side_menu", Culture); } }
        public static string top_menu { get { return ResourceManager.GetString("top_menu", Culture); } }
        public static string change { get { return ResourceManager.GetString("change", Culture); } }
        public static string user_name { get { return ResourceManager.GetString("user_name", Culture); } }
        public static string confirm_pw { get { return ResourceManager.GetString("confirm_pw", Culture); } }
        public static string new_pw { get { return ResourceManager.GetString("new_pw", Culture); } }
        public static string old_pw { get { return ResourceManager.GetString("old_pw", Culture); } }
    }

    // Serves GetGlobalResourceObject("Resource", key) from the same resources
    // (web.config: <globalization resourceProviderFactoryType="Resources.ResourceProviderFactory, DortenorWA" />).
    public class ResourceProviderFactory : System.Web.Compilation.ResourceProviderFactory {
        public override IResourceProvider CreateGlobalResourceProvider(string classKey) { return new Provider(); }
        public override IResourceProvider CreateLocalResourceProvider(string virtualPath) { return new Provider(); }

        class Provider : IResourceProvider {
            public object GetObject(string resourceKey, CultureInfo culture) { return Resource.ResourceManager.GetObject(resourceKey, culture); }
            public IResourceReader ResourceReader { get { return null; } }
        }
    }
}
