/*
 * Sets up application-wide ASP.NET events for the DortenorWA site. At start it sends DevExpress
 * callback errors to the shared error handler, registers script and style bundles and configures
 * Web API. After handler mapping it swaps the Web API controller handler for a session-aware one.
 * Each new session stores its id, port, database server and round, and each request builds a
 * DB.fun whose database name comes from the request port, using the same rule as get_conn_string.
 */
namespace ASP {
    using System;
    using System.Configuration;
    using System.Web;
    using System.Web.Optimization;
    using System.Web.Http;
    using DortenorWA;
    using DevExpress.Web;
    
    
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class global_asax : global::System.Web.HttpApplication {
        
        /// <summary>
        /// Static, so it is shared by every application instance; the first constructor call sets
        /// it to true.
        /// </summary>
        private static bool __initialized;
        
        protected global::System.Web.Profile.DefaultProfile Profile {
            get {
                // The explicit cast throws InvalidCastException if the configured profile is not a
                // DefaultProfile.
                return ((global::System.Web.Profile.DefaultProfile)(this.Context.Profile));
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public global_asax() {
            if ((global::ASP.global_asax.__initialized == false)) {
                global::ASP.global_asax.__initialized = true;
            }
        }
        
        private void Application_Start(object sender, System.EventArgs e) {
            // DevExpress callback failures are handled by the same method as ordinary request
            // errors.
            DevExpress.Web.ASPxWebControl.CallbackError += new System.EventHandler(Application_Error);

            BundleConfig.RegisterBundles(BundleTable.Bundles);

            // Set after registration, so bundles are served combined and minified.
            BundleTable.EnableOptimizations = true;
            GlobalConfiguration.Configure(DortenorWA.OLD_App_Code.WebApiConfig.Register);
        }
        
        // The api controllers read the login state from the session (WebApiConfig), which Mono gives
        // only to a handler that asks for it.
        protected void Application_PostMapRequestHandler(object sender, System.EventArgs e) {
            // Only Web API controller handlers are replaced; pages and other handlers keep what
            // routing mapped.
            if (Context.Handler is System.Web.Http.WebHost.HttpControllerHandler) Context.Handler = new DortenorWA.OLD_App_Code.WebApiConfig.SessionHandler(Request.RequestContext.RouteData);
        }
        
        private void Application_End(object sender, System.EventArgs e) {
        }
        
        private void Application_Error(object sender, System.EventArgs e) {
            System.Web.HttpServerUtility objErr = System.Web.HttpContext.Current.Server;
            Exception exc = objErr.GetLastError();

            // Handle specific exception.
            if (exc is HttpUnhandledException)
            {
                // Page failures reach this handler wrapped in HttpUnhandledException, and
                // InnerException holds the exception that was actually thrown.
                exc = exc.InnerException;
            }
        }
        
        private void Session_Start(object sender, System.EventArgs e) {
            Session["session_id"] = Session.SessionID;
            // This is the same port that get_db_name uses to pick the database.
            Session["port"] = Request.Url.Port;           
            string server = "";
            server = DB.fun.get_web_conf3("db_ip");
            Session["server"] = server;
            Session["round"] = DB.fun.get_web_conf2("round");
            // 1440 minutes is 24 hours.
            Session.Timeout = 1440; // 1440 minutes
        }
        
        private void Session_End(object sender, System.EventArgs e) {
        }
        
        protected void Application_PreRequestHandlerExecute(object sender, System.EventArgs e) {
            DB.fun db2 = new DB.fun();

            // Both the database name and the connection string depend on the request port, so
            // different ports can read different databases.
            db2.db_ = get_db_name();
            db2.conn_string = get_conn_string();
            string app_theme = db2.get_sys_conf("23");
            // "purple" is used when the configuration lookup returns null.
            if (app_theme == null) app_theme = "purple";
        }
        
        private void AddToLog(string message, string stackTrace) {
            System.Text.StringBuilder logFile = new System.Text.StringBuilder();

            logFile.AppendLine(DateTime.Now.ToLocalTime().ToString());
            logFile.AppendLine(message);
            logFile.AppendLine();
            logFile.AppendLine("Source File: " + HttpContext.Current.Request.RawUrl);
            logFile.AppendLine();
            logFile.AppendLine("Stack Trace: ");
            logFile.AppendLine(stackTrace);

            // Writes a line of 150 dashes between log entries.
            for (int i = 0; i < 150; i++)
                logFile.Append("-");
            logFile.AppendLine();

            HttpContext context = HttpContext.Current;
            // The session value is an object, so += does string concatenation; a missing "Log"
            // entry counts as empty and starts the log.
            context.Session["Log"] += logFile.ToString();
            logFile.AppendLine();  
        }
        
        public string get_conn_string() {
            string connection_string;
            string server;
            string db;

            connection_string = DB.fun.db_conn;
            server = DB.fun.get_web_conf3("db_ip");
            db = get_db_name();

            // Placeholder {0} gets the server and {1} gets the database name.
            connection_string = string.Format(connection_string, server, db);

            return connection_string;  
        }
        
        public string get_db_name() {
            // On ports 80 and 443 this configured value is returned as the database name.
            string db_name = System.Configuration.ConfigurationManager.ConnectionStrings["ConnectionString"].ConnectionString;
            int port = Request.Url.Port;
            // For example, a request on port 8081 returns "8081", while ports 80 and 443 keep the
            // configured value.
            switch (port)
            {
                case 80:
                    break;
                case 443:
                    break;
                default:
                    db_name = port.ToString();
                    break;
            }

            return db_name;  
        }
    }
}

namespace __ASP {
    /// <summary>
    ///FastObjectFactory_app_global_asax 類別。
    ///</summary>
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    internal class FastObjectFactory_app_global_asax {
        
        /// <summary>
        /// The private constructor means the type is only reached through its static method.
        /// </summary>
        private FastObjectFactory_app_global_asax() {
        }
        
        /// <summary>
        ///看來 make_instance.AspNetCompilerModule
        ///需要使用這個方法。
        ///</summary>
        private static object Create_ASP_global_asax() {
            // Each call returns a new application instance.
            return new ASP.global_asax();
        }
    }
}
