using System;
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;
using Xunit;

namespace Tests
{
    // Stores, stock transfers, adjustments, issues, stocktakes and item balances (issue 12), through
    // the started program as the seeded admin.
    public class StockTests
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
            return d;
        }

        static string Name(Dictionary<string, string> f, string id) =>
            f.Keys.First(k => k == id || k.EndsWith("$" + id));

        // UniqueID of a control from the posted names of the controls it holds (or the one it is).
        static string Owner(Dictionary<string, string> f, string id) =>
            f.Keys.Where(k => k.EndsWith("$" + id) || k.Contains("$" + id + "$"))
                  .Select(k => k.Substring(0, k.IndexOf("$" + id) + id.Length + 1)).First();

        // A client callback; the answer's JSON envelope is returned decoded (Arabic text readable).
        static string Callback(Site s, string path, Dictionary<string, string> f, string target, string param, Dictionary<string, string> set = null)
        {
            var post = new Dictionary<string, string>(f);
            if (set != null) foreach (var kv in set) post[Name(f, kv.Key)] = kv.Value;
            post["__CALLBACKID"] = target;
            post["__CALLBACKPARAM"] = param;
            return Regex.Unescape(s.Post(path, post));
        }

        static void Login(Site s)
        {
            var f = Inputs(s.Get("/Account/Login.aspx"));
            f[Name(f, "tbUserName")] = "admin";
            f[Name(f, "tbPassword")] = "admin";
            f["__EVENTTARGET"] = Name(f, "tbUserName").Replace("tbUserName", "btnLogin");
            s.Post("/Account/Login.aspx", f);
        }

        [Fact]
        public void Store_added_through_the_stores_grid()
        {
            string tag = Guid.NewGuid().ToString("N").Substring(0, 8);
            using (var s = new Site())
            {
                Login(s);
                const string page = "/pages/add_stock.aspx";
                var f = Inputs(s.Get(page));
                string answer = Callback(s, page, f, Owner(f, "ASPxGridView1"),
                    "INSERT|{\"name\":\"مخزن " + tag + "\",\"address\":\"شارع 1\",\"gsm\":\"0500\",\"p_br_id2\":1}");
                Assert.Equal(1, Site.Scalar($"select is_active from branches where name='مخزن {tag}' and comp_id=1"));
                Assert.Contains("مخزن " + tag, answer);
            }
        }

        [Fact]
        public void Transfer_list_shows_and_deletes_its_documents()
        {
            int no = new Random().Next(100000, 999999);
            object id = Site.Scalar("select coalesce(max(id),0)+1 from bills");
            Site.Scalar($"insert into bills(id,tr_type,bill_type,br_id,to_br_id,comp_id,user_id,r_user_id,curr_id,date_,amount,bill_no2) values({id},3,1,1,1,1,1,1,0,current_date,0,{no})");
            using (var s = new Site())
            {
                Login(s);
                const string page = "/pages/report_move.aspx";
                string html = s.Get(page);
                Assert.Contains(no.ToString(), html);
                var f = Inputs(html);
                Callback(s, page, f, Owner(f, "ASPxGridView1"), "DELETE|" + id + "|3");
                Assert.Equal(0L, Site.Scalar($"select count(*) from bills where id={id}"));
            }
        }
    }
}
