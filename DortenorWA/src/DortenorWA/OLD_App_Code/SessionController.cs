/*
 * Two Web API GET endpoints that read the login state kept in the session through WebApiConfig. A
 * user counts as signed in only when user_id is non-empty, the pages table exists and it holds a
 * row with id 23. The status endpoint reports that state. Under the same checks, the backup
 * endpoint creates a database backup file and streams it back as an attachment.
 */
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Web.Http;

namespace DortenorWA.OLD_App_Code
{
    public class SessionController : ApiController
    {
        [HttpGet]
        [Route("api/session/status")]
        public IHttpActionResult GetSessionStatus()
        {
            if (string.IsNullOrEmpty(WebApiConfig.user_id) || WebApiConfig.pages_dt == null)
            {
                return Ok(new { loggedIn = false });
            }
            var row = WebApiConfig.pages_dt.Select("id=23");
            if (row == null || row.Length == 0)
                return Ok(new { loggedIn = false });


            var userId = WebApiConfig.user_id;
            // rows carries the id of the matched row, which is always 23 given the filter.
            return Ok(new { loggedIn = true, user_id = userId,rows=row[0]["id"] });
        }

        [HttpGet]
        [Route("api/session/backup")]
        public HttpResponseMessage Backup()
        {
            if (string.IsNullOrEmpty(WebApiConfig.user_id) || WebApiConfig.pages_dt == null)
            {
                // The numbered messages tell the failed check apart: #1 no session login, #2 no
                // page 23, #3 no non-empty backup file.
                return Request.CreateErrorResponse(HttpStatusCode.InternalServerError, "Backup failed#1");
            }
            var row = WebApiConfig.pages_dt.Select("id=23");
            if (row == null || row.Length == 0)
                return Request.CreateErrorResponse(HttpStatusCode.InternalServerError, "Backup failed#2");
            var backupFile = userControls_backup_db.backup_db();
            // The name returned by backup_db is prefixed with userControls_backup_db.path and
            // suffixed with .backup to locate the file.
            string filePath = userControls_backup_db.path + backupFile + ".backup";
            var fi = new FileInfo(filePath);

            // File.Exists is evaluated first, so fi.Length, which throws for a missing file, is
            // read only when the file is there; an empty file also fails.
            if (File.Exists(filePath) && fi.Length>0)
            {
                var response = new HttpResponseMessage(HttpStatusCode.OK);
                // The stream is not closed here; it is handed to StreamContent and released along
                // with the response.
                var fileStream = new FileStream(filePath, FileMode.Open);
                response.Content = new StreamContent(fileStream);
                response.Content.Headers.ContentType = new MediaTypeHeaderValue("application/octet-stream");
                response.Content.Headers.ContentDisposition = new ContentDispositionHeaderValue("attachment")
                {
                    FileName = Path.GetFileName(filePath)
                };
                return response;
            }
            return Request.CreateErrorResponse(HttpStatusCode.InternalServerError, "Backup failed#3");
        }    
    }
}
