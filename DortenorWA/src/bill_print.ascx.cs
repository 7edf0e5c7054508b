/*
 * On the first request, prints a bill through Print_pdf.GenerateInvoice, but only when system
 * setting 10 equals "0". It uses the bill id, company id, user id and numeric transaction type
 * stored in session. Setting 9 supplies a printer name, which is placed in a PrinterSettings
 * object; no other path produces output.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Drawing.Printing;
using System.Data.OleDb;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.Hosting;
using dortenor;

public class userControls_bill_print : ControlBase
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

            

            // An absent or empty p_tr_id leaves the control without output.
            if (Session["p_tr_id"] == null || Session["p_tr_id"].ToString().Length == 0)
                return;

            this.load_crystal();

        }
    }

    void load_crystal()
    {
        PrinterSettings SettingPrinter = new PrinterSettings();

        String printer_name = this.get_sys_conf("9");///printer name

        SettingPrinter.PrinterName = printer_name;
        PageSettings pageSetting = new PageSettings();
        
        
        String prt = get_sys_conf("10");
        

        // For any value of setting 10 other than "0", the method ends without calling Print_pdf.
        if (prt == "0")
        {
            String conn_string = this.get_conn_string();

            Print_pdf p1 = new Print_pdf(conn_string);
            // tr_type is stored as text and parsed here: a stored "3" becomes 3, while a missing
            // or non-numeric value throws.
            p1.GenerateInvoice(Session["p_tr_id"].ToString(), Session["comp_id"].ToString(), Session["user_id"].ToString(), int.Parse(Session["tr_type"].ToString()),null);
            
            return;
        }

        if (printer_name.Length == 0)
            return;

    }

    protected void Page_Unload(object sender, EventArgs e)
    {

    }
}
