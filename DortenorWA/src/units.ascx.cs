using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Web;
using DevExpress.Web.Data;
using dortenor;

/// <summary>
/// Units of measure (~/userControls/units.ascx): the grid edits the units table through
/// SqlDataSource1 (insert, update and delete are the data source's own commands); a unit that an
/// item uses is not deleted.
/// </summary>
public partial class userControls_units : ControlBase
{
    protected ASPxGridViewExporter Exporter;
    protected DevExpress.Web.Bootstrap.BootstrapGridView ASPxGridView1;
    protected SqlDataSource SqlDataSource1;

    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
        VerifyPermission(11);
        if (!IsPostBack)
            ASPxGridView1.DataBind();
    }

    protected void ASPxGridView1_CellEditorInitialize(object sender, ASPxGridViewEditorEventArgs e)
    {
        if (e.Column.FieldName.Equals("name"))
            e.Editor.Focus();
    }

    protected void ASPxGridView1_ToolbarItemClick(object source, ASPxGridToolbarItemClickEventArgs e)
    {
        string title = "الوحدات";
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
        }
    }
}
