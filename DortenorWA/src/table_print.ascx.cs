/*
 * On the first request, passes a DataTable and a title stored in session, together with the
 * company id, to Print_pdf.GenerateDataTable.
 */
using System;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using dortenor;

public class userControls_table_print : ControlBase
{
    String comp_id = "0";
    String user_id = "1";
    protected void Page_Load(object sender, EventArgs e)
    {
        this.reset_sessions_info();
        comp_id = Session["comp_id"].ToString();
        user_id = Session["user_id"].ToString();
        

        if (!Page.IsPostBack)
        {
            this.reset_sessions_info();
            comp_id = Session["comp_id"].ToString();
            user_id = Session["user_id"].ToString();

            // The length test runs on the stored object's ToString, which for a DataTable without
            // a DisplayExpression is its TableName. A table with an empty TableName is therefore
            // not printed.
            if (Session["inp_table"] == null || Session["inp_title"] == null || Session["inp_table"].ToString().Length == 0)
                return;
            this.load_crystal();
        }
    }

    void load_crystal()
    {
       

        String conn_string = this.get_conn_string();
        
        Print_pdf p1 = new Print_pdf(conn_string);
        // The as cast gives null when inp_table holds something other than a DataTable.
        p1.GenerateDataTable(Session["inp_table"] as DataTable, Session["inp_title"].ToString(), Session["comp_id"].ToString());
    }

    protected void Page_Unload(object sender, EventArgs e)
    {

    }
}
