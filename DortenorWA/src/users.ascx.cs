using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Web;
using DevExpress.Web.Data;
using DevExpress.Web.Bootstrap;

// Users of the program (SqlDataSource1: users, password stored as md5(pw) by the data source).
public partial class userControls_users : dortenor.ControlBase
{
    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
    }

    protected void grid_CellEditorInitialize(object sender, ASPxGridViewEditorEventArgs e)
    {
        if (e.Column.FieldName.Equals("name"))
            e.Editor.Focus();

        // The row holds md5(pw); the data source hashes what is posted, so the password is always
        // typed again (RowValidating asks for it).
        if (e.Column.FieldName.Equals("pw"))
        {
            ASPxTextBox pw = e.Editor as ASPxTextBox;
            if (pw != null)
            {
                pw.Password = true;
                pw.Text = "";
            }
        }

        // Branches of the row's company (all branches for a new row).
        if (e.Column.FieldName.Equals("br_id") && e.KeyValue != null && e.KeyValue != DBNull.Value)
        {
            object comp_id = grid.GetRowValuesByKeyValue(e.KeyValue, "comp_id");
            if (comp_id != null && comp_id != DBNull.Value)
            {
                SqlDataSource_branches.SelectParameters["comp_id"].DefaultValue = comp_id.ToString();
                SqlDataSource_branches.SelectParameters["comp_id2"].DefaultValue = comp_id.ToString();
                ASPxComboBox br = e.Editor as ASPxComboBox;
                if (br != null)
                    br.DataBindItems();
            }
        }
    }

    protected void grid_InitNewRow(object sender, ASPxDataInitNewRowEventArgs e)
    {
        e.NewValues["is_active"] = 1;
        e.NewValues["all_br"] = 0;
        e.NewValues["admin_br"] = 0;
        if (Session["comp_id"] != null)
            e.NewValues["comp_id"] = int.Parse(Session["comp_id"].ToString());
        if (Session["br_id"] != null)
            e.NewValues["br_id"] = int.Parse(Session["br_id"].ToString());
    }

    protected void grid_RowValidating(object sender, ASPxDataValidationEventArgs e)
    {
        if (e.NewValues["pw"] == null || e.NewValues["pw"].ToString().Length == 0)
            e.Errors[grid.Columns["pw"]] = "أدخل كلمة المرور";

        if (e.NewValues["username"] == null || e.NewValues["username"].ToString().Trim().Length == 0)
            e.Errors[grid.Columns["username"]] = "أدخل إسم المستخدم";
    }
}
