using System;
using System.Collections.Generic;
using System.Net;
using System.Net.Http;
using System.Text.RegularExpressions;
using System.Linq;
using Npgsql;

namespace Tests
{
    // A browser session against the started program (build/start.sh): cookies kept, forms posted
    // with the page's own hidden fields.
    public class Site : IDisposable
    {
        // The port is the database name (8085 unless SECURITY_PORT says another, as build/start.sh reads it).
        public static readonly string Port = System.Environment.GetEnvironmentVariable("SECURITY_PORT") ?? "8085";
        public static readonly string Root = "http://127.0.0.1:" + Port;
        public static readonly string Db = "Server=127.0.0.1;Database=" + Port + ";User Id=dortenor;Password=dortenor;";
        public readonly CookieContainer Cookies = new CookieContainer();
        public readonly HttpClient Http;
        public HttpResponseMessage Last;

        public Site()
        {
            Http = new HttpClient(new HttpClientHandler { CookieContainer = Cookies, AllowAutoRedirect = true });
            Http.Timeout = TimeSpan.FromSeconds(120);
        }

        public string Get(string path)
        {
            Last = Http.GetAsync(Root + path).Result;
            return Last.Content.ReadAsStringAsync().Result;
        }

        public string Post(string path, IDictionary<string, string> fields)
        {
            Last = Http.PostAsync(Root + path, new FormUrlEncodedContent(fields)).Result;
            return Last.Content.ReadAsStringAsync().Result;
        }

        // The fields a browser posts from a page: its inputs (not buttons; check boxes and radios
        // only when checked) and the selected option of each select.
        public static Dictionary<string, string> Inputs(string html)
        {
            var d = new Dictionary<string, string>();
            foreach (Match m in Regex.Matches(html, "<input[^>]*>"))
            {
                var n = Regex.Match(m.Value, "name=\"([^\"]+)\"");
                if (!n.Success || Regex.IsMatch(m.Value, "type=\"(submit|button|image)\"")) continue;
                if (Regex.IsMatch(m.Value, "type=\"(radio|checkbox)\"") && !m.Value.Contains("checked")) continue;
                var v = Regex.Match(m.Value, "value=\"([^\"]*)\"");
                d[WebUtility.HtmlDecode(n.Groups[1].Value)] = v.Success ? WebUtility.HtmlDecode(v.Groups[1].Value) : "";
            }
            foreach (Match m in Regex.Matches(html, "<select[^>]*name=\"([^\"]+)\"[^>]*>(.*?)</select>", RegexOptions.Singleline))
            {
                var v = Regex.Match(m.Groups[2].Value, "<option[^>]*selected[^>]*value=\"([^\"]*)\"|<option[^>]*value=\"([^\"]*)\"[^>]*selected");
                d[WebUtility.HtmlDecode(m.Groups[1].Value)] = WebUtility.HtmlDecode(v.Groups[1].Value + v.Groups[2].Value);
            }
            return d;
        }

        // The posted name of a control, by its ID.
        public static string Name(Dictionary<string, string> f, string id) =>
            f.Keys.First(k => k == id || k.EndsWith("$" + id));

        // UniqueID of a control from the posted names of the controls it holds (or the one it is).
        public static string Owner(Dictionary<string, string> f, string id) =>
            f.Keys.Where(k => k.EndsWith("$" + id) || k.Contains("$" + id + "$"))
                  .Select(k => k.Substring(0, k.IndexOf("$" + id) + id.Length + 1)).First();

        // UniqueID of a control that posts nothing itself (a callback panel), beside a posted one.
        public static string Beside(Dictionary<string, string> f, string posted, string id)
        {
            string n = Name(f, posted);
            return n.Substring(0, n.Length - posted.Length) + id;
        }

        // A client callback to target, with the page's fields and the given editor values (by ID).
        public string Callback(string path, Dictionary<string, string> f, string target, string param, Dictionary<string, string> set = null)
        {
            var post = new Dictionary<string, string>(f);
            if (set != null) foreach (var kv in set) post[Name(f, kv.Key)] = kv.Value;
            post["__CALLBACKID"] = target;
            post["__CALLBACKPARAM"] = param;
            return Post(path, post);
        }

        // Logs in through the login page, as the seeded administrator unless told otherwise.
        public void LogIn(string user = "admin", string password = "admin")
        {
            var f = Inputs(Get("/Account/Login.aspx"));
            f[f.Keys.First(k => k.EndsWith("$tbUserName"))] = user;
            f[f.Keys.First(k => k.EndsWith("$tbPassword"))] = password;
            f["ctl00$MainContent$btnLogin"] = "";
            Post("/Account/Login.aspx", f);
        }

        public static object Scalar(string sql)
        {
            using (var c = new NpgsqlConnection(Db))
            {
                c.Open();
                using (var cmd = new NpgsqlCommand(sql, c)) return cmd.ExecuteScalar();
            }
        }

        public void Dispose() { Http.Dispose(); }
    }
}
