using System;
using System.Data;
using System.Data.Common;
using System.Web;
using System.Web.UI.WebControls;
using DevExpress.Web;

// Additions to the other-reports control (issue 11).
// print_table.aspx prints Session["inp_table"] (a DataTable: one column per visible grid column,
// its Caption the column's caption, the rows as shown) under Session["inp_title"]: print_input
// writes them from the grid, for the PDF item of the toolbar.
public partial class userControls_report_other_template
{
    void print_input()
    {
        // table_print reads an empty ToString() (the table name) as no input.
        DataTable dt = new DataTable("inp_table");
        var fields = new System.Collections.Generic.List<string>();
        add_columns(ASPxGridView1.Columns[0].Columns, dt, fields);
        for (int i = 0; i < ASPxGridView1.VisibleRowCount; i++)
        {
            DataRow row = dt.NewRow();
            for (int c = 0; c < fields.Count; c++)
            {
                object v = ASPxGridView1.GetRowValues(i, fields[c]);
                row[c] = v is DateTime ? ((DateTime)v).ToString("dd/MM/yyyy")
                    : v is decimal || v is double || v is float ? format_number(v) : Convert.ToString(v);
            }
            dt.Rows.Add(row);
        }
        Session["inp_table"] = dt;
        Session["inp_title"] = HttpUtility.HtmlDecode(ASPxGridView1.Columns[0].Caption);
    }

    static void add_columns(GridViewColumnCollection columns, DataTable dt, System.Collections.Generic.List<string> fields)
    {
        foreach (GridViewColumn col in columns)
        {
            if (!col.Visible) continue;
            GridViewDataColumn data = col as GridViewDataColumn;
            if (data == null)
            {
                add_columns(col.Columns, dt, fields);
                continue;
            }
            dt.Columns.Add("c" + fields.Count).Caption = data.Caption;
            fields.Add(data.FieldName);
        }
    }
}
