using System;
using System.Diagnostics;
using System.IO;
using System.Web;
using System.Web.UI;
using DevExpress.Web;
using DevExpress.Web.Bootstrap;
using Npgsql;

// Backup and restore of the port's database with the PostgreSQL client tools (pg_dump / pg_restore),
// connecting as DB.fun's connection string does. Also used by api/session/backup (SessionController).
public partial class userControls_backup_db : dortenor.ControlBase
{
    // Folder of the backup files, ending with a separator: SessionController reads
    // path + backup_db() + ".backup".
    public static string path = Path.Combine(HttpRuntime.AppDomainAppPath ?? Path.GetTempPath(), "App_Data", "backup") + Path.DirectorySeparatorChar;

    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
    }

    // The connection string of the current request's database, as DB.fun builds it.
    static NpgsqlConnectionStringBuilder conn_builder()
    {
        return new NpgsqlConnectionStringBuilder(new DB.fun().get_conn_string());
    }

    // Runs a PostgreSQL client tool against the database; returns the exit code, error text in err.
    static int run_pg_tool(string tool, string args, NpgsqlConnectionStringBuilder cs, out string err)
    {
        ProcessStartInfo si = new ProcessStartInfo(tool,
            string.Format("-h \"{0}\" -p {1} -U \"{2}\" {3}", cs.Host, cs.Port, cs.Username, args));
        si.UseShellExecute = false;
        si.RedirectStandardError = true;
        si.RedirectStandardOutput = true;
        si.EnvironmentVariables["PGPASSWORD"] = cs.Password ?? "";
        using (Process p = Process.Start(si))
        {
            p.StandardOutput.ReadToEndAsync();
            err = p.StandardError.ReadToEnd();
            p.WaitForExit();
            return p.ExitCode;
        }
    }

    // Dumps the database (custom format) into path + name + ".backup" and returns the name, or ""
    // when pg_dump failed. The backup date is kept in sys_conf 22 (shown on the dashboard).
    public static string backup_db()
    {
        NpgsqlConnectionStringBuilder cs = conn_builder();
        Directory.CreateDirectory(path);
        string name = cs.Database + "_" + DateTime.Now.ToString("yyyyMMdd_HHmmss");
        string file = path + name + ".backup";
        string err;
        if (run_pg_tool("pg_dump", "-Fc -f \"" + file + "\" \"" + cs.Database + "\"", cs, out err) != 0)
        {
            DB.fun.WriteErrorToFile(new Exception("pg_dump: " + err));
            return "";
        }
        try
        {
            new DB.fun().exec(new[] { "insert into sys_conf(id,value_) values(22,@d) on conflict(id) do update set value_=excluded.value_" },
                DB.fun.p("d", DateTime.Now.ToString("yyyy-MM-dd HH:mm")));
        }
        catch { } // exec wrote the error
        return name;
    }

    protected void btn_save_Click(object sender, EventArgs e)
    {
        string name = backup_db();
        string file = path + name + ".backup";
        if (name.Length == 0 || !File.Exists(file))
        {
            result_out.Text = "فشل حفظ النسخة الاحتياطية";
            return;
        }
        // The dump is sent to the browser as a download.
        Response.Clear();
        Response.ContentType = "application/octet-stream";
        Response.AddHeader("Content-Disposition", "attachment; filename=" + name + ".backup");
        Response.TransmitFile(file);
        Response.Flush();
        HttpContext.Current.ApplicationInstance.CompleteRequest();
        Response.End();
    }

    protected void ASPxUploadControl2_FileUploadComplete(object sender, FileUploadCompleteEventArgs e)
    {
        NpgsqlConnectionStringBuilder cs = conn_builder();
        Directory.CreateDirectory(path);
        string file = path + "restore_" + DateTime.Now.ToString("yyyyMMdd_HHmmss") + ".backup";
        e.UploadedFile.SaveAs(file);

        // Objects of the dump replace the database's own; the pooled connections are dropped first.
        NpgsqlConnection.ClearAllPools();
        string err;
        int code = run_pg_tool("pg_restore", "--clean --if-exists --no-owner -d \"" + cs.Database + "\" \"" + file + "\"", cs, out err);
        string msg = code == 0 ? "تم استرجاع النسخة الاحتياطية" : "فشل استرجاع النسخة الاحتياطية: " + err;
        if (code != 0)
            DB.fun.WriteErrorToFile(new Exception("pg_restore: " + err));
        e.CallbackData = msg;
        result_out.Text = msg;
    }
}
