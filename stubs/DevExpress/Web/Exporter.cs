// Stand-in for DevExpress (commercial, not served): ASPxGridViewExporter. Writes the rows of the grid named by
// GridViewID (visible leaf columns, captions as header, display text or numbers, total summaries last):
// PDF through iTextSharp (iTextSharp.LGPLv2.Core), XLS / XLSX through NPOI.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Web;
using System.Web.UI;
using DevExpress.Utils;

namespace DevExpress.Web
{
    public class ASPxGridViewExporter : ASPxWebControl
    {
        public string GridViewID { get; set; } = "";
        public string FileName { get; set; } = "";
        public string ReportHeader { get; set; } = "";

        /// <summary>The grid named by GridViewID, looked up in this control's naming containers.</summary>
        public ASPxGridView GridView
        {
            get
            {
                for (Control c = NamingContainer ?? this; c != null; c = c.NamingContainer)
                {
                    if (c.FindControl(GridViewID) is ASPxGridView g) return g;
                    if (c.NamingContainer == null) return c.Page?.FindControl(GridViewID) as ASPxGridView;
                }
                return null;
            }
        }

        protected override void Render(HtmlTextWriter writer) { }

        // ---- the exported table ----
        sealed class Sheet
        {
            internal List<string> Header = new List<string>();
            internal List<object[]> Rows = new List<object[]>();
            internal string[] Totals;
            internal bool Rtl;
            internal string Title = "";
        }

        /// <summary>
        /// Gives one flat line per row, plus at most one totals line: no group rows and no cell
        /// styles. The library's exporter writes grouped grids with their group rows and keeps the
        /// grid's appearance.
        /// </summary>
        Sheet Build()
        {
            var grid = GridView ?? throw new HttpException("ASPxGridViewExporter '" + ID + "': no grid with ID '" + GridViewID + "'.");
            grid.EnsureRows();
            var cols = GridColumnWalk.Leaves(grid.Columns).OfType<GridViewDataColumn>().Where(c => !string.IsNullOrEmpty(c.FieldName)).ToList();
            var s = new Sheet
            {
                Header = cols.Select(c => c.HeaderText).ToList(),
                Rtl = grid.RightToLeft == DefaultBoolean.True || grid.SettingsExport.RightToLeft == DefaultBoolean.True,
                Title = !string.IsNullOrEmpty(ReportHeader) ? ReportHeader : grid.SettingsExport.ReportHeader,
            };
            var rows = grid.OrderedRows;
            for (int i = 0; i < rows.Count; i++)
            {
                var row = rows[i];
                s.Rows.Add(cols.Select(c =>
                {
                    var v = DxData.GetValue(row, c.FieldName);
                    var text = grid.DisplayText(c, row, out _);
                    // numbers stay numbers when the grid shows the number (not a list item's text or the page's own text)
                    return IsNumber(v) && text == DxRender.ToStr(v, c.EditProperties?.DisplayFormatString) ? v : (object)text;
                }).ToArray());
            }
            if (grid.TotalSummary.Count > 0)
                s.Totals = cols.Select(c => string.Join(" ", grid.TotalSummary.Where(t => t.Visible && (t.TargetColumn(false) == c.FieldName || t.TargetColumn(false) == c.Name))
                    .Select(t => grid.SummaryText(t, grid.GetTotalSummaryValue(t), false)))).ToArray();
            return s;
        }

        static bool IsNumber(object v) => v is int || v is long || v is decimal || v is double || v is float || v is short || v is byte;

        // ---- PDF ----
        public void WritePdf(Stream stream)
        {
            var s = Build();
            // Turns the page to landscape when there are more than six header columns. This class
            // has no Landscape property, unlike the library's exporter, which takes the
            // orientation from that setting.
            var doc = new iTextSharp.text.Document(s.Header.Count > 6 ? iTextSharp.text.PageSize.A4.Rotate() : iTextSharp.text.PageSize.A4, 20, 20, 20, 20);
            var writer = iTextSharp.text.pdf.PdfWriter.GetInstance(doc, stream);
            writer.CloseStream = false;
            doc.Open();
            var font = new iTextSharp.text.Font(PdfFont(), 9);
            var bold = new iTextSharp.text.Font(PdfFont(), 9, iTextSharp.text.Font.BOLD);
            int dir = s.Rtl || s.Header.Concat(s.Rows.SelectMany(r => r.Select(x => Convert.ToString(x)))).Any(HasArabic)
                ? iTextSharp.text.pdf.PdfWriter.RUN_DIRECTION_RTL : iTextSharp.text.pdf.PdfWriter.RUN_DIRECTION_LTR;
            var table = new iTextSharp.text.pdf.PdfPTable(Math.Max(1, s.Header.Count)) { WidthPercentage = 100, RunDirection = dir, HeaderRows = 1 };
            if (!string.IsNullOrEmpty(s.Title))
                table.AddCell(new iTextSharp.text.pdf.PdfPCell(new iTextSharp.text.Phrase(s.Title, bold)) { Colspan = Math.Max(1, s.Header.Count), Border = 0, RunDirection = dir });
            foreach (var h in s.Header)
                table.AddCell(new iTextSharp.text.pdf.PdfPCell(new iTextSharp.text.Phrase(h, bold)) { BackgroundColor = new iTextSharp.text.BaseColor(230, 230, 230), RunDirection = dir });
            foreach (var r in s.Rows)
                foreach (var v in r)
                    table.AddCell(new iTextSharp.text.pdf.PdfPCell(new iTextSharp.text.Phrase(IsNumber(v) ? ((IFormattable)v).ToString("#,0.##", null) : Convert.ToString(v), font)) { RunDirection = dir });
            if (s.Totals != null)
                foreach (var t in s.Totals) table.AddCell(new iTextSharp.text.pdf.PdfPCell(new iTextSharp.text.Phrase(t ?? "", bold)) { RunDirection = dir });
            doc.Add(table);
            doc.Close();
        }

        static bool HasArabic(string t) => t != null && t.Any(ch => ch >= '\u0600' && ch <= '\u06FF');

        /// <summary>A font with Arabic glyphs when one is found (Windows Arial, DejaVu Sans), else Helvetica.</summary>
        static iTextSharp.text.pdf.BaseFont PdfFont()
        {
            var candidates = new[]
            {
                Environment.GetEnvironmentVariable("DX_PDF_FONT"),
                Path.Combine(Environment.GetEnvironmentVariable("SystemRoot") ?? "", "Fonts", "arial.ttf"),
                "/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf",
                "/usr/share/fonts/truetype/freefont/FreeSans.ttf",
            };
            foreach (var f in candidates)
                if (!string.IsNullOrEmpty(f) && File.Exists(f))
                    return iTextSharp.text.pdf.BaseFont.CreateFont(f, iTextSharp.text.pdf.BaseFont.IDENTITY_H, iTextSharp.text.pdf.BaseFont.EMBEDDED);
            return iTextSharp.text.pdf.BaseFont.CreateFont(iTextSharp.text.pdf.BaseFont.HELVETICA, iTextSharp.text.pdf.BaseFont.CP1252, false);
        }

        // ---- XLS / XLSX ----
        public void WriteXls(Stream stream) => WriteWorkbook(new NPOI.HSSF.UserModel.HSSFWorkbook(), stream);
        public void WriteXlsx(Stream stream) => WriteWorkbook(new NPOI.XSSF.UserModel.XSSFWorkbook(), stream);

        void WriteWorkbook(NPOI.SS.UserModel.IWorkbook book, Stream stream)
        {
            var s = Build();
            var sheet = book.CreateSheet("Sheet1");
            sheet.IsRightToLeft = s.Rtl;
            int r = 0;
            if (!string.IsNullOrEmpty(s.Title)) sheet.CreateRow(r++).CreateCell(0).SetCellValue(s.Title);
            var hr = sheet.CreateRow(r++);
            for (int c = 0; c < s.Header.Count; c++) hr.CreateCell(c).SetCellValue(s.Header[c]);
            foreach (var row in s.Rows)
            {
                var xr = sheet.CreateRow(r++);
                for (int c = 0; c < row.Length; c++)
                {
                    var cell = xr.CreateCell(c);
                    if (IsNumber(row[c])) cell.SetCellValue(Convert.ToDouble(row[c], System.Globalization.CultureInfo.InvariantCulture));
                    else cell.SetCellValue(Convert.ToString(row[c]) ?? "");
                }
            }
            if (s.Totals != null)
            {
                var tr = sheet.CreateRow(r++);
                for (int c = 0; c < s.Totals.Length; c++) tr.CreateCell(c).SetCellValue(s.Totals[c] ?? "");
            }
            var ms = new MemoryStream();
            book.Write(ms, true);
            ms.Position = 0;
            ms.CopyTo(stream);
        }

        // ---- to the response ----
        public void WritePdfToResponse(string fileName) => ToResponse(fileName, "pdf", "application/pdf", WritePdf);
        public void WriteXlsToResponse(string fileName) => ToResponse(fileName, "xls", "application/vnd.ms-excel", WriteXls);
        public void WriteXlsxToResponse(string fileName) => ToResponse(fileName, "xlsx", "application/vnd.openxmlformats-officedocument.spreadsheetml.sheet", WriteXlsx);

        void ToResponse(string fileName, string ext, string contentType, Action<Stream> write)
        {
            var name = !string.IsNullOrEmpty(fileName) ? fileName : !string.IsNullOrEmpty(FileName) ? FileName
                : !string.IsNullOrEmpty(GridView?.SettingsExport.FileName) ? GridView.SettingsExport.FileName : (GridViewID.Length > 0 ? GridViewID : "export");
            var ms = new MemoryStream();
            write(ms);
            var response = HttpContext.Current.Response;
            response.Clear();
            response.ContentType = contentType;
            response.AddHeader("Content-Disposition", "attachment; filename*=UTF-8''" + Uri.EscapeDataString(name + "." + ext));
            response.BinaryWrite(ms.ToArray());
            response.End();
        }
    }
}
