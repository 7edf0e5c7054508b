/*
 * On the first request, generates a document for the doc_p_tr_id in session through
 * Print_pdf.GenerateDoc with the code "-3", then clears that id.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using dortenor;

public class userControls_doc_print : ControlBase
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

            // An absent or empty id ends the load without printing, and a postback skips the check
            // and the print alike.
            if (Session["doc_p_tr_id"] == null || Session["doc_p_tr_id"].ToString().Length == 0)
                return;
            this.load_crystal();

        }
    }

    void load_crystal()
    {
        String conn_string = this.get_conn_string();


        Print_pdf p1 = new Print_pdf(conn_string);
        p1.GenerateDoc(Session["doc_p_tr_id"].ToString(), Session["comp_id"].ToString(), Session["user_id"].ToString(), "-3");
        // Clearing the id makes any later first load of this control return early until a new id
        // is stored, so one stored id prints once.
        Session["doc_p_tr_id"] = null;
    }
}
