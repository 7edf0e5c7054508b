using System.Collections.Generic;
using System.Text.RegularExpressions;
using Xunit;

namespace Tests
{
    // The entry forms' quick-add pop-ups: add_account (with the page method its button calls) and
    // add_cash_account, through the started program as the seeded admin.
    public class PopupTests
    {
        [Fact]
        public void Account_added_from_popup_is_taken_by_the_daily_entry()
        {
            string tag = Site.Tag(), name = "حساب " + tag;
            using (var s = Site.LoggedIn())
            {
                const string page = "/pages/add_daily.aspx?id=0";
                string html = s.Get(page);
                var f = Site.Inputs(html);
                string panel = Site.Beside(f, "h_comp_id", "ASPxCallbackPanel1");
                // an unknown account typed on a line opens the pop-up, whose parent list holds the customers' node
                Assert.Contains("\"cp_add_account\":\"" + name + "\"", s.Callback(page, f, panel, name));
                Assert.Matches(new Regex("acc_parent_add\"[^>]*>((?!</select>).)*<option value=\"123\"", RegexOptions.Singleline), html);
                // its add button calls the page method
                string json = "{\"item_name_\":\"" + name + "\",\"item_type_\":\"123\"}";
                string answer = s.Method("/pages/add_daily.aspx/ProcessRequest_add_account", json);
                string id = Site.Scalar($"select id from customers where name='{name}' and acc_p_id=123 and acc_no>123000").ToString();
                Assert.Equal("{\"d\":[\"" + id + "\",\"" + name + "\"]}", answer);
                // the form now knows the account and takes it on a line
                Assert.DoesNotContain("cp_add_account", s.Callback(page, f, panel, name));
                s.Callback(page, f, Site.Beside(f, "h_comp_id", "ASPxFormLayout1$ASPxGridView1"),
                    $"BATCH|{{\"insert\":[{{\"cus_name\":\"{id}\",\"curr_name\":0,\"cr_amount\":5}}]}}");
                Assert.Equal(1L, Site.Scalar($"select count(*) from tr_p_temps where bill_id=-2 and cus_id={id}"));
                // the pop-up's own callback adds too and tells the form (AccountAdded)
                Assert.Contains("\"cp_account_added\":\"" + name + " 2\"", s.Callback(page, f, Site.Beside(f, "acc_name_add", "ASPxCallbackPanel2"), "1",
                    new Dictionary<string, string> { ["acc_name_add"] = name + " 2", ["acc_parent_add"] = "123" }));
                Assert.Equal(1L, Site.Scalar($"select count(*) from customers where name='{name} 2' and acc_p_id=123"));
            }
        }

        [Fact]
        public void Cash_account_added_from_popup_becomes_the_voucher_fund()
        {
            string tag = Site.Tag(), fund = "صندوق " + tag;
            string a = Site.Account("عميل " + tag);
            using (var s = Site.LoggedIn())
            {
                const string page = "/pages/add_doc.aspx?t=5&id=0";
                var f = Site.Inputs(s.Get(page));
                s.Callback(page, f, Site.Beside(f, "h_comp_id", "ASPxFormLayout1$ASPxGridView1"),
                    $"BATCH|{{\"insert\":[{{\"cus_name\":\"{a}\",\"curr_name\":0,\"amount\":40}}]}}");
                // typed into the pop-up and added: a cash fund, listed and chosen there
                string answer = s.Callback(page, f, Site.Beside(f, "account_money", "ASPxCallbackPanel_add_cash"), "add",
                    new Dictionary<string, string> { ["account_money"] = fund });
                string id = Site.Scalar($"select id from customers where name='{fund}' and acc_p_id=121").ToString();
                Assert.Matches("value=\\\\\"" + fund + "\\\\\" checked", answer);
                // picked: the form's fund, and the voucher's lines are paid from it
                s.Callback(page, f, Site.Beside(f, "h_comp_id", "ASPxCallbackPanel1"), "3",
                    new Dictionary<string, string> { ["fund_name"] = fund, ["hf"] = "{\"cbVal\":\"" + fund + "\"}" });
                Assert.Equal(int.Parse(id), Site.Scalar($"select cash_id from tr_p_temps where bill_id=-3 and cus_id={a}"));
            }
        }
    }
}
