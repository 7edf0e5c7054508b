using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Net.Http;
using System.Text;
using System.Text.RegularExpressions;
using Xunit;

namespace Tests
{
    // Issue 13: items, units, item units, prices, importing items, the add-item pop-up.
    public class ItemsTests
    {
        static Site LoggedIn()
        {
            var s = new Site();
            s.LogIn();
            return s;
        }

        static Dictionary<string, string> Form(string html)
        {
            var f = new Dictionary<string, string>();
            foreach (Match m in Regex.Matches(html, "<input[^>]*type=\"hidden\"[^>]*>"))
            {
                var n = Regex.Match(m.Value, "name=\"([^\"]+)\""); var v = Regex.Match(m.Value, "value=\"([^\"]*)\"");
                if (n.Success) f[n.Groups[1].Value] = System.Net.WebUtility.HtmlDecode(v.Success ? v.Groups[1].Value : "");
            }
            return f;
        }

        static string Name(string html, string id) => Regex.Match(html, "name=\"([^\"]*\\$" + id + ")\"").Groups[1].Value;

        static string Callback(Site s, string path, string html, string id, string param)
        {
            var f = Form(html);
            f["__CALLBACKID"] = Name(html, id);
            f["__CALLBACKPARAM"] = param;
            return s.Post(path, f);
        }

        static int Int(string sql) => Convert.ToInt32(Site.Scalar(sql));

        // the item group seeded with the database
        static int ItemType() => Int("select min(id) from item_type where comp_id=1 and name='عام'");

        [Fact]
        public void Item_added_with_unit_and_price_is_listed()
        {
            using (var s = LoggedIn())
            {
                string name = "صنف " + Guid.NewGuid().ToString("N").Substring(0, 6);
                string page = s.Get("/pages/items.aspx");
                string answer = Callback(s, "/pages/items.aspx", page, "ASPxGridView1",
                    "INSERT|{\"name\":\"" + name + "\",\"item_type_id\":\"" + ItemType() + "\",\"unit_id\":\"1\",\"sls_u_price\":12.5,\"is_active\":true}");
                int id = Int("select id from items where name='" + name + "'");
                // listed on the grid's page that holds it (10 rows a page, in id order; other tests add items too)
                int row = Int("select count(*) from items where comp_id=1 and id<=" + id) - 1;
                if (row >= 10) answer = Callback(s, "/pages/items.aspx", s.Get("/pages/items.aspx"), "ASPxGridView1", "PAGE|" + row / 10);
                Assert.Contains(name, answer);
                Assert.Equal(1, Int("select count(*) from unit_item where item_id=" + id + " and unit_id=1 and u_val=1"));
                Assert.Equal(12.5m, Convert.ToDecimal(Site.Scalar("select sls_u_price from item_price where item_id=" + id)));
            }
        }

        [Fact]
        public void Unit_added_and_given_to_an_item_with_its_factor_and_price()
        {
            using (var s = LoggedIn())
            {
                string unit = "كرتون " + Guid.NewGuid().ToString("N").Substring(0, 6);
                string page = s.Get("/pages/units.aspx");
                Assert.Contains(unit, Callback(s, "/pages/units.aspx", page, "ASPxGridView1", "INSERT|{\"name\":\"" + unit + "\",\"code\":\"CT\"}"));
                int unit_id = Int("select id from units where name='" + unit + "'");
                int item = Int("insert into items(name,comp_id,item_type_id,unit_id,is_active) values('صنف وحدات',1," + ItemType() + ",1,1) returning id");
                Site.Scalar("insert into unit_item(item_id,unit_id,u_val) values(" + item + ",1,1)");

                page = s.Get("/pages/unit_item.aspx");
                Callback(s, "/pages/unit_item.aspx", page, "ASPxGridView1",
                    "INSERT|{\"item_id\":\"" + item + "\",\"unit_id\":\"" + unit_id + "\",\"u_val\":12}");
                Assert.Equal(12m, Convert.ToDecimal(Site.Scalar("select u_val from unit_item where item_id=" + item + " and unit_id=" + unit_id)));

                // a price of 120 for the box of 12 is kept per base unit (10), and in the history
                page = s.Get("/pages/item_price.aspx");
                Callback(s, "/pages/item_price.aspx", page, "ASPxGridView1",
                    "INSERT|{\"item_id\":\"" + item + "\",\"unit_id\":\"" + unit_id + "\",\"sls_u_price\":120,\"date_\":\"2024-01-01\",\"curr_id\":\"0\"}");
                Assert.Equal(10m, Convert.ToDecimal(Site.Scalar("select sls_u_price from item_price where item_id=" + item + " and unit_id=" + unit_id)));
                Assert.Equal(1, Int("select count(*) from item_price_history where item_id=" + item));
            }
        }

        [Fact]
        public void Required_columns_refused_with_or_without_a_validating_handler()
        {
            using (var s = LoggedIn())
            {
                string tag = Guid.NewGuid().ToString("N").Substring(0, 8);
                // the items grid has no RowValidating handler, the stores grid has one
                Assert.Contains("إسم الصنف:", Callback(s, "/pages/items.aspx", s.Get("/pages/items.aspx"), "ASPxGridView1",
                    "INSERT|{\"name\":\"\",\"barcode\":\"" + tag + "\",\"item_type_id\":\"" + ItemType() + "\",\"unit_id\":\"1\"}"));
                Assert.Contains("إسم المخزن:", Callback(s, "/pages/add_stock.aspx", s.Get("/pages/add_stock.aspx"), "ASPxGridView1",
                    "INSERT|{\"name\":\"\",\"address\":\"" + tag + "\",\"p_br_id2\":1}"));
                Assert.Equal(0, Int("select count(*) from items where barcode='" + tag + "'") + Int("select count(*) from branches where address='" + tag + "'"));
            }
        }

        [Fact]
        public void Items_export_writes_the_group_name_not_its_id()
        {
            using (var s = LoggedIn())
            {
                string group = "مجموعة " + Guid.NewGuid().ToString("N").Substring(0, 6);
                int type = Int("insert into item_type(name,comp_id) values('" + group + "',1) returning id");
                Site.Scalar("insert into items(name,comp_id,item_type_id,unit_id,is_active) values('صنف تصدير',1," + type + ",1,1)");
                string page = s.Get("/pages/items.aspx");
                var f = Form(page);
                f["__CALLBACKID"] = Name(page, "ASPxGridView1");
                f["__CALLBACKPARAM"] = "TOOLBAR|ExportToXLSX";
                var xlsx = s.Http.PostAsync(Site.Root + "/pages/items.aspx", new FormUrlEncodedContent(f)).Result.Content.ReadAsByteArrayAsync().Result;
                using (var z = new ZipArchive(new MemoryStream(xlsx)))
                using (var r = new StreamReader(z.GetEntry("xl/sharedStrings.xml").Open()))
                    Assert.Contains(group, r.ReadToEnd());
            }
        }

        // A one-sheet .xlsx: a caption row, then the rows (name, group, opening qty, unit cost).
        static byte[] Xlsx(params string[][] rows)
        {
            var sheet = new StringBuilder("<?xml version=\"1.0\" encoding=\"UTF-8\"?><worksheet xmlns=\"http://schemas.openxmlformats.org/spreadsheetml/2006/main\"><sheetData>");
            var all = new List<string[]> { new[] { "name", "group", "qty", "cost" } }; all.AddRange(rows);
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
            return ms.ToArray();
        }

        static string Upload(Site s, byte[] file)
        {
            string page = s.Get("/pages/excel_import.aspx");
            var content = new MultipartFormDataContent();
            foreach (var f in Form(page)) content.Add(new StringContent(f.Value), f.Key);
            content.Add(new ByteArrayContent(file), Name(page, "ASPxUploadControl2"), "items.xlsx");
            s.Last = s.Http.PostAsync(Site.Root + "/pages/excel_import.aspx", content).Result;
            page = s.Last.Content.ReadAsStringAsync().Result;
            return Callback(s, "/pages/excel_import.aspx", page, "ASPxGridView1", "CUSTOM|1");
        }

        [Fact]
        public void Items_imported_from_xlsx_and_a_rejected_row_reported()
        {
            using (var s = LoggedIn())
            {
                string a = "مستورد " + Guid.NewGuid().ToString("N").Substring(0, 6), b = a + " ب";
                string answer = Upload(s, Xlsx(new[] { a, "مستوردة", "5", "2" }, new[] { b, "مستوردة", "", "" }));
                Assert.Contains("items.aspx", answer);
                Assert.Equal(2, Int("select count(*) from items where name in ('" + a + "','" + b + "')"));

                answer = Upload(s, Xlsx(new[] { a + " ج", "", "x", "" }));
                Assert.Contains("cpFailure", answer);
                Assert.Equal(0, Int("select count(*) from items where name='" + a + " ج'"));
                Assert.Equal("qty", Site.Scalar("select error from excel_log where f1='" + a + " ج'"));
            }
        }

        // A fresh database offers its seeded item group to the bill's add-item pop-up, whose page method adds to it.
        [Fact]
        public void Seeded_item_group_offered_by_the_add_item_popup()
        {
            using (var s = LoggedIn())
            {
                string name = "مجموعة " + Guid.NewGuid().ToString("N").Substring(0, 6);
                string group = Regex.Match(s.Get("/pages/add_bill.aspx?t=1"), "add_item\\$acc_parent_add\"((?!</select>).)*<option value=\"(\\d+)\">\\s*عام\\s*<",
                    RegexOptions.Singleline).Groups[2].Value;
                s.Http.PostAsync(Site.Root + "/pages/add_bill.aspx/ProcessRequest_add_item", new StringContent(
                    "{\"item_name_\":\"" + name + "\",\"item_type_\":\"" + group + "\"}", Encoding.UTF8, "application/json")).Wait();
                Assert.Equal(1, Int("select count(*) from items i join item_type t on t.id=i.item_type_id where t.name='عام' and i.name='" + name + "'"));
            }
        }

        [Fact]
        public void Add_item_popup_adds_an_item_the_entry_form_lists()
        {
            using (var s = LoggedIn())
            {
                string name = "سريع " + Guid.NewGuid().ToString("N").Substring(0, 6);
                string page = s.Get("/pages/add_move.aspx");
                var f = Form(page);
                f[Name(page, "add_item\\$acc_name_add")] = name;
                f[Name(page, "add_item\\$acc_parent_add")] = ItemType().ToString();
                f["__CALLBACKID"] = Name(page, "add_item\\$acc_name_add").Replace("acc_name_add", "ASPxCallbackPanel2");
                f["__CALLBACKPARAM"] = "1";
                s.Post("/pages/add_move.aspx", f);
                Assert.Equal(1, Int("select count(*) from items where name='" + name + "' and comp_id=1"));
                // a new line of the entry form offers it in its item list
                page = s.Get("/pages/add_move.aspx");
                Assert.Contains(name, Callback(s, "/pages/add_move.aspx", page, "ASPxGridView1", "ADDNEW"));
            }
        }
    }
}
