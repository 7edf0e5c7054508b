/*
 * Serves the item-unit grid. Each request first loads the company and user ids from session, then
 * checks permission 12. On the first load it binds the company combo, selects its first entry and
 * binds the grid. Toolbar export buttons pass the grid to the database helper's PDF, XLS or XLSX
 * export under an Arabic title.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Web;
using dortenor;

/// <summary>
/// Item units and conversion factors (~/userControls/unit_item.ascx): the grid edits unit_item
/// through SqlDataSource1 (insert, update and delete are the data source's own commands).
/// </summary>
public partial class userControls_unit_item : ControlBase
{
    protected ASPxGridViewExporter Exporter;
    protected ASPxComboBox ASPxComboBox1;
    protected SqlDataSource SqlDataSource_comps;
    protected ASPxGridView ASPxGridView1;
    protected SqlDataSource SqlDataSource_items;
    protected SqlDataSource SqlDataSource_units;
    protected SqlDataSource SqlDataSource1;

    /// <summary>
    /// Placeholders that get_user_info replaces with the session values on every request.
    /// </summary>
    string comp_id = "0";
    string user_id = "1";

    protected void Page_Load(object sender, EventArgs e)
    {
        get_user_info();
        VerifyPermission(12);
        if (!IsPostBack)
        {
            ASPxComboBox1.DataBind();
            // Must follow DataBind, because index 0 only exists once the combo has items.
            ASPxComboBox1.SelectedIndex = 0;
            ASPxGridView1.DataBind();
        }
    }

    void get_user_info()
    {
        reset_sessions_info();
        // Requires comp_id and user_id in session after reset_sessions_info; a missing value makes
        // ToString throw a NullReferenceException.
        comp_id = Session["comp_id"].ToString();
        user_id = Session["user_id"].ToString();
    }

    protected void ASPxGridView1_CellEditorInitialize(object sender, ASPxGridViewEditorEventArgs e)
    {
        if (e.Column.FieldName.Equals("item_id"))
            e.Editor.Focus();
    }

    protected void ASPxGridView1_ToolbarItemClick(object source, ASPxGridToolbarItemClickEventArgs e)
    {
        string title = "وحدات الأصناف";
        DB.fun f = define_db();
        // Any other toolbar item name matches no case and does nothing.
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
        }
    }
}
