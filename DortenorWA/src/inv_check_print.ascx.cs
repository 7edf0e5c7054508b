/*
 * On the first request, and only when a from and a to bill number are both in session, collects
 * branch, table, bill range and date into a named-parameter dictionary. The dictionary goes to
 * Print_pdf.GenerateInvoice with type code 7.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Collections.Generic;
using dortenor;

public class userControls_inv_check_print : ControlBase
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


            if (Session["p_f_bill_no"] == null || Session["p_f_bill_no"].ToString().Length == 0)
                return;
            if (Session["p_t_bill_no"] == null || Session["p_t_bill_no"].ToString().Length == 0)
                return;
            this.load_crystal();

        }
    }

    void load_crystal()
    {

        // The keys are fixed and distinct, so Add never meets a duplicate. Each session entry read
        // here must exist, or ToString throws a NullReferenceException.
        Dictionary<string, string> pairs = new Dictionary<string, string>();
        pairs.Add("p_br_id",Session["p_br_id"].ToString());
        
        pairs.Add("p_table", Session["p_table"].ToString());
        pairs.Add("f_bill_no", Session["p_f_bill_no"].ToString());
        pairs.Add("t_bill_no", Session["p_t_bill_no"].ToString());
        pairs.Add("p_date", Session["p_date"].ToString());

        String conn_string = this.get_conn_string();

        Print_pdf p1 = new Print_pdf(conn_string);
        // Unlike the single-invoice controls, the first argument here is the branch id rather than
        // a transaction id, and the dictionary carries the bill range.
        p1.GenerateInvoice(Session["p_br_id"].ToString(), Session["comp_id"].ToString(), Session["user_id"].ToString(),7,pairs);

      
    }
}
