using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Net;
using System.Net.Http;
using System.Text;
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

        public string Post(string path, IDictionary<string, string> fields) => Send(path, new FormUrlEncodedContent(fields));

        // A page method (PageMethods) called with its JSON arguments.
        public string Method(string path, string json) => Send(path, new StringContent(json, Encoding.UTF8, "application/json"));

        // The import page posted back with a one-sheet .xlsx of the rows (under a caption row) in its upload
        // control, then its grid told the upload is done ("CUSTOM|1"); answers the grid.
        public string Import(string path, params string[][] rows)
        {
            var sheet = new StringBuilder("<?xml version=\"1.0\" encoding=\"UTF-8\"?><worksheet xmlns=\"http://schemas.openxmlformats.org/spreadsheetml/2006/main\"><sheetData>");
            var all = new List<string[]> { rows[0].Select((_, c) => "c" + c).ToArray() }; all.AddRange(rows);
            for (int r = 0; r < all.Count; r++)
            {
                sheet.Append("<row r=\"" + (r + 1) + "\">");
                for (int c = 0; c < all[r].Length; c++)
                    sheet.Append("<c r=\"" + (char)('A' + c) + (r + 1) + "\" t=\"inlineStr\"><is><t>" + System.Security.SecurityElement.Escape(all[r][c]) + "</t></is></c>");
                sheet.Append("</row>");
            }
            sheet.Append("</sheetData></worksheet>");
            var parts = new Dictionary<string, string>
            {
                ["[Content_Types].xml"] = "<?xml version=\"1.0\" encoding=\"UTF-8\"?><Types xmlns=\"http://schemas.openxmlformats.org/package/2006/content-types\"><Default Extension=\"rels\" ContentType=\"application/vnd.openxmlformats-package.relationships+xml\"/><Default Extension=\"xml\" ContentType=\"application/xml\"/><Override PartName=\"/xl/workbook.xml\" ContentType=\"application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml\"/><Override PartName=\"/xl/worksheets/sheet1.xml\" ContentType=\"application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml\"/></Types>",
                ["_rels/.rels"] = "<?xml version=\"1.0\" encoding=\"UTF-8\"?><Relationships xmlns=\"http://schemas.openxmlformats.org/package/2006/relationships\"><Relationship Id=\"rId1\" Type=\"http://schemas.openxmlformats.org/officeDocument/2006/relationships/officeDocument\" Target=\"xl/workbook.xml\"/></Relationships>",
                ["xl/workbook.xml"] = "<?xml version=\"1.0\" encoding=\"UTF-8\"?><workbook xmlns=\"http://schemas.openxmlformats.org/spreadsheetml/2006/main\" xmlns:r=\"http://schemas.openxmlformats.org/officeDocument/2006/relationships\"><sheets><sheet name=\"S\" sheetId=\"1\" r:id=\"rId1\"/></sheets></workbook>",
                ["xl/_rels/workbook.xml.rels"] = "<?xml version=\"1.0\" encoding=\"UTF-8\"?><Relationships xmlns=\"http://schemas.openxmlformats.org/package/2006/relationships\"><Relationship Id=\"rId1\" Type=\"http://schemas.openxmlformats.org/officeDocument/2006/relationships/worksheet\" Target=\"worksheets/sheet1.xml\"/></Relationships>",
                ["xl/worksheets/sheet1.xml"] = sheet.ToString(),
            };
            var ms = new MemoryStream();
            using (var z = new ZipArchive(ms, ZipArchiveMode.Create, true))
                foreach (var p in parts)
                    using (var w = new StreamWriter(z.CreateEntry(p.Key).Open(), new UTF8Encoding(false))) w.Write(p.Value);
            var f = Inputs(Get(path));
            string name = Name(f, "ASPxUploadControl2");
            f.Remove(name);
            var content = new MultipartFormDataContent();
            foreach (var kv in f) content.Add(new StringContent(kv.Value), kv.Key);
            content.Add(new ByteArrayContent(ms.ToArray()), name, "import.xlsx");
            f = Inputs(Send(path, content));
            return Callback(path, f, Owner(f, "ASPxGridView1"), "CUSTOM|1");
        }

        string Send(string path, HttpContent content)
        {
            Last = Http.PostAsync(Root + path, content).Result;
            return Last.Content.ReadAsStringAsync().Result;
        }

        // The path the last answer came from (after redirects), and whether the log-in cookie is held.
        public string Path => Last.RequestMessage.RequestUri.AbsolutePath;
        public bool SignedIn => Cookies.GetCookies(new Uri(Root))[".AspNet.ApplicationCookie"] != null;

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

        // A grid's posted state with the given row focused.
        public static string Focus(object row) => "{\"f\":" + row + ",\"p\":0,\"s\":[],\"n\":false,\"e\":null}";

        // The page posted back as its button (by ID) posts it, with the given editor values (by ID).
        public string Submit(string path, string html, string button, params (string id, string value)[] values)
        {
            var f = Inputs(html);
            foreach (var v in values) f[Name(f, v.id)] = v.value;
            var b = Regex.Match(html, "name=\"([^\"]*\\$" + button + ")\"");
            f["__EVENTTARGET"] = b.Success ? b.Groups[1].Value : Beside(f, values[0].id, button);
            f["__EVENTARGUMENT"] = "";
            return Post(path, f);
        }

        // Logs in through the login page, as the seeded administrator unless told otherwise; answers the page landed on.
        public string LogIn(string user = "admin", string password = "admin") =>
            Submit("/Account/Login.aspx", Get("/Account/Login.aspx"), "btnLogin", ("tbUserName", user), ("tbPassword", password));

        public static Site LoggedIn(string user = "admin", string password = "admin")
        {
            var s = new Site();
            s.LogIn(user, password);
            return s;
        }

        public static object Scalar(string sql)
        {
            using (var c = new NpgsqlConnection(Db))
            {
                c.Open();
                using (var cmd = new NpgsqlCommand(sql, c)) return cmd.ExecuteScalar();
            }
        }

        public static int Int(string sql) => Convert.ToInt32(Scalar(sql));

        public static string Tag() => Guid.NewGuid().ToString("N").Substring(0, 8);

        // An account under the given node of the chart (the customers' node unless told otherwise).
        public static string Account(string name, int node = 123) =>
            Scalar($"insert into customers(name,acc_p_id,acc_no,comp_id) values('{name}',{node},get_acc_no({node},1),1) returning id").ToString();

        // An item counted by the piece (unit 1) in the seeded group.
        public static string Item(string name)
        {
            string id = Scalar($"insert into items(name,comp_id,is_active,item_type_id,unit_id) values('{name}',1,1,1,1) returning id").ToString();
            Scalar($"insert into unit_item(item_id,unit_id,u_val) values({id},1,1)");
            return id;
        }

        // An entry form's item line (unit حبة).
        public static string Line(object item, int qty, int price = 5, object tax = null) =>
            $"{{\"item_id\":{item},\"unit_id\":\"حبة\",\"qty\":{qty},\"item_price\":{price},\"tax_id\":{tax ?? 0}}}";

        public void Dispose() { Http.Dispose(); }
    }
}
