using System;
using System.Collections.Generic;
using System.Net;
using System.Net.Http;
using System.Text.RegularExpressions;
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
