/*
 * Loads every sys_conf row once, on the first request, into check boxes, list editors and text
 * fields. The save button writes them all back in one upsert and then calls get_params. flags()
 * gives load and save the same id-to-check-box map. The tax grid's handlers only set editor focus
 * and new-row defaults.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Web;
using DevExpress.Web.Data;
using DevExpress.Web.Bootstrap;
using System.Linq;

// System settings (/pages/others.aspx): the sys_conf values the rest of the code reads, and taxes.
public partial class userControls_setting_others : dortenor.ControlBase
{
    // sys_conf id of each option check box: checked = "1", unchecked = "0".
    Dictionary<string, BootstrapCheckBox> flags()
    {
        // Keys go through int.Parse on save, so they must stay numeric strings.
        return new Dictionary<string, BootstrapCheckBox> {
            { "7", qty_nevgative },   // "0": check the stock before selling
            { "13", cost_price },     // "0": refuse a sale below cost, recompute item costs
            { "14", doc_negative },   // "0": refuse payments that make the fund negative
            { "15", item_price_edit },
            { "16", paid_amount },
            { "17", bill_type },
            { "18", qr_bill },
            { "19", print_bill },
            { "21", cost_center },
            { "25", end_date },
        };
    }

    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
        // Values are filled only on the first request, so a postback keeps what the user changed
        // for the save to read.
        if (IsPostBack) return;

        DataTable dt = define_db().Get_Data("select id,value_ from sys_conf");
        // With no table the controls keep their markup defaults.
        if (dt == null) return;
        Func<string, string> conf = id => {
            // A missing id yields "". For example, no row 10 leaves printer_type at "0".
            DataRow[] r = dt.Select("id = " + id);
            return r.Length > 0 ? r[0]["value_"].ToString() : "";
        };

        foreach (KeyValuePair<string, BootstrapCheckBox> f in flags())
            f.Value.Checked = conf(f.Key) == "1";

        printer_type.Value = conf("10") == "" ? "0" : conf("10");
        avg_type.Value = conf("11") == "" ? "0" : conf("11");
        thermal_remarks.Text = conf("8");
        account_remarks.Text = conf("12");

        List<string> printers = new List<string>();
        try
        {
            // Any error while listing printers is ignored, and the list then holds at most the
            // stored printer.
            foreach (string p in System.Drawing.Printing.PrinterSettings.InstalledPrinters) printers.Add(p);
        }
        catch (Exception) { }
        // The stored printer is added even if it is not installed here, so the saved choice stays
        // selectable.
        if (conf("9") != "" && !printers.Contains(conf("9"))) printers.Add(conf("9"));
        foreach (string p in printers)
            thermal_printer_name.Items.Add(new BootstrapListEditItem { Text = p, Value = p });
        if (conf("9") != "") thermal_printer_name.Value = conf("9");

        // Bound before the values are set, so the stored ids can match loaded items.
        cash_type_rl.DataBind();
        bank_type_rl.DataBind();
        cash_type_rl.Value = conf("1");
        bank_type_rl.Value = conf("24");
    }

    protected void ASPxFormLayout1_E2_Click(object sender, EventArgs e)
    {
        Dictionary<string, string> values = new Dictionary<string, string>();
        foreach (KeyValuePair<string, BootstrapCheckBox> f in flags())
            values[f.Key] = f.Value.Checked ? "1" : "0";
        values["8"] = thermal_remarks.Text ?? "";
        values["9"] = thermal_printer_name.Value == null ? "" : thermal_printer_name.Value.ToString();
        values["10"] = printer_type.Value == null ? "0" : printer_type.Value.ToString();
        values["11"] = avg_type.Value == null ? "0" : avg_type.Value.ToString();
        values["12"] = account_remarks.Text ?? "";
        // An empty choice adds nothing for ids 1 and 24, so their stored rows stay as they were.
        if (cash_type_rl.Value != null) values["1"] = cash_type_rl.Value.ToString();
        if (bank_type_rl.Value != null) values["24"] = bank_type_rl.Value.ToString();

        // unnest pairs the two arrays by position into (id, value) rows, which works because a
        // Dictionary's Keys and Values enumerate in matching order. Existing ids get the new value
        // and absent ones are inserted.
        define_db().exec(new[] { "insert into sys_conf(id,value_) select * from unnest(@id,@value) on conflict(id) do update set value_=excluded.value_" },
            DB.fun.p("id", values.Keys.Select(int.Parse).ToArray()), DB.fun.p("value", values.Values.ToArray()));
        // The screens read ids 7, 13, 15, 16, 17, 18 and 25 from Session (get_params).
        get_params();
    }

    protected void ASPxGridView1_CellEditorInitialize(object sender, ASPxGridViewEditorEventArgs e)
    {
        // Focuses the name editor when the edit form opens.
        if (e.Column.FieldName.Equals("name"))
            e.Editor.Focus();
    }

    protected void ASPxGridView1_InitNewRow(object sender, ASPxDataInitNewRowEventArgs e)
    {
        // A new tax starts as type 1, rate 0, active and not the default.
        e.NewValues["tax_type_id"] = 1;
        e.NewValues["per"] = 0;
        e.NewValues["is_active"] = 1;
        e.NewValues["is_default"] = 0;
    }
}
