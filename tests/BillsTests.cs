using System;
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;
using Xunit;

namespace Tests
{
    // Bills, offers, thermal/e-invoice downloads, product design and production (issue 14), through the
    // started program as the seeded admin.
    public class BillsTests
    {
        static Dictionary<string, string> Inputs(string html)
        {
            var d = new Dictionary<string, string>();
            foreach (Match m in Regex.Matches(html, "<input[^>]*>"))
            {
                var n = Regex.Match(m.Value, "name=\"([^\"]+)\"");
                if (!n.Success || Regex.IsMatch(m.Value, "type=\"(submit|button|image)\"")) continue;
                var v = Regex.Match(m.Value, "value=\"([^\"]*)\"");
                d[System.Net.WebUtility.HtmlDecode(n.Groups[1].Value)] = v.Success ? System.Net.WebUtility.HtmlDecode(v.Groups[1].Value) : "";
            }
            foreach (Match m in Regex.Matches(html, "<select name=\"([^\"]+)\""))
                if (!d.ContainsKey(m.Groups[1].Value)) d[m.Groups[1].Value] = "";
            return d;
        }

        static string Name(Dictionary<string, string> f, string id) =>
            f.Keys.First(k => k == id || k.EndsWith("$" + id));

        static string Owner(Dictionary<string, string> f, string id) =>
            f.Keys.Where(k => k.EndsWith("$" + id) || k.Contains("$" + id + "$"))
                  .Select(k => k.Substring(0, k.IndexOf("$" + id) + id.Length + 1)).First();

        // UniqueID of a control that posts nothing itself, from a posted sibling's name.
        static string Sibling(Dictionary<string, string> f, string posted, string id)
        {
            string n = Name(f, posted);
            return n.Substring(0, n.Length - posted.Length) + id;
        }

        static string Callback(Site s, string path, Dictionary<string, string> f, string target, string param, Dictionary<string, string> set = null)
        {
            var post = new Dictionary<string, string>(f);
            if (set != null) foreach (var kv in set) post[Name(f, kv.Key)] = kv.Value;
            post["__CALLBACKID"] = target;
            post["__CALLBACKPARAM"] = param;
            return s.Post(path, post);
        }

        static void Login(Site s)
        {
            string html = s.Get("/Account/Login.aspx");
            var f = Inputs(html);
            f[Name(f, "tbUserName")] = "admin";
            f[Name(f, "tbPassword")] = "admin";
            f[Regex.Match(html, "name=\"([^\"]*btnLogin)\"").Groups[1].Value] = "login";
            s.Post("/Account/Login.aspx", f);
        }

        // An item sold by the piece (unit 1).
        static string Item(string name)
        {
            string id = Site.Scalar($"insert into items(name,comp_id,item_type_id,unit_id) values('{name}',1,1,1) returning id").ToString();
            Site.Scalar($"insert into unit_item(item_id,unit_id,u_val) values({id},1,1)");
            return id;
        }

        static string Line(string item, int qty, int price, string tax = "0") =>
            $"{{\"item_id\":{item},\"unit_id\":\"حبة\",\"qty\":{qty},\"item_price\":{price},\"tax_id\":{tax}}}";

        static bool IsPdf(Site s, string path)
        {
            var r = s.Http.GetAsync(Site.Root + path).Result.Content.ReadAsByteArrayAsync().Result;
            return r.Length > 4 && System.Text.Encoding.ASCII.GetString(r, 0, 4) == "%PDF";
        }

        [Fact]
        public void Offer_saved_listed_and_printed()
        {
            string tag = Guid.NewGuid().ToString("N").Substring(0, 8);
            string a = Item("صنف عرض " + tag), b = Item("صنف آخر " + tag);
            using (var s = new Site())
            {
                Login(s);
                s.Get("/pages/report_offer.aspx?t=8");
                const string page = "/pages/add_offer.aspx?t=8&id=0";
                var f = Inputs(s.Get(page));
                Callback(s, page, f, Owner(f, "ASPxGridView1"), "BATCH|{\"insert\":[" + Line(a, 2, 50) + "," + Line(b, 1, 30) + "]}");
                Callback(s, page, f, Sibling(f, "h_comp_id", "ASPxCallbackPanel1"), "1", new Dictionary<string, string> { ["remarks"] = "عرض " + tag, ["cus_name"] = "عميل " + tag });
                string id = Site.Scalar($"select id from bills2 where remarks='عرض {tag}' and tr_type=8").ToString();
                Assert.Equal(130m, Site.Scalar($"select amount from bills2 where id={id}"));
                Assert.Equal(2L, Site.Scalar($"select count(*) from bill_transactions2 where bill_id={id}"));
                Assert.Contains("عميل " + tag, s.Get("/pages/report_offer.aspx?t=8"));
                Assert.True(IsPdf(s, "/pages/print_offer.aspx"));
            }
        }
    }
}
