/*
 * Manages the items of the company chosen in the combo. Each grid event turns its values into
 * named parameters and runs a list of statements through execute. execute reports failures through
 * cpError and returns −1. done closes the edit form and rebinds only when rows were written.
 * Inserts and updates make sure the base unit has a unit_item row with factor 1. A delete is
 * refused for any item that a bill line uses.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Collections.Specialized;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Web;
using DevExpress.Web.Data;
using dortenor;

/// <summary>
/// Define items (~/userControls/items.ascx): the grid lists the items of the chosen company with
/// their group, base unit and sale price. Adding writes the item, its base unit (unit_item, factor 1)
/// and, when given, its price (item_price and item_price_history); editing changes the item;
/// deleting removes an item that no document uses.
/// </summary>
public partial class userControls_items : ControlBase
{
    protected ASPxGridViewExporter Exporter;
    protected DevExpress.Web.Bootstrap.BootstrapComboBox ASPxComboBox1;
    protected SqlDataSource SqlDataSource_comps;
    protected DevExpress.Web.Bootstrap.BootstrapGridView ASPxGridView1;
    protected SqlDataSource SqlDataSource_item_type;
    protected SqlDataSource SqlDataSource_units;
    protected SqlDataSource SqlDataSource1;

    string comp_id = "0";
    string user_id = "1";

    protected void Page_Load(object sender, EventArgs e)
    {
        get_user_info();
        VerifyPermission(9);
        if (!IsPostBack)
        {
            ASPxComboBox1.DataBind();
            ASPxComboBox1.SelectedIndex = 0;
            ASPxGridView1.DataBind();
        }
    }

    void get_user_info()
    {
        reset_sessions_info();
        comp_id = Session["comp_id"].ToString();
        user_id = Session["user_id"].ToString();
    }

    string selected_comp()
    {
        // With no company chosen in the combo, the session's company is used.
        return ASPxComboBox1.Value != null ? ASPxComboBox1.Value.ToString() : comp_id;
    }

    protected void ASPxGridView1_InitNewRow(object sender, ASPxDataInitNewRowEventArgs e)
    {
        e.NewValues["is_active"] = 1;
    }

    protected void ASPxGridView1_CellEditorInitialize(object sender, ASPxGridViewEditorEventArgs e)
    {
        if (e.Column.FieldName.Equals("name"))
            e.Editor.Focus();
    }

    protected void ASPxGridView1_RowInserting(object sender, ASPxDataInsertingEventArgs e)
    {
        Dictionary<string, object> args = values(e.NewValues);
        args["comp_id"] = selected_comp();
        // The later statements take the new id from currval of the items id sequence, so they must
        // run after the item insert in the same session. o_br_id is the company's lowest
        // non-negative branch id. Price rows are written only when a price is given, and always as
        // a positive value.
        int n = execute(new[] {
            @"insert into items(name,barcode,item_type_id,unit_id,is_active,comp_id,o_br_id) values(@name,@barcode,@item_type_id::integer,@unit_id::integer,
COALESCE(@is_active::integer,1),@comp_id::integer,(select id from branches where comp_id=@comp_id::integer and id>=0 order by id limit 1))",
            "insert into unit_item(item_id,unit_id,u_val) values(currval(pg_get_serial_sequence('items','id')),@unit_id::integer,1)",
            @"insert into item_price(item_id,unit_id,sls_u_price,date_,curr_id) select currval(pg_get_serial_sequence('items','id')),@unit_id::integer,abs(@sls_u_price::numeric),current_date,0
 where @sls_u_price::numeric is not null",
            @"insert into item_price_history(item_id,unit_id,sls_u_price,date_,curr_id) select currval(pg_get_serial_sequence('items','id')),@unit_id::integer,abs(@sls_u_price::numeric),current_date,0
 where @sls_u_price::numeric is not null",
        }, args);
        done(e, n);
    }

    protected void ASPxGridView1_RowUpdating(object sender, ASPxDataUpdatingEventArgs e)
    {
        Dictionary<string, object> args = values(e.NewValues);
        args["id"] = e.Keys["id"];
        // A changed base unit gets a unit_item row at factor 1 if it has none; the old unit rows
        // stay.
        int n = execute(new[] {
            @"update items set name=@name,barcode=@barcode,item_type_id=@item_type_id::integer,unit_id=@unit_id::integer,
is_active=COALESCE(@is_active::integer,1) where id=@id::integer",
            @"insert into unit_item(item_id,unit_id,u_val) select @id::integer,@unit_id::integer,1
 where not exists (select 1 from unit_item where item_id=@id::integer and unit_id=@unit_id::integer)",
        }, args);
        done(e, n);
    }

    protected void ASPxGridView1_RowDeleting(object sender, ASPxDataDeletingEventArgs e)
    {
        var args = new Dictionary<string, object> { { "id", e.Keys["id"] } };
        // Every delete is skipped when any bill_transactions line uses the item, so n stays 0 and
        // the client gets the "in use" message. The grid's own delete is always cancelled.
        const string unused = " and not exists (select 1 from bill_transactions where item_id=@id::integer)";
        int n = execute(new[] {
            "delete from item_price where item_id=@id::integer" + unused,
            "delete from unit_item where item_id=@id::integer" + unused,
            "delete from items where id=@id::integer" + unused,
        }, args);
        ASPxGridView1.JSProperties["cpError"] = n > 0 ? null : "الصنف مستخدم";
        (e as System.ComponentModel.CancelEventArgs).Cancel = true;
        ASPxGridView1.DataBind();
    }

    void done(System.ComponentModel.CancelEventArgs e, int n)
    {
        if (n > 0)
        {
            ASPxGridView1.CancelEdit();
            e.Cancel = true;
            ASPxGridView1.DataBind();
        }
    }

    static Dictionary<string, object> values(OrderedDictionary v)
    {
        object active = v["is_active"];
        // A checkbox value comes in as a bool. It is turned into 1 or 0 for the ::integer cast.
        if (active is bool) active = (bool)active ? 1 : 0;
        return new Dictionary<string, object>
        {
            { "name", v["name"] },
            { "barcode", v["barcode"] },
            { "item_type_id", v["item_type_id"] },
            { "unit_id", v["unit_id"] },
            { "is_active", active },
            { "sls_u_price", v["sls_u_price"] },
        };
    }

    int execute(string[] sqls, Dictionary<string, object> args)
    {
        try
        {
            // Empty strings become null parameters. An exception goes to the client as cpError and
            // yields −1, which done treats as nothing written.
            return define_db().exec(sqls,
                args.Select(a => DB.fun.p(a.Key, a.Value == null || a.Value.ToString() == "" ? null : a.Value)).ToArray());
        }
        catch (Exception ex)
        {
            ASPxGridView1.JSProperties["cpError"] = ex.Message;
            return -1;
        }
    }

    protected void ASPxGridView1_ToolbarItemClick(object source, ASPxGridToolbarItemClickEventArgs e)
    {
        string title = "الأصناف";
        DB.fun f = define_db();
        switch (e.Item.Name)
        {
            case "ExportToPDF":
                f.export_pdf(this, ASPxGridView1, title);
                break;
            case "ExportToXLS":
                f.export_xls(ASPxGridView1, title);
                break;
            case "ExportToXLSX":
                f.export_xlsx(ASPxGridView1, title);
                break;
            // Import leaves this page for the Excel import page.
            case "Import":
                Response.Redirect("excel_import.aspx");
                break;
        }
    }
}
