/*
 * Takes an uploaded workbook, saves it under a random name in the upload folder and copies each
 * row after the first of its first sheet into excel_log for the session's user. A grid callback
 * then asks the database function validate_excel to check those rows. Page_Load and process_data
 * reread comp_id and user_id from the session, and both a first load and an upload clear the
 * user's earlier excel_log rows. A result of "0" with rows present redirects to items.aspx; any
 * other result rebinds the grid and sets cpFailure for the client.
 */
using System;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using Excel = Microsoft.Office.Interop.Excel;
using System.IO;
using System.Runtime.InteropServices;
using DevExpress.Web;
using dortenor;

public class userControls_excel_import : ControlBase
{
    protected DevExpress.Web.Bootstrap.BootstrapButton ASPxButton1;
    protected DevExpress.Web.Bootstrap.BootstrapUploadControl ASPxUploadControl2;
    protected ASPxLabel ASPxLabel1;
    protected DevExpress.Web.Bootstrap.BootstrapGridView ASPxGridView1;
    protected SqlDataSource SqlDataSource1;

    /// <summary>
    /// Defaults only: Page_Load overwrites both from the session on every request, before any SQL
    /// here uses them.
    /// </summary>
    private string comp_id = "0";
    private string user_id = "1";

    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
        comp_id = Session["comp_id"].ToString();
        user_id = Session["user_id"].ToString();
        if (!IsPostBack)
        {
            reset_sessions_info();
            comp_id = Session["comp_id"].ToString();
            user_id = Session["user_id"].ToString();
            // Makes sure excel_log exists and empties this user's rows, so the hidden grid starts
            // with nothing in it.
            create_table();
            this. ASPxGridView1.DataBind();
            ASPxGridView1.ClientVisible = false;
        }
    }
    void create_table()
    {
        DB.fun db = define_db();
        string query = @"create table if not exists excel_log(id serial,f1 text,f2 text,f3 text,f4 text,f5 text,f6 text,
f7 text,f8 text,user_id integer,error text)";
        string query2 = "delete from excel_log where user_id="+user_id;
       // Both statements run in one transaction: the table is created before the delete runs
       // against it.
       db.ExecuteTransaction(new string[] {query,query2 });
       string  upd="alter table excel_log add f9 text,add f10 text";
        db.excute_query(upd);
        
     
    }
    public const string UploadDirectory = "~/UploadFiles/";
    protected void ASPxUploadControl2_FileUploadComplete(object sender, DevExpress.Web.FileUploadCompleteEventArgs e)
    {
        string extension = System.IO.Path.GetExtension(e.UploadedFile.FileName);
        // A random name keeps two uploads of the same file from overwriting each other; the
        // original extension is kept.
        string fileName = System.IO.Path.ChangeExtension(System.IO.Path.GetRandomFileName(), extension);

        string urlPath = UploadDirectory + fileName;
        string serverFileName = MapPath(urlPath);
        e.UploadedFile.SaveAs(serverFileName);

        string sourceFileName = e.UploadedFile.FileName;
        string downloadUrl = ResolveClientUrl(urlPath);
        long sizeInKilobytes = e.UploadedFile.ContentLength / 1024;
        string sizeText = sizeInKilobytes.ToString() + " KB";
        // The client gets "name|url|size". For example, a 12800-byte file gives 12800 / 1024 = 12
        // by integer division, so the size part is "12 KB".
        e.CallbackData = sourceFileName + "|" + downloadUrl + "|" + sizeText;

        process_data(serverFileName);
    }

    void process_data(string file_name)
    {
        reset_sessions_info();
        comp_id = Session["comp_id"].ToString();
        user_id = Session["user_id"].ToString();

        Excel.Application xlApp = new Excel.Application();

        if (xlApp != null)
        {
            Excel.Workbooks xlWorkbooks = null;
            Excel.Workbook xlWorkbook = null;
            Excel.Worksheet xlWorksheet = null;
            Excel.Range xlRange = null;
            try
            {
            xlWorkbooks = xlApp.Workbooks;
            // The third argument opens the workbook read-only.
            xlWorkbook = xlWorkbooks.Open(file_name, 0, true, 5, "", "", true, Excel.XlPlatform.xlWindows, "\t", false, false, 0, true, 1, 0);
            xlWorksheet = (Excel.Worksheet)xlWorkbook.Sheets[1];
            xlRange = xlWorksheet.UsedRange;
            int rowCount = xlRange.Rows.Count;
            int colCount = xlRange.Columns.Count;
             DB.fun db= define_db();
            db.excute_query_update_del("delete from excel_log where user_id="+user_id);
            
            // Row 1 holds the captions and is skipped; rows are read up to the used range's row
            // count.
            for (int i = 2; i <= rowCount; i=i+1)
            {
                // There are ten slots. Cells of columns 1 to 9 go to slots 0 to 8 (f1 to f9), and
                // the user id goes to slot 9 for {9}. The "0" in f3 and f4 lasts only when the
                // sheet has fewer than 3 or 4 columns. Slots left null print as '' through
                // string.Format.
                string[] fs = new string[10];
                fs[2] = "0";
                fs[3] = "0";
                fs[9] = user_id;
                // Columns beyond the ninth are ignored.
                for (int j = 1; j <= Math.Min(colCount, 9); j++)
                {
                    Excel.Range cellValue = xlWorksheet.Cells[i, j] as Excel.Range;
                    string sa;
                    try
                    {
                        // An empty cell becomes ""; any other value becomes its trimmed text.
                        sa = cellValue.Value == null ? "" : cellValue.Value.ToString().Trim();
                    }
                    finally
                    {
                        // Each cell's reference is released even when reading it throws, so
                        // Excel's count of live references keeps falling.
                        if (cellValue != null) release_com(cellValue);
                    }
                      // Doubling quotes keeps a value inside its '...' literal: O'Neil becomes
                      // O''Neil.
                      fs[j-1]= sa.Replace("'", "''");
                }
                string qq = @"insert into excel_log(f1,f2,f3,f4,f5,f6,f7,f8,f9,user_id) values('{0}',
            '{1}','{2}','{3}','{4}','{5}','{6}','{7}','{8}','{9}')";
                string q = string.Format(qq, fs);

               db.excute_query_update_del(q);
            }


            }
            finally
            {
                // Inner objects are released first, then the workbook is closed, and last the
                // application quits.
                if (xlRange != null) release_com(xlRange);
                if (xlWorksheet != null) release_com(xlWorksheet);
                if (xlWorkbook != null)
                {
                    xlWorkbook.Close();
                    release_com(xlWorkbook);
                }
                if (xlWorkbooks != null) release_com(xlWorkbooks);
                xlApp.Quit();
                release_com(xlApp);
            }
        }
    }


    // Excel's COM objects are released; the Excel stand-in's objects are not COM objects.
    static void release_com(object o)
    {
        if (Marshal.IsComObject(o)) Marshal.ReleaseComObject(o);
    }

    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
        DB.fun db= define_db();
        // Only the parameter "1" triggers the check.
        if (e.Parameters.Length>0 && e.Parameters.ToString().Equals("1"))
        {
            
            if (db.excute_query("select validate_excel("+comp_id+","+user_id+")").Equals("0"))
            {
                // When there are no rows, a "0" result leaves the page as it is.
                if(db.excute_query(" select count(*) from excel_log where user_id="+Session["user_id"].ToString())!="0")
                ASPxWebControl.RedirectOnCallback("items.aspx");

            }
            else
            {
                this.ASPxGridView1.DataBind();
                // The client reads cpFailure after the callback, and the rebound grid shows the
                // rows.
                ASPxGridView1.JSProperties["cpFailure"] =  true;
            }
        } 
    }

    protected void ASPxButton1_Command(object sender, CommandEventArgs e)
    {
        Response.Redirect("~/UploadFiles/Items_Sample.xlsx");
    }
}
