/*
 * Drives the item pages of the running site with a logged-in session, sends grid callback commands
 * such as INSERT|json, PAGE|n, TOOLBAR|ExportToXLSX and ADDNEW, and then checks both the answered
 * markup and the database rows read back with SQL. Every test adds Site.Tag() to the names it
 * creates, and its later SQL lookups find its own rows by those names among rows other tests add.
 * The Grid helper opens the page again before each callback, so every grid command starts from the
 * form fields of a freshly loaded page and not from an earlier callback's state.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Text.RegularExpressions;
using Xunit;

namespace Tests
{
    // Items, units, item units, prices, importing items, the add-item pop-up.
    public class ItemsTests
    {
        // A grid callback ("ASPxGridView1") on the page as opened.
        static string Grid(Site s, string path, string param)
        {
            // The page is fetched before each callback, so the posted fields are those of a newly
            // opened page and any paging from an earlier call is not carried over.
            var f = Site.Inputs(s.Get(path));
            return s.Callback(path, f, Site.Owner(f, "ASPxGridView1"), param);
        }

        [Fact]
        public void Item_added_with_unit_and_price_is_listed()
        {
            using (var s = Site.LoggedIn())
            {
                string name = "صنف " + Site.Tag();
                string answer = Grid(s, "/pages/items.aspx",
                    "INSERT|{\"name\":\"" + name + "\",\"item_type_id\":\"1\",\"unit_id\":\"1\",\"sls_u_price\":12.5,\"is_active\":true}");
                // The id is looked up by the tagged name, which is unique to this run.
                int id = Site.Int("select id from items where name='" + name + "'");
                // listed on the grid's page that holds it (10 rows a page, in id order; other tests add items too)
                int row = Site.Int("select count(*) from items where comp_id=1 and id<=" + id) - 1;
                if (row >= 10) answer = Grid(s, "/pages/items.aspx", "PAGE|" + row / 10);
                Assert.Contains(name, answer);
                // Adding the item also writes its base unit 1 with factor 1 to unit_item, and this
                // line checks that row.
                Assert.Equal(1, Site.Int("select count(*) from unit_item where item_id=" + id + " and unit_id=1 and u_val=1"));
                Assert.Equal(12.5m, Convert.ToDecimal(Site.Scalar("select sls_u_price from item_price where item_id=" + id)));
            }
        }

        [Fact]
        public void Unit_added_and_given_to_an_item_with_its_factor_and_price()
        {
            using (var s = Site.LoggedIn())
            {
                string unit = "كرتون " + Site.Tag();
                // The INSERT answer itself must already show the new unit.
                Assert.Contains(unit, Grid(s, "/pages/units.aspx", "INSERT|{\"name\":\"" + unit + "\",\"code\":\"CT\"}"));
                int unit_id = Site.Int("select id from units where name='" + unit + "'");
                // The value is an item id, placed directly into the JSON and the SQL below.
                string item = Site.Item("صنف وحدات");
                Grid(s, "/pages/unit_item.aspx",
                    "INSERT|{\"item_id\":\"" + item + "\",\"unit_id\":\"" + unit_id + "\",\"u_val\":12}");
                Assert.Equal(12m, Convert.ToDecimal(Site.Scalar("select u_val from unit_item where item_id=" + item + " and unit_id=" + unit_id)));

                // a price of 120 for the box of 12 is kept per base unit (10), and in the history
                Grid(s, "/pages/item_price.aspx",
                    "INSERT|{\"item_id\":\"" + item + "\",\"unit_id\":\"" + unit_id + "\",\"sls_u_price\":120,\"date_\":\"2024-01-01\",\"curr_id\":\"0\"}");
                Assert.Equal(10m, Convert.ToDecimal(Site.Scalar("select sls_u_price from item_price where item_id=" + item + " and unit_id=" + unit_id)));
                // Exactly one history row is expected, so the item must have had no earlier price
                // history.
                Assert.Equal(1, Site.Int("select count(*) from item_price_history where item_id=" + item));
            }
        }

        [Fact]
        public void Required_columns_refused_with_or_without_a_validating_handler()
        {
            using (var s = Site.LoggedIn())
            {
                // The name is left empty, so the tag in barcode or address is the only way to find
                // a row if one was written.
                string tag = Site.Tag();
                // the items grid has no RowValidating handler, the stores grid has one
                Assert.Contains("إسم الصنف:", Grid(s, "/pages/items.aspx",
                    "INSERT|{\"name\":\"\",\"barcode\":\"" + tag + "\",\"item_type_id\":\"1\",\"unit_id\":\"1\"}"));
                // Each answer must contain the caption text of the empty name field, whether or
                // not the grid has a validating handler.
                Assert.Contains("إسم المخزن:", Grid(s, "/pages/add_stock.aspx",
                    "INSERT|{\"name\":\"\",\"address\":\"" + tag + "\",\"p_br_id2\":1}"));
                // Both counts are added, so the sum is 0 only if neither the item nor the store
                // row in branches was written.
                Assert.Equal(0, Site.Int("select count(*) from items where barcode='" + tag + "'") + Site.Int("select count(*) from branches where address='" + tag + "'"));
            }
        }

        [Fact]
        public void Items_export_writes_the_group_name_not_its_id()
        {
            using (var s = Site.LoggedIn())
            {
                string group = "مجموعة " + Site.Tag();
                // The group is inserted straight through SQL, and its id comes back from the
                // returning clause.
                int type = Site.Int("insert into item_type(name,comp_id) values('" + group + "',1) returning id");
                Site.Scalar("insert into items(name,comp_id,item_type_id,unit_id,is_active) values('صنف تصدير',1," + type + ",1,1)");
                // The export answer is binary, so it is read from s.Last as a stream and not from
                // the string Grid returns.
                Grid(s, "/pages/items.aspx", "TOOLBAR|ExportToXLSX");
                // An XLSX file is a zip package that keeps text cells in xl/sharedStrings.xml, so
                // finding the group name there shows the name was written where a numeric id would
                // otherwise be.
                using (var z = new ZipArchive(s.Last.Content.ReadAsStreamAsync().Result))
                using (var r = new StreamReader(z.GetEntry("xl/sharedStrings.xml").Open()))
                    Assert.Contains(group, r.ReadToEnd());
            }
        }

        [Fact]
        public void Items_imported_from_xlsx_and_a_rejected_row_reported()
        {
            using (var s = Site.LoggedIn())
            {
                string a = "مستورد " + Site.Tag(), b = a + " ب";
                // Two rows are imported, the first with ten cells and the second with four, and
                // both must end up in items. The answer must mention items.aspx.
                string answer = s.Import("/pages/excel_import.aspx", new[] { a, "مستوردة", "5", "2", "", "", "", "", "", "ملاحظة" }, new[] { b, "مستوردة", "", "" });
                Assert.Contains("items.aspx", answer);
                Assert.Equal(2, Site.Int("select count(*) from items where name in ('" + a + "','" + b + "')"));

                // This row has "x" in the third cell where the accepted row had "5". The import
                // answers with cpFailure, writes no item, and logs the row in excel_log with its
                // name in f1 and "qty" as the error.
                answer = s.Import("/pages/excel_import.aspx", new[] { a + " ج", "", "x", "" });
                Assert.Contains("cpFailure", answer);
                Assert.Equal(0, Site.Int("select count(*) from items where name='" + a + " ج'"));
                Assert.Equal("qty", Site.Scalar("select error from excel_log where f1='" + a + " ج'"));
            }
        }

        // A fresh database offers its seeded item group to the bill's add-item pop-up, whose page method adds to it.
        [Fact]
        public void Seeded_item_group_offered_by_the_add_item_popup()
        {
            using (var s = Site.LoggedIn())
            {
                string name = "مجموعة " + Site.Tag();
                // The singleline pattern finds the add_item$acc_parent_add list and scans forward
                // without crossing its closing </select> to the option whose text is عام. Group 2
                // is that option's numeric value.
                string group = Regex.Match(s.Get("/pages/add_bill.aspx?t=1"), "add_item\\$acc_parent_add\"((?!</select>).)*<option value=\"(\\d+)\">\\s*عام\\s*<",
                    RegexOptions.Singleline).Groups[2].Value;
                // The pop-up's page method is called with plain JSON, so no page fields are
                // posted.
                s.Method("/pages/add_bill.aspx/ProcessRequest_add_item", "{\"item_name_\":\"" + name + "\",\"item_type_\":\"" + group + "\"}");
                // The item is found through its group's name, which shows it was filed under the
                // group offered by the pop-up.
                Assert.Equal(1, Site.Int("select count(*) from items i join item_type t on t.id=i.item_type_id where t.name='عام' and i.name='" + name + "'"));
            }
        }

        [Fact]
        public void Add_item_popup_adds_an_item_the_entry_form_lists()
        {
            using (var s = Site.LoggedIn())
            {
                string name = "سريع " + Site.Tag();
                // The callback goes to the pop-up's panel with the typed name and group 1 sent as
                // extra field values.
                var f = Site.Inputs(s.Get("/pages/add_move.aspx"));
                s.Callback("/pages/add_move.aspx", f, Site.Beside(f, "add_item$acc_name_add", "add_item$ASPxCallbackPanel2"), "1",
                    new Dictionary<string, string> { ["add_item$acc_name_add"] = name, ["add_item$acc_parent_add"] = "1" });
                Assert.Equal(1, Site.Int("select count(*) from items where name='" + name + "' and comp_id=1"));
                // a new line of the entry form offers it in its item list
                Assert.Contains(name, Grid(s, "/pages/add_move.aspx", "ADDNEW"));
            }
        }
    }
}
