/*
 * Saves an uploaded .xlsx under a random name, reads its first sheet with ExcelDataReader and
 * stores the first seven cells of each data row as text in excel_log, tagged with the session's
 * user. Every statement goes through exec, which adds the @u parameter. A grid callback runs
 * validate_excel_account for the company and user: "0" sends the browser to add_account_tree.aspx,
 * and any other result rebinds the grid and sets cpFailure.
 */
using System;
using System.IO;
using System.Linq;
using System.Web.UI.WebControls;
using DevExpress.Web;
using ExcelDataReader;
using Npgsql;

// Code-behind of ~/userControls/excel_import_account.ascx (importing accounts from an .xlsx, page
// excel_import_account.aspx); generated class: 002/excel_import_account.ascx.designer.vb. Same flow
// as the item import (excel_import.2.aspx.cs): the rows go into excel_log, validate_excel_account
// (database/53_accounts_import.sql) checks them and, when all are right, creates the accounts.
public class userControls_excel_import_account : dortenor.ControlBase
{
    protected DevExpress.Web.Bootstrap.BootstrapButton ASPxButton1;
    protected DevExpress.Web.Bootstrap.BootstrapUploadControl ASPxUploadControl2;
    protected ASPxLabel ASPxLabel1;
    protected DevExpress.Web.Bootstrap.BootstrapGridView ASPxGridView1;
    protected SqlDataSource SqlDataSource1;

    private string comp_id = "0";
    private string user_id = "1";
    public const string UploadDirectory = "~/UploadFiles/";


    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
        comp_id = Session["comp_id"].ToString();
        user_id = Session["user_id"].ToString();
        // Runs on every request, callbacks and uploads included.
        VerifyPermission(1);
        if (!IsPostBack)
        {
            // Clears rows left from an earlier import, so the hidden grid starts empty.
            exec("delete from excel_log where user_id=@u");
            ASPxGridView1.DataBind();
            ASPxGridView1.ClientVisible = false;
        }
    }

    int exec(string sql, params NpgsqlParameter[] ps)
    {
        // Appends @u to the caller's parameters, so any SQL here may use it; int.Parse throws if
        // the session's user_id isn't an integer.
        return define_db().exec(new[] { sql }, ps.Concat(new[] { DB.fun.p("u", int.Parse(user_id)) }).ToArray());
    }

    protected void ASPxUploadControl2_FileUploadComplete(object sender, FileUploadCompleteEventArgs e)
    {
        string extension = Path.GetExtension(e.UploadedFile.FileName);
        string urlPath = UploadDirectory + Path.ChangeExtension(Path.GetRandomFileName(), extension);
        string serverFileName = MapPath(urlPath);
        // Does nothing when the folder already exists, so SaveAs always has a folder to write
        // into.
        Directory.CreateDirectory(MapPath(UploadDirectory));
        e.UploadedFile.SaveAs(serverFileName);
        e.CallbackData = e.UploadedFile.FileName + "|" + ResolveClientUrl(urlPath) + "|" + (e.UploadedFile.ContentLength / 1024) + " KB";
        process_data(serverFileName);
    }

    // The first sheet, row 1 the captions: name, phone, address, debit, credit, parent account, currency.
    void process_data(string file_name)
    {
        // A second upload replaces the rows of the first, not adds to them.
        exec("delete from excel_log where user_id=@u");
        using (FileStream stream = File.Open(file_name, FileMode.Open, FileAccess.Read))
        using (IExcelDataReader reader = ExcelReaderFactory.CreateReader(stream))
        {
            // Skips the caption row; on an empty sheet both this Read and the loop's Read return
            // false.
            reader.Read();
            while (reader.Read())
            {
                var ps = new NpgsqlParameter[7];
                for (int j = 0; j < 7; j++)
                {
                    // Short rows are padded: a row with 5 cells gives "" for f6 and f7.
                    object v = j < reader.FieldCount ? reader.GetValue(j) : null;
                    // Values are bound by name, so quotes in cell text need no doubling.
                    ps[j] = new NpgsqlParameter("f" + (j + 1), v == null ? "" : v.ToString().Trim());
                }
                exec("insert into excel_log(f1,f2,f3,f4,f5,f6,f7,user_id) values(@f1,@f2,@f3,@f4,@f5,@f6,@f7,@u)", ps);
            }
        }
    }

    // 1: the upload is done: check and import, or show the rows with their errors.
    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
        // Any other parameter leaves the page as it is.
        if (e.Parameters != "1") return;
        // The function returns one value, read from the first row and column.
        string result = define_db().query("select validate_excel_account(@c,@u)",
            new NpgsqlParameter("c", int.Parse(comp_id)), new NpgsqlParameter("u", int.Parse(user_id))).Rows[0][0].ToString();
        if (result == "0")
            ASPxWebControl.RedirectOnCallback("add_account_tree.aspx");
        else
        {
            ASPxGridView1.DataBind();
            ASPxGridView1.JSProperties["cpFailure"] = true;
        }
    }

    // The sample file's captions.
    protected void ASPxButton1_Command(object sender, CommandEventArgs e)
    {
        Response.Redirect("~/UploadFiles/Accounts_Sample.xlsx");
    }
}
