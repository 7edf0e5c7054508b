/*
 * Serves downloads in two query-string forms. With print, it writes out the json_ column of the
 * thr_bills row whose file_name matches and whose date_ is at most two minutes old, and it does
 * this before any permission check. Otherwise it requires pageView after VerifyPermission(15),
 * looks up a bills row by id and xml_file, and streams that file from UploadFiles as an attachment
 * through download_file. send_data posts a JSON string to an api path under a given endpoint.
 */
using System;
using System.Data;
using System.Web.UI;

using System.Linq;
using System.Security.Cryptography;
using System.Web;

using System.Web.Security;

using Microsoft.AspNet.Identity;
using Microsoft.AspNet.Identity.Owin;
using Microsoft.Owin.Security;
using DevExpress.XtraReports.UI;
using System.Security.Policy;
using System.Web.Services;


using System.IO;
using System.Text.Json;

using System.Net;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Runtime.Remoting.Contexts;

using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;


using static dortenor.reports.report_mangers;

using DevExpress.XtraReports.UI;


using System.Data.OleDb;

using DevExpress.XtraReports.Web.WebDocumentViewer;
using DevExpress.XtraReports.Web.ReportDesigner;
using DevExpress.XtraReports.UI;
using static System.Net.Mime.MediaTypeNames;

public partial class pages_download_ : dortenor.PageBase
{
    protected void Page_Load(object sender, EventArgs e)
    {
        if (!IsPostBack)
        {
           

          
            if (Request.QueryString["print"] != null)
            {

                DB.fun db_print = define_db();

                // Single quotes are doubled so the value stays inside the SQL literal.
                // EXTRACT(EPOCH ...)/60 gives the row's age in minutes, so a row written 90
                // seconds ago (1.5) matches and one from 150 seconds ago (2.5) does not.
                string json_bill = db_print.excute_query("select json_ from thr_bills where file_name='" + Request.QueryString["print"].Replace("'", "''") + "' and EXTRACT(EPOCH FROM (current_timestamp - date_))/60 <=2");

              
                string baseUrl = HttpContext.Current.Request.Url.GetLeftPart(UriPartial.Authority);

                // The query result becomes the whole response, and the load returns before the
                // permission check below.
                Response.Write(json_bill);
                return;
            }

            VerifyPermission(15);


            if (!pageView)
            {
                Response.Redirect("../Account/Login.aspx?url=" + Server.UrlEncode(Request.Url.AbsoluteUri));
            }

            // All three of id, fid and name must be present; otherwise the page writes nothing.
            if (Request.QueryString["id"] == null || Request.QueryString["fid"] == null || Request.QueryString["name"] == null)
            {
                return;
            }

            DB.fun db = define_db();
            DataTable dt;


            // The last clause compares two literals, so it is true only when name is exactly xml;
            // name=xml yields 'xml'='xml'.
            dt = db.Get_Data("select * from " + "bills" + " where id= '" + Request.QueryString["id"].Replace("'", "''") + "' and xml_file='" + Request.QueryString["fid"].Replace("'", "''") + "'" + " "+ " and '"+ Request.QueryString["name"].Replace("'", "''") +"'" + "='" + "xml" + "'");

            // A null table or no matching row ends the load silently.
            if (dt == null || dt.Rows.Count == 0)
            {
                return;
            }

            // The stored xml_file value serves as both the path under UploadFiles and the file
            // name offered to the browser.
            download_file(dt.Rows[0]["xml_file"].ToString(), "xml", dt.Rows[0]["xml_file"].ToString());
        }

        
    }

    [System.Web.Http.HttpPost]
    public System.Net.Http.HttpResponseMessage AddBusinessUsersToBusinessUnit(object request)
    {
        // Always answers 401 Unauthorized; the request argument is not read.
        return new System.Net.Http.HttpResponseMessage(System.Net.HttpStatusCode.Unauthorized);
    }

    public void send_data(string json_, string end_point,string file_name)
    {
        try
        {
            using (WebClient wc = new WebClient())
            {              
                // For end_point E and file_name F the target is E/api/F; the text the server sends
                // back is not used.
                string URI = end_point + "/api/" + file_name;
                wc.Headers.Add("user-agent", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; .NET CLR 1.0.3705;)");

                wc.Headers[HttpRequestHeader.ContentType] = "application/json";

                string HtmlResult = wc.UploadString(URI, json_);
            }

        }
        catch (Exception ex)
        {
          throw ex;
        }

    }

    private void download_file(string r_filename, string doc_type, string d_filename)
    {

        string path = Server.MapPath("~/UploadFiles\\" + r_filename);
        if (System.IO.File.Exists(path))
        {



            Response.AddHeader("Content-Disposition", "attachment; filename=" + d_filename);
            Response.ContentType = doc_type;
            Response.TransmitFile(path);
            // Response.End stops the page once the file is sent, so no page markup is appended to
            // it.
            Response.End();


        }
        else
        {
            Response.SuppressContent = false;
            Response.Write("No file is found");
            Response.End();


        }

    }
}
