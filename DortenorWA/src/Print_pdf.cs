/*
 * Builds right-to-left A4 PDF documents with iTextSharp from SQL query results and streams them to
 * the current HTTP response. The documents are bills, vouchers, journal entries, account
 * statements and plain data tables. The Generate methods open a Document on a MemoryStream and add
 * a company letterhead from print_header plus tables built for the document type. They then draw
 * footer text or a rule straight onto the page, close the document and pass the stream to
 * DownloadPDF. Ids and text go through sql_num, sql_text or sql_name before being spliced into
 * query text. The header DataTable returned through an out parameter feeds the detail and footer
 * builders.
 */
using System;
using System.Data.SqlClient;
using System.Configuration;
using System.Web.Security;
using System.Text.RegularExpressions;
using System.Drawing;
using System.Drawing.Imaging;
using System.Data;
using System.Web;
using System.Text;
using System.Security.Cryptography;
using System.Net.Mail;
using System.Globalization;
using iTextSharp;
using iTextSharp.text;
using iTextSharp.text.html;
using iTextSharp.text.html.simpleparser;
using iTextSharp.text.pdf;
using System.IO;
using System.Collections.Generic;
using System.Linq;
using System.Drawing.Drawing2D;
using OpenQA.Selenium;
using OpenQA.Selenium.Chrome;
using QRCoder;
using Font = iTextSharp.text.Font;
using Image = System.Drawing.Image;
using Rectangle = iTextSharp.text.Rectangle;


/// <summary>
/// One instance builds one document at a time, because the diff_qty field is reset by every
/// print_bill_details call and read later by print_bill_footer.
/// </summary>
public class Print_pdf
{
    /// <summary>
    /// Signature strings matched against the first 300 decoded characters of a stored logo.
    /// ConvertOleObjectToByteArray tries them in declaration order and cuts the value at the first
    /// one that is present.
    /// </summary>
    private const string BITMAP_ID_BLOCK = "BM";
    private const string JPG_ID_BLOCK = "\xff\xd8\xff";
    private const string PNG_ID_BLOCK = "\x89PNG\r\n\x1a\n";
    private const string GIF_ID_BLOCK = "GIF8";
    private const string TIFF_ID_BLOCK = "II*\0";
    /// <summary>
    /// Start offset used by ConvertOleObjectToByteArray when none of the signature strings appears
    /// in that prefix.
    /// </summary>
    private const int DEFAULT_OLEHEADERSIZE = 78; 
    /// <summary>
    /// Sum of the diff_qty column over the rows of a stock reconciliation. print_bill_details
    /// resets and fills it while emitting rows, and print_bill_footer shows it as the total for
    /// offer_flag 7 with ext_params. The footer total is only right after the details have run on
    /// the same instance.
    /// </summary>
    private double diff_qty = 0;
    private string db_name = "";
    public Print_pdf(string db_name)
    {
     this.db_name = db_name;     
    }

    /// <summary>
    /// Formats a numeric string for display by handing it to format_number, so it gets the
    /// configured rounding and trailing-zero trimming; non-numeric input throws FormatException
    /// there.
    /// </summary>
    public string num_format(string num)
    {
        return format_number(num);
    }


    /// <summary>
    /// Rounds to the configured number of decimals, formats as currency in the current culture
    /// without its symbol, then trims trailing zeros. Example with round=2 under a culture that
    /// writes 1234.5 as $1,234.50: rounding keeps 1234.5, the c2 format gives "$1,234.50", removing
    /// the symbol leaves "1,234.50", and TrimEnd returns "1,234.5".
    /// </summary>
    public string format_number(Object Value)
    {
        // Decimal count comes from the 'round' app setting; get_web_conf falls back to 5 when that
        // setting is absent or not an integer.
        var round = get_web_conf("round");
        // The value is parsed from its string form in the current culture, so DBNull (whose text
        // is empty) or any non-numeric value throws FormatException here.
        var val = System.Math.Round(double.Parse(Value.ToString()), round);

        // The currency format adds group separators and a fixed number of decimals; stripping the
        // culture's currency symbol leaves just the grouped number.
        string result = string.Format("{0:c" + round.ToString() + "}", val).Replace(System.Globalization.NumberFormatInfo.CurrentInfo.CurrencySymbol, "");
        result = TrimEnd(result);
        return result;

    }

    /// <summary>
    /// Reads an integer app setting by name and returns 5 whenever it cannot, whatever the name
    /// asked for.
    /// </summary>
    public int get_web_conf(string param_name_)
    {

        var len_ = 5;
        // int.Parse throws on a missing key (null) or on non-integer text; the empty catch
        // swallows either, so the default stands.
        try { len_ = int.Parse(ConfigurationManager.AppSettings[param_name_]); }
        catch { }

        return len_;

    }

    /// <summary>
    /// Trims trailing zeros and a trailing dot from a formatted number by replacing them with a
    /// space, trimming between the two passes. Zeros before the dot are kept because the match must
    /// run to the end of the text. Examples: "1,234.500" gives "1,234.5", "100.0" gives "100 ", and
    /// "2.000" gives "2 ". The result therefore ends in a space when the dot itself is removed.
    /// </summary>
    public string TrimEnd(string inp_)
    {
        string result = inp_;

        // Only text with a dot after its first character is touched, so whole numbers such as
        // "1,500" pass through unchanged.
        if (result.IndexOf(".") > 0)
        {
            // The leftmost possible match wins, so the lazy 0+? still spans the whole trailing run
            // of zeros that reaches $. A run of zeros followed by another digit cannot match.
            result = Regex.Replace(result.Trim(), "0+?$"," ");
            result = Regex.Replace(result.Trim(), "[.]$"," ");
        }
        return result;
    }
    /// <summary>
    /// Two-decimal display used for the statement's debit and credit columns. It formats with N2,
    /// drops a ".00" fraction and shows zero as blank. In a culture using ',' for groups and '.'
    /// for decimals, "1500" gives "1,500" and "2.5" gives "2.50".
    /// </summary>
    public string num_format2(string num)
    {
        string result = string.Format("{0:N2}", double.Parse(num));
        result = result.Replace(".00", "");
        // After the replace, an exact zero has become "0" and is returned as blank. Small values
        // such as 0.004 also format as "0.00" and end up blank.
        if(result=="0") return "";
        return result;
    }

    /// <summary>
    /// Gate for values spliced into SQL as numbers. Trimmed text passes only when it is an optional
    /// minus sign followed by digits. Anything else becomes an empty string, including null, "1.5"
    /// and "12a".
    /// </summary>
    private static string sql_num(object value)
    {
        string text = value == null ? "" : value.ToString().Trim();
        return Regex.IsMatch(text, @"^-?\d+$") ? text : "";
    }

    /// <summary>
    /// Doubles every single quote so the value stays inside a quoted SQL literal: it's becomes
    /// it''s. Null becomes an empty string.
    /// </summary>
    private static string sql_text(string value)
    {
        return value == null ? "" : value.Replace("'", "''");
    }

    /// <summary>
    /// Accepts only identifier-shaped names for splicing as a table name: a letter or underscore
    /// first, then letters, digits, underscores or dots, so schema.table passes. Anything with
    /// spaces, quotes or a leading digit becomes an empty string.
    /// </summary>
    private static string sql_name(string value)
    {
        return value != null && Regex.IsMatch(value, @"^[A-Za-z_][A-Za-z0-9_.]*$") ? value : "";
    }

    /// <summary>
    /// Returns the data access object the instance methods query through. The static logo helpers
    /// call dortenor.ControlBase.define_db2 directly because they have no instance.
    /// </summary>
    public DB.fun define_db()
    {
        DB.fun f = dortenor.ControlBase.define_db2();
        return f;
    }


    /// <summary>
    /// Extracts raw image bytes from a stored logo value by skipping everything before the first
    /// recognised signature, or a fixed header size when none is found. Returns null for null or
    /// DBNull; any other value that is not a byte[] makes the cast throw InvalidCastException.
    /// </summary>
    public static byte[] ConvertOleObjectToByteArray(object content)
    {
        if (content != null && !(content is System.DBNull))
        {
            

            byte[] @val = (byte[])content;

            byte[] imageData = null;

            // The bytes are decoded to text only so the signatures can be found with IndexOf; the
            // index found is then used as a byte offset into the original array.
            System.Text.Encoding encoding = System.Text.Encoding.UTF7;
            string fileContent = encoding.GetString(@val);
            // The search covers only the first 300 characters, and a value that decodes to fewer
            // characters makes Substring throw ArgumentOutOfRangeException.
            string pre = fileContent.Substring(0, 300);
            int beginning = -1;

            // The checks run in a fixed priority, not by position. If the prefix held the
            // JPG_ID_BLOCK text at 0 and the BITMAP_ID_BLOCK text at 120, the cut would be at 120.
            if (pre.IndexOf(BITMAP_ID_BLOCK) != -1)
            {
                beginning = pre.IndexOf(BITMAP_ID_BLOCK);
            }
            else if (pre.IndexOf(JPG_ID_BLOCK) != -1)
            {
                beginning = pre.IndexOf(JPG_ID_BLOCK);
            }
            else if (pre.IndexOf(PNG_ID_BLOCK) != -1)
            {
                beginning = pre.IndexOf(PNG_ID_BLOCK);
            }
            else if (pre.IndexOf(GIF_ID_BLOCK) != -1)
            {
                beginning = pre.IndexOf(GIF_ID_BLOCK);
            }
            else if (pre.IndexOf(TIFF_ID_BLOCK) != -1)
            {
                beginning = pre.IndexOf(TIFF_ID_BLOCK);
            }
            // No signature was found, so the image is assumed to start after DEFAULT_OLEHEADERSIZE
            // bytes.
            if (beginning == -1)
            {
                beginning = DEFAULT_OLEHEADERSIZE;
            }

            imageData = new byte[@val.Length - beginning];

            // Copies from the cut point to the end, so a 1,000-byte value cut at 78 yields its
            // last 922 bytes.
            System.IO.MemoryStream m = new System.IO.MemoryStream();
            m.Write(@val, beginning, @val.Length - beginning);
           
                imageData = m.ToArray();
                m.Close();
                m.Dispose();
            
            return imageData;
        }
        return null;

    }

    /// <summary>
    /// Loads a company's logo, resizes it to fit 160×170 and saves it as a JPEG under /UploadFiles,
    /// named from port_ and comp_id. It returns that site-relative path, so port_ 80 and comp_id 3
    /// give "/UploadFiles/80-3.jpg". Returns "" when the logo column is null. A company id with no
    /// row makes Rows[0] throw, and a file with the same name is overwritten.
    /// </summary>
    public static string ConvertOleObjectToImage(object comp_id,int port_)
    {
        // Static, so it opens its own data access object instead of going through define_db.
        DB.fun f = dortenor.ControlBase.define_db2();
        Object @val = f.Get_Data("select logo from companies where id=" + sql_num(comp_id)).Rows[0][0];
        if (
            @val == null || @val is System.DBNull ||
            comp_id == null || comp_id is System.DBNull)
        {
            return "";
        }

        ImageConverter imageConverter = new ImageConverter();
        // ImageConverter turns the extracted bytes into an Image.
        Image img = (Image)imageConverter.ConvertFrom(ConvertOleObjectToByteArray(@val));
        Image imgout = ResizeImage(img, new Size(160, 170));
        string file_name = "/UploadFiles/" + port_ + "-" + comp_id + ".jpg";
        // MapPath needs HttpContext.Current, so this only works while a request is being served.
        imgout.Save(System.Web.HttpContext.Current.Server.MapPath("~" + file_name), ImageFormat.Jpeg);
        return file_name;


    }


    /// <summary>
    /// Same company lookup as ConvertOleObjectToImage, but it returns the extracted image bytes, or
    /// null when the logo column is null.
    /// </summary>
    public static byte[] ConvertOleObjectToByteArray(object comp_id,int port_)
    {
        DB.fun f = dortenor.ControlBase.define_db2();
        Object @val = f.Get_Data("select logo from companies where id=" + sql_num(comp_id)).Rows[0][0];
        if (
            @val == null || @val is System.DBNull ||
            comp_id == null || comp_id is System.DBNull)
        {
            return null;
        }
        return ConvertOleObjectToByteArray(@val);
   
    }

    /// <summary>
    /// Scales an image to fit inside size while keeping its aspect ratio, using the smaller of the
    /// width and height ratios. Example: 320×200 into 160×170 gives ratios 0.5 and 0.85, so 0.5 is
    /// used and the result is 160×100. Small images are enlarged, so 80×85 becomes 160×170.
    /// </summary>
    private static Image ResizeImage(Image imgToResize, System.Drawing.Size size)
    {
        int sourceWidth = imgToResize.Width;
        int sourceHeight = imgToResize.Height;
        float nPercent = 0;
        float nPercentW = 0;
        float nPercentH = 0;
        nPercentW = (float)size.Width / (float)sourceWidth;
        nPercentH = (float)size.Height / (float)sourceHeight;
        nPercent = Math.Min(nPercentW, nPercentH);
        // The casts truncate: 300×199 into 160×170 uses a factor of about 0.5333 and yields
        // 160×106.
        int destWidth = (int)(sourceWidth * nPercent);
        int destHeight = (int)(sourceHeight * nPercent);
        // A new Bitmap is returned and the source image is not disposed here; disposing the result
        // is left to the caller.
        Bitmap b = new Bitmap(destWidth, destHeight);
        Graphics g = Graphics.FromImage((Image)b);
        g.InterpolationMode = InterpolationMode.HighQualityBicubic;
        g.DrawImage(imgToResize, 0, 0, destWidth, destHeight);
        g.Dispose();
        return (Image)b;
    }

    /// <summary>
    /// Builds the company letterhead as a three-column right-to-left table: contact text, logo, and
    /// the param1/param2 text, plus a full-width tax number row when there is one. The borders are
    /// arranged so the cells form one outlined box. Returns null when the company query returns
    /// null; an id with no company row makes Rows[0] throw.
    /// </summary>
    public PdfPTable print_header(string comp_id)
    {
        DB.fun f = define_db();
        // COALESCE turns missing name, gsm, address and param fields into empty strings so the
        // lines still stack; logo and tax_no are read through a.*.
        string query = string.Format(@"select a.*,COALESCE(a.param1,'') param1_,COALESCE(a.param2,'') param2_,COALESCE(a.name,'') name_,COALESCE(a.gsm,'') gsm_,COALESCE(a.address,'') address_ from companies a where id={0}",sql_num(comp_id));     
        var dt_comp = f.Get_Data(query);
        if (dt_comp == null)
        {
            return null;
        }
        float borderThickness = 0.1f;
        BaseColor headerBackgroundColor = WebColors.GetRgbColor("#EEEEEE");
        BaseColor borderColor = new BaseColor(System.Drawing.Color.Gray);
        
        // Arial is loaded from the Windows fonts folder with Identity-H and embedded, so Arabic
        // text renders with real glyphs in the PDF.
        string pdfFont = System.Environment.GetEnvironmentVariable("SystemRoot") + "\\fonts\\Arial.ttf";
        BaseFont bfArabic = BaseFont.CreateFont(pdfFont, BaseFont.IDENTITY_H, BaseFont.EMBEDDED);
        Chunk theTeamChunk = new Chunk();
        Font arbicFont = new Font(bfArabic, 10, theTeamChunk.Font.Style, theTeamChunk.Font.Color);
        theTeamChunk.Font = arbicFont;

        // head_right_txt ends up in the cell named head_left, and head_left_txt in the cell named
        // head_right.
        string head_right_txt = dt_comp.Rows[0]["param1_"]?.ToString()+ "\n" +
            dt_comp.Rows[0]["param2_"]?.ToString() ;
        string head_left_txt = dt_comp.Rows[0]["name_"]?.ToString() + "\n" +
            dt_comp.Rows[0]["gsm_"]?.ToString() + "\n" +
            dt_comp.Rows[0]["address_"]?.ToString();


        // With RUN_DIRECTION_RTL the first cell added lands in the rightmost column. The 40/20/40
        // widths therefore read, from right to left, as contact text, logo and param text.
        var table = new PdfPTable(3);

        table.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
        table.HorizontalAlignment = 0;
        table.WidthPercentage = 100;
        table.SetWidths(new float[] { 40f, 20f, 40f });

        table.DefaultCell.Border = 0;

        // The first cell holds name, gsm and address, left-aligned within its column.
        PdfPCell head_right = new PdfPCell(new Phrase(head_left_txt, theTeamChunk.Font));

        head_right.PaddingLeft = 10;
        head_right.PaddingRight = 10;
        head_right.Border = 0;
        head_right.BorderColor = borderColor;

        // Bottom borders go on the three cells only when there is no tax number; otherwise the tax
        // row added at the end closes the box with its own bottom border.
        if (dt_comp.Rows[0]["tax_no"].ToString().Length == 0)
        {
            head_right.BorderWidthBottom = borderThickness;
        }
        head_right.BorderWidthTop = borderThickness;


        // In right-to-left order the right border of the first cell is the outer edge of the box;
        // the third cell gets the left border for the same reason.
        head_right.BorderWidthRight = borderThickness;


        head_right.HorizontalAlignment = Element.ALIGN_LEFT;
        head_right.VerticalAlignment = Element.ALIGN_MIDDLE;

        table.AddCell(head_right);
        // A missing logo makes ConvertOleObjectToByteArray return null, and the MemoryStream
        // constructor then throws. That failure, like any decoding failure, lands in the catch
        // below. The catch fills the middle column with a placeholder so the row still has three
        // cells.
        try
        {
            iTextSharp.text.Image img = null;
            var dbImage = ConvertOleObjectToByteArray(dt_comp.Rows[0]["logo"]);

            using (System.IO.MemoryStream ms = new System.IO.MemoryStream(dbImage))
            {
                Image image = Image.FromStream(ms);
                // The System.Drawing image is re-encoded as JPEG for iTextSharp.
                img = iTextSharp.text.Image.GetInstance(image, ImageFormat.Jpeg);
                img.BackgroundColor = headerBackgroundColor;
            }




            // ScaleToFit keeps the aspect ratio within 150×75 points.
            img.ScaleToFit(150f, 75f);



            PdfPCell head_middle = new PdfPCell(img);
            head_middle.PaddingTop = 5;
            head_middle.Border = 0;
            head_middle.BorderColor = borderColor;

           
            if (dt_comp.Rows[0]["tax_no"].ToString().Length == 0)
            {
                head_middle.PaddingBottom = 5;
                head_middle.BorderWidthBottom = borderThickness;
            }
            head_middle.BorderWidthTop = borderThickness;
            head_middle.HorizontalAlignment = Element.ALIGN_CENTER;
            table.AddCell(head_middle);
        }
        catch (System.Exception)
        {
            // Placeholder for a missing or unreadable logo: a 1×1 white bitmap scaled into 90×45
            // keeps the middle column and its borders in place.
            iTextSharp.text.Image img = null; 

            System.Drawing.Bitmap b = new Bitmap(1, 1);
            b.SetPixel(0, 0, Color.White);
            img = iTextSharp.text.Image.GetInstance(b, headerBackgroundColor, false);

            img.ScaleToFit(90f, 45f);


            PdfPCell head_middle = new PdfPCell(img);
            head_middle.PaddingTop = 5;
            head_middle.Border = 0;
            head_middle.BorderColor = borderColor;
            if (dt_comp.Rows[0]["tax_no"].ToString().Length == 0)
            {
                head_middle.PaddingBottom = 5;
                head_middle.BorderWidthBottom = borderThickness;
            }
            head_middle.BorderWidthTop = borderThickness;
            head_middle.HorizontalAlignment = Element.ALIGN_CENTER;
            table.AddCell(head_middle);
        }

        PdfPCell head_left = new PdfPCell(new Phrase(head_right_txt, theTeamChunk.Font));

        head_left.PaddingLeft = 10;
        head_left.PaddingRight = 10;
        head_left.Border = 0;
        head_left.BorderColor = borderColor;

        if (dt_comp.Rows[0]["tax_no"].ToString().Length == 0)
        {
            head_left.BorderWidthBottom = borderThickness;
        }
        head_left.BorderWidthTop = borderThickness;

        head_left.BorderWidthLeft = borderThickness;


        head_left.HorizontalAlignment = Element.ALIGN_RIGHT;
        head_left.VerticalAlignment = Element.ALIGN_MIDDLE;
        table.AddCell(head_left);

        // The tax number row spans all three columns and carries the bottom, left and right
        // borders that complete the box.
        if (dt_comp.Rows[0]["tax_no"].ToString().Length > 0)
        {
            string txt_ = " الرقم الضريبي : " + dt_comp.Rows[0]["tax_no"].ToString();
            PdfPCell cell = new PdfPCell(new Phrase(txt_, theTeamChunk.Font));
            cell.Colspan = 3;
            cell.PaddingLeft = 10;
            cell.PaddingRight = 10;
            cell.PaddingBottom = 5;


            cell.Border = 0;
            cell.BorderColor = borderColor;
            cell.BorderWidthBottom = borderThickness;

            cell.BorderWidthLeft = borderThickness;
            cell.BorderWidthRight = borderThickness;




            cell.HorizontalAlignment = Element.ALIGN_CENTER;
            cell.VerticalAlignment = Element.ALIGN_MIDDLE;

            table.AddCell(cell);
        }

        return table;
    }


    /// <summary>
    /// Loads one bill header row and builds the three-column title block shown above the item
    /// table. offer_flag picks the query and the labels: ordinary bills; flags 8, 9 and stock
    /// counts (7 without ext_params) from bills2; 4 adjustments; 3 branch transfers; 41 and 42 from
    /// bills3. Otherwise, when ext_params is given, it builds a stock reconciliation from a table
    /// named in ext_params. The rows are handed out through dt, and null is returned when the query
    /// returns null.
    /// </summary>
    public PdfPTable print_bill_header(string p_tr_id,string comp_id,string user_id
       , int offer_flag
        , Dictionary<string, string> ext_params,
        out DataTable dt)
    {
         DB.fun f =define_db();
        // Default query: bills joined to its type, branch, currency and transaction type. The
        // customer name falls back to a.param2 when no customer matches. sys_conf rows 18 and 8
        // supply qr_flag and def_remarks, which are read later. {3} is the configured decimal
        // count for every rounded amount.
        string query = string.Format(
@"select b.name bill_type_name,COALESCE((select name from customers where id=a.cus_id and comp_id=a.comp_id),a.param2)
 cus_name,
(select vat_no from customers where id = a.cus_id and comp_id = a.comp_id) vat_no,
d.name br_name, e.name curr_name, f.name tr_name, 
a.id,a.tr_type,a.bill_no2,a.bill_no,a.remarks,a.is_back,a.comp_id
,a.date_::text bill_date
,(select value_ from sys_conf where id = 18) qr_flag
,(select value_ from sys_conf where id = 8) def_remarks
,round(amount,{3}) amount_r,round(d_amount,{3}) d_amount_r,round(tax_amount,{3}) tax_amount_r
,round(cost2,{3}) cost2_r
from bills a, bill_type b,branches d, currency e,
tran_type f
where a.bill_type = b.id
and a.br_id = d.id and a.curr_id = e.id
and a.tr_type = f.id

		 and a.comp_id ={0}
		and check_user(a.r_user_id,{1}) 
and a.id ={2}
		order by a.date_ desc", sql_num(comp_id), sql_num(user_id), sql_num(p_tr_id),get_web_conf("round"));

        // bills2 variant for flags 8 and 9 and for stock counts. tr_type must equal offer_flag,
        // and cost2_r is fixed at 0 so the footer arithmetic still finds the column.
        if (offer_flag == 8 || offer_flag == 9 || (offer_flag == 7 && ext_params == null))
        {
            query = string.Format(
@"select b.name bill_type_name,COALESCE((select name from customers where id=a.cus_id and comp_id=a.comp_id),a.param2)
 cus_name,
(select vat_no from customers where id = a.cus_id and comp_id = a.comp_id) vat_no,
d.name br_name, e.name curr_name, f.name tr_name, 
a.id,a.tr_type,a.bill_no2,a.bill_no,a.remarks,
a.date_::text bill_date
,(select value_ from sys_conf where id = 18) qr_flag
,(select value_ from sys_conf where id = 8) def_remarks
,round(amount,{4}) amount_r,round(d_amount,{4}) d_amount_r,round(tax_amount,{4}) tax_amount_r
,0 cost2_r
from bills2 a, bill_type b,branches d, currency e,
tran_type f
where a.bill_type = b.id 
and a.br_id = d.id and a.curr_id = e.id
and a.tr_type = f.id and f.id={3}

		 and a.comp_id ={0}
		and check_user(a.r_user_id,{1}) 
and a.id ={2}
		order by a.date_ desc", sql_num(comp_id), sql_num(user_id), sql_num(p_tr_id), offer_flag.ToString(),get_web_conf("round"));
        }
        else if (offer_flag == 4)
        {
            // Adjustment variant: the adjustment type name is returned under the alias cus_name,
            // so later code that prints cus_name shows the adjustment type.
            query = string.Format(
@"select b.name bill_type_name,c.name cus_name,
d.name br_name,e.name curr_name,f.name tr_name, 
a.id,a.tr_type,a.bill_no2,a.bill_no,a.remarks,
a.date_::text bill_date
,round(amount,{4}) amount_r,round(d_amount,{4}) d_amount_r,round(tax_amount,{4}) tax_amount_r
,round(cost2,{4}) cost2_r
from bills a,bill_type b,adj_type c,branches d,currency e,
tran_type f
where a.bill_type=b.id and a.adj_id=c.id
and a.br_id=d.id and a.curr_id=e.id
and a.tr_type=f.id
and a.tr_type={3}
         and  a.comp_id={0} 
 and check_user(a.r_user_id,{1}) 
and a.id={2}
order by a.date_ desc", sql_num(comp_id), sql_num(user_id), sql_num(p_tr_id), offer_flag.ToString(),get_web_conf("round"));

        }
        else if (offer_flag == 3)
        {
            // Transfer variant: to_br_id is joined to a second branches row to give the
            // destination branch name as to_br_name.
            query = string.Format(
@"select b.name bill_type_name,c.name to_br_name,
d.name br_name,e.name curr_name,f.name tr_name, 
a.id,a.tr_type,a.bill_no2,a.bill_no,a.remarks,
a.date_::text bill_date
,round(amount,{4}) amount_r,round(d_amount,{4}) d_amount_r,round(tax_amount,{4}) tax_amount_r
,round(cost2,{4}) cost2_r
from bills a,bill_type b, branches c,branches d,currency e,
tran_type f
where a.bill_type=b.id and a.to_br_id=c.id
and a.br_id=d.id and a.curr_id=e.id
and a.tr_type=f.id
and a.tr_type={3}
         and  a.comp_id={0} 
 and check_user(a.r_user_id,{1}) 
and a.id={2}
order by a.date_ desc", sql_num(comp_id), sql_num(user_id), sql_num(p_tr_id), offer_flag.ToString(),get_web_conf("round"));

        }
        else if (offer_flag == 41 || offer_flag == 42)
        {
            // bills3 variant: three branch names, the item with its unit, the quantity, and the
            // cost1, cost2, cost3 and cost_t amounts that the footer lists.
            query = string.Format(
@"select 
(select name from branches where id=br_id1) br_name1
,(select name from branches where id=br_id2) br_name2
,(select name from branches where id=br_id3) br_name3
,(select name from items where id=item_id) item_name
,(select name from units where id=unit_id) unit_name
,e.name curr_name,f.name tr_name, 
a.id,a.tr_type,a.bill_no2,a.bill_no,a.remarks,
a.date_::text bill_date
,round(amount,{4}) amount_r
,round(cost1,{4}) cost1
,round(cost2,{4}) cost2
,round(cost3,{4}) cost3
,round(cost_t,{4}) cost_t
,round(qty,{4}) qty
from bills3 a,bill_type b,currency e,
tran_type f
where a.bill_type=b.id 
 and a.curr_id=e.id
and a.tr_type=f.id
and a.tr_type={3}
         and  a.comp_id={0} 
 and check_user(a.r_user_id,{1}) 
and a.id={2}
order by a.date_ desc", sql_num(comp_id), sql_num(user_id), sql_num(p_tr_id), offer_flag.ToString(), get_web_conf("round"));

        }
        else if(ext_params != null  )
        {
            // Reconciliation rows come from the table named by the p_table entry, filtered to
            // branch p_br_id. Rows whose difference is zero after rounding to 7 decimals are left
            // out, so only mismatched quantities appear.
            string query1 = @"select a._id ,a.br_id 
,a.br_name ,a.item_id,a.item_name,a.unit_item
,round(a.inv_qty,{2}) inv_qty
,round(a.br_qty,{2}) br_qty
,round(a.diff_qty,{2}) diff_qty
,round(a.item_cost,{2}) item_cost
,a.e_date::text item_date from {0} a
where round(diff_qty::numeric,7)<>0 
and br_id={1}";
            var p_table = get_param(ext_params, "p_table");
            var p_br_id = get_param(ext_params, "p_br_id");
            var round_ = DB.fun.get_web_conf2("round");
            // sql_name admits only an identifier, optionally dotted, as the table name, and
            // sql_num only digits as the branch id.
            query = string.Format(query1,
                sql_name(p_table),
                sql_num(p_br_id)
                , round_.ToString()
                );
        }

        // dt is assigned before the null check, so callers receive the null table as well as the
        // null return.
        dt = f.Get_Data(query);
        if (dt == null)
        {
            return null;
        }


        // Regular and bold Arial, both embedded with Identity-H: the bold font is used for labels
        // and the regular one for values.
        string pdfFont = System.Environment.GetEnvironmentVariable("SystemRoot") + "\\fonts\\Arial.ttf";
        BaseFont bfArabic = BaseFont.CreateFont(pdfFont, BaseFont.IDENTITY_H, BaseFont.EMBEDDED);

        string OpenSansSemiBold = System.Environment.GetEnvironmentVariable("SystemRoot") + "\\fonts\\arialbd.ttf";
        BaseFont OpenSansSemiBold_ = BaseFont.CreateFont(OpenSansSemiBold, BaseFont.IDENTITY_H, BaseFont.EMBEDDED);

        Chunk txrTeamChunk = new Chunk();
        Font arbicFont = new Font(bfArabic, 11, txrTeamChunk.Font.Style, txrTeamChunk.Font.Color);
        txrTeamChunk.Font = arbicFont;

        Font small_ = new Font(bfArabic, 10, txrTeamChunk.Font.Style, txrTeamChunk.Font.Color);

        Chunk txrTeamChunk2 = new Chunk();
        Font arbicFont2 = new Font(OpenSansSemiBold_, 10, txrTeamChunk2.Font.Style, txrTeamChunk2.Font.Color);
        txrTeamChunk2.Font = arbicFont2;




        // Same 40/20/40 right-to-left grid as print_header: details on the right, the title in the
        // middle, the party or date block on the left.
        var table = new PdfPTable(3);

        table.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
        table.HorizontalAlignment = 0;
        table.WidthPercentage = 100;
     
        table.SetWidths(new float[] { 40f, 20f, 40f });

        table.DefaultCell.Border = 0;
        table.SpacingBefore = 10f;

        PdfPTable t1 = new PdfPTable(1);
        t1.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
        t1.DefaultCell.Border = 0;
        Phrase ph = new Phrase();
        // First-line label: invoice number for offer_flag up to 4, branch for a reconciliation,
        // plain number otherwise. The value is br_name for a reconciliation and bill_no2 for
        // everything else.
        if (offer_flag <= 4)
         ph.Add(new Chunk(@"رقم الفاتورة: ", arbicFont2));
        else if(offer_flag==7 && ext_params != null)
            ph.Add(new Chunk(@"الفرع: ", arbicFont2));
        else
            ph.Add(new Chunk(@"الرقم: ", arbicFont2));

        if(offer_flag==7 && ext_params != null)
            ph.Add(new Chunk(dt.Rows[0]["br_name"].ToString(), arbicFont));
        else
            ph.Add(new Chunk(dt.Rows[0]["bill_no2"].ToString(), arbicFont));

        PdfPCell cx = new PdfPCell(ph);
        cx.Border = 0;
    
        t1.AddCell(cx);

        ph = new Phrase();
        // Second line: the invoice-date label for flags up to 2, the starting count number from
        // ext_params for a reconciliation, the source branch for a transfer, and otherwise a plain
        // date label with bill_date as the value.
        if (offer_flag <= 2)
            ph.Add(new Chunk(@"تاريخ الفاتورة: ", arbicFont2));
        else if (offer_flag == 7 && ext_params != null)
            ph.Add(new Chunk(@"من رقم الجرد: ", arbicFont2));
        else if(offer_flag == 3)
            ph.Add(new Chunk(@"من الفرع: ", arbicFont2));
        else
            ph.Add(new Chunk(@"التاريخ: ", arbicFont2));

        if (offer_flag == 7 && ext_params != null)
            ph.Add(new Chunk(get_param(ext_params,"f_bill_no"), arbicFont));
        else if (offer_flag == 3)
            ph.Add(new Chunk(dt.Rows[0]["br_name"].ToString(), arbicFont));
        else
            ph.Add(new Chunk(dt.Rows[0]["bill_date"].ToString(), arbicFont));

        PdfPCell cx2 = new PdfPCell(ph);
        cx2.Border = 0;
       
        t1.AddCell(cx2);

      

        // Third line, skipped for offer_flag 7 and 3. Adjustments show their type (held in
        // cus_name), 42 shows br_name2, and the rest show the currency.
        if (offer_flag != 7 && offer_flag != 3)
        {
            ph = new Phrase();
            if (offer_flag == 4)
            {
                ph.Add(new Chunk(@"نوع التسوية: ", arbicFont2));
                ph.Add(new Chunk(dt.Rows[0]["cus_name"].ToString(), small_));
            }
            else if(offer_flag == 42)
            {
                ph.Add(new Chunk(@"المخزن : ", arbicFont2));
                ph.Add(new Chunk(dt.Rows[0]["br_name2"].ToString(), small_));
            }
            else
            {
                ph.Add(new Chunk(@"العملة: ", arbicFont2));
                ph.Add(new Chunk(dt.Rows[0]["curr_name"].ToString(), small_));
            }
            PdfPCell cx3 = new PdfPCell(ph);
            cx3.Border = 0;

            t1.AddCell(cx3);
        }
        PdfPCell head_right = new PdfPCell(t1);
        head_right.Border = 0;

        table.AddCell(head_right);

        // The middle title starts as the transaction type name except for reconciliations, and is
        // then replaced or extended below.
        var str_ = "";
        if (ext_params == null)
        {
            str_ = dt.Rows[0]["tr_name"].ToString();
        }

        if (offer_flag == 7 && ext_params == null)
        {
            str_ = "جرد مخزني";
        }
        else if (offer_flag == 7 && ext_params != null)
        {
            str_ = "مطابقة مخزنية";
        }
        else if (dt.Rows[0]["tr_type"].ToString() == "1" || dt.Rows[0]["tr_type"].ToString() == "2")
        {
            if (dt.Rows[0]["qr_flag"].ToString() == "1" && dt.Rows[0]["is_back"].ToString() == "0" && dt.Rows[0]["vat_no"] == DBNull.Value)
                   str_ = "فاتورة ضريبية مبسطة - " + dt.Rows[0]["tr_name"]?.ToString();
            else if (dt.Rows[0]["qr_flag"].ToString() == "0" && dt.Rows[0]["is_back"].ToString() == "0")
                str_ = "فاتورة  " + dt.Rows[0]["tr_name"]?.ToString();
            else if (dt.Rows[0]["qr_flag"].ToString() == "1" && dt.Rows[0]["is_back"].ToString() == "1" && dt.Rows[0]["vat_no"] == DBNull.Value)
                    str_ = "فاتورة ضريبية مبسطة - " + dt.Rows[0]["tr_name"]?.ToString() + " مرتجع";
            else if (dt.Rows[0]["qr_flag"].ToString() == "0" && dt.Rows[0]["is_back"].ToString() == "1")
                str_ = "فاتورة  " + dt.Rows[0]["tr_name"]?.ToString() + " مرتجع";
            else if (dt.Rows[0]["qr_flag"].ToString() == "1" && dt.Rows[0]["is_back"].ToString() == "0" && dt.Rows[0]["vat_no"] != DBNull.Value)
                str_ = "فاتورة ضريبية  - " + dt.Rows[0]["tr_name"]?.ToString();
            else if (dt.Rows[0]["qr_flag"].ToString() == "1" && dt.Rows[0]["is_back"].ToString() == "1" && dt.Rows[0]["vat_no"] != DBNull.Value)
                str_ = "فاتورة ضريبية  - " + dt.Rows[0]["tr_name"]?.ToString() + " مرتجع";

            // The bill type name is appended in every tr_type 1 or 2 case, even when no title
            // branch matched.
            str_ = str_ + "  " + dt.Rows[0]["bill_type_name"]?.ToString();
        }


        PdfPCell head_middle = new PdfPCell(new Phrase(str_ , arbicFont2));
        head_middle.Border = 0;
        head_middle.HorizontalAlignment = Element.ALIGN_CENTER;
        head_middle.VerticalAlignment = Element.ALIGN_MIDDLE;
        table.AddCell(head_middle);
        PdfPTable t2 = new PdfPTable(1);
        t2.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
        t2.DefaultCell.Border = 0;
        t2.HorizontalAlignment = 0;



        var key_text = "";
        // Left block for bills: a label chosen by the checks in order, then the party name. Flag 8
        // counts as tr_type 1 and flag 9 as tr_type 2, because bills2 rows carry a tr_type equal
        // to the flag. Flags 41 and 42 show the item followed by its unit in parentheses, such as
        // "Flour (kg )". Any other flag gets an empty label.
        if (ext_params == null && offer_flag != 3)
        {
            if (offer_flag == 4 || offer_flag == 7)
                key_text = "الفرع: ";
            else if (dt.Rows[0]["tr_type"].ToString() == "1" || offer_flag == 8)
                key_text = "العميل: ";
            else if (dt.Rows[0]["tr_type"].ToString() == "2" || offer_flag == 9)
                key_text = "المورد: ";
            else if (offer_flag == 41 || offer_flag == 42)
                key_text = "المنتج: ";
            PdfPCell cx31 = new PdfPCell(new Phrase(key_text, arbicFont));
            cx31.Border = 0;
            cx31.HorizontalAlignment = 2;
            t2.AddCell(cx31);

            Phrase ph2 = new Phrase("", arbicFont2);

            if (offer_flag == 4 || offer_flag == 7)
            {
                ph2 = new Phrase(dt.Rows[0]["br_name"].ToString(), arbicFont2);
            }
            else if (offer_flag == 41 || offer_flag == 42)
            {
                ph2 = new Phrase(dt.Rows[0]["item_name"].ToString() + " ("+ dt.Rows[0]["unit_name"].ToString()  +" )", arbicFont2);
            }
            else
            { 
                ph2 = new Phrase(dt.Rows[0]["cus_name"].ToString(), arbicFont2);
            }

            PdfPCell cx32 = new PdfPCell(ph2);
            cx32.Border = 0;
            cx32.HorizontalAlignment = 2;
            t2.AddCell(cx32);



            // The customer VAT number line appears only for offer_flag up to 2 and only when the
            // number is not empty; vat_no comes from the default query used for those flags.
            if (offer_flag <=2 && dt.Rows[0]["vat_no"].ToString().Length >0)
            {
                PdfPCell cx35 = new PdfPCell(new Phrase(dt.Rows[0]["vat_no"].ToString(), arbicFont));
                cx35.Border = 0;
                cx35.HorizontalAlignment = 2;
                t2.AddCell(cx35);
            }

            // For 41 and 42 the quantity is added as a further line, formatted by num_format.
            if(offer_flag == 41 || offer_flag == 42)
            {
                ph2 = new Phrase();
                ph2.Add(new Chunk(@"الكمية : ", arbicFont2));
                
                ph2.Add(new Chunk(num_format(dt.Rows[0]["qty"].ToString()), arbicFont));
                cx32 = new PdfPCell(ph2);
                cx32.Border = 0;
                cx32.HorizontalAlignment = 2;
                t2.AddCell(cx32);
            }

        }
        else
        {
            // Reconciliations and transfers show a date instead (the p_date entry or bill_date)
            // and a second line: the ending count number for a reconciliation or the destination
            // branch for a transfer. Any other flag that reaches this branch with ext_params gets
            // the date label without a value and an empty second line.
            Phrase ph1 = new Phrase();
            ph1.Add(new Chunk(@"التاريخ: ", arbicFont2));
           
            if(offer_flag == 7 && ext_params != null)
                ph1.Add(new Chunk(get_param(ext_params, "p_date"), arbicFont));
            else if(offer_flag == 3)
                ph1.Add(new Chunk(dt.Rows[0]["bill_date"].ToString(), arbicFont));
            PdfPCell cx31 = new PdfPCell(ph1);
            cx31.Border = 0;
            cx31.HorizontalAlignment = 2;
            t2.AddCell(cx31);

            ph1 = new Phrase();
            if (offer_flag == 7 && ext_params != null)
            {
                ph1.Add(new Chunk(@"إلى رقم الجرد: ", arbicFont2));
                ph1.Add(new Chunk(get_param(ext_params, "t_bill_no"), arbicFont));
            }else if (offer_flag == 3)
            {
                ph1.Add(new Chunk(@"إلى الفرع: ", arbicFont2));
                ph1.Add(new Chunk(dt.Rows[0]["to_br_name"].ToString(), arbicFont));
            }
            PdfPCell cx32 = new PdfPCell(ph1);
            cx32.Border = 0;
            cx32.HorizontalAlignment = 2;
            t2.AddCell(cx32);
        }
        // Bottom padding separates this block from the item table that follows it in the
        // container.
        PdfPCell head_left = new PdfPCell(t2);
        head_left.Border = 0;
        head_left.PaddingBottom = 10;
        head_left.HorizontalAlignment = Element.ALIGN_LEFT;

        table.AddCell(head_left);

        return table;
    }

    /// <summary>
    /// Builds the item table under the bill header. Column count and headings depend on offer_flag
    /// and ext_params. For ordinary bills, 3, 4, 7, 41 and 42, the heading and every data row each
    /// fill exactly one table row. That lets the styling loops find each row as the last completed
    /// one. Reconciliation rows come from dt_bill_hdr and their differences are summed into
    /// diff_qty. Returns null if the item query returns null.
    /// </summary>
    public PdfPTable print_bill_details(string p_tr_id,int offer_flag
     , Dictionary<string, string> ext_params,
     DataTable dt_bill_hdr)
    {

        DB.fun f = define_db();
        // item_price is the unit price times the unit factor, (cost_price + sls_u_price) * u_val.
        // item_total is qty times that, plus t_val only when tax_type_id is 1. Example: cost 10,
        // sales 2, u_val 1, qty 3, t_val 5.4 and tax type 1 give price 12 and total 41.4; with
        // another tax type the total is 36.
        string query = string.Format(@"select b.name item_name,c.name unit_name
,round((a.cost_price+a.sls_u_price)*a.u_val,{1}) item_price
,round(a.qty*(a.cost_price+a.sls_u_price)*a.u_val 
+(case when a.tax_type_id=1 then a.t_val else 0 end),{1})
item_total,a.e_date::text item_date
,round(a.t_val,{1}) t_val_r,round(a.qty_pr,{1}) qty_pr_r
from bill_transactions a,items b,units c
where a.bill_id={0}
and a.item_id=b.id and a.unit_id=c.id
 ", sql_num(p_tr_id),get_web_conf("round"));

        if (offer_flag == 8 || offer_flag == 9 || (offer_flag == 7 && ext_params == null))
        {

            // bills2 lines use sls_u_price alone and never add tax to the total.
            query = string.Format(@"select b.name item_name,c.name unit_name
,round((a.sls_u_price)*a.u_val,{1}) item_price
,round(a.qty*(a.sls_u_price)*a.u_val,{1}) item_total,a.e_date::text item_date
,round(a.t_val,{1}) t_val_r,round(a.qty_pr,{1}) qty_pr_r
from bill_transactions2 a,items b,units c
where a.bill_id={0}
and a.item_id=b.id and a.unit_id=c.id
 ", sql_num(p_tr_id), get_web_conf("round"));

        }
        
        else if(offer_flag==41 || offer_flag == 42)
        {

            // bills3 lines use the same price formula as the default query but leave the tax term
            // out of the total.
            query = string.Format(@"select b.name item_name,c.name unit_name
,round((a.cost_price+a.sls_u_price)*a.u_val,{1}) item_price
,round(a.qty*(a.cost_price+a.sls_u_price)*a.u_val 
,{1})
item_total,a.e_date::text item_date
,round(a.t_val,{1}) t_val_r,round(a.qty_pr,{1}) qty_pr_r
from bill_transactions3 a,items b,units c
where a.bill_id={0}
and a.item_id=b.id and a.unit_id=c.id
 ", sql_num(p_tr_id), get_web_conf("round"));

        }
        DataTable dt = f.Get_Data(query);
        if (dt == null)
        {
            return null;
        }

       
        float borderThickness = 0.1f;
        float padd_ = 5f;
        Font NormalFont = FontFactory.GetFont("Arial", "Identity-H", 12, Font.BOLD);


        Font headFont = FontFactory.GetFont("Arial", "Identity-H", 14, Font.NORMAL, BaseColor.Blue);


        Font FooterFont = FontFactory.GetFont("Arial", "Identity-H", 8, Font.BOLD);

        Font NormalFont2 = FontFactory.GetFont("Arial", 8, Font.NORMAL);


        Font smallFont = FontFactory.GetFont("Arial", 8, Font.NORMAL, BaseColor.Blue);

        BaseColor grayColor = WebColors.GetRgbColor("#EEEEEE");
        BaseColor borderColor = new BaseColor(System.Drawing.Color.Gray);
        string pdfFont = System.Environment.GetEnvironmentVariable("SystemRoot") + "\\fonts\\Arial.ttf";
        BaseFont bfArabic = BaseFont.CreateFont(pdfFont, BaseFont.IDENTITY_H, BaseFont.EMBEDDED);

        string OpenSansSemiBold = System.Environment.GetEnvironmentVariable("SystemRoot") + "\\fonts\\arialbd.ttf";
        BaseFont OpenSansSemiBold_ = BaseFont.CreateFont(OpenSansSemiBold, BaseFont.IDENTITY_H,false);

        Chunk theTeamChunk = new Chunk();
        Font arbicFont = new Font(bfArabic, 11, theTeamChunk.Font.Style, theTeamChunk.Font.Color);
        theTeamChunk.Font = arbicFont;



        Chunk titleChunk = new Chunk();
        Font tArbicFont = new Font(OpenSansSemiBold_, 10, titleChunk.Font.Style, titleChunk.Font.Color);


        Font miniFont = new Font(bfArabic, 10, theTeamChunk.Font.Style, theTeamChunk.Font.Color);

        Font mini2Font = new Font(bfArabic, 8, theTeamChunk.Font.Style, theTeamChunk.Font.Color);

        titleChunk.Font = tArbicFont;


        // Column count: 5 for adjustments, 41/42 and reconciliations; 3 for stock counts without
        // ext_params and for transfers; 6 otherwise. The widths and heading cells below follow the
        // same split.
        PdfPTable table = new PdfPTable(6);
        if (offer_flag == 4 || offer_flag == 41 || offer_flag == 42 || ext_params != null)
        {
             table = new PdfPTable(5);

        }
        else if (offer_flag == 7  && ext_params == null)
        {
            table = new PdfPTable(3);
        }
        else if (offer_flag == 3)
        {
            table = new PdfPTable(3);
        }
        table.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
        table.SpacingBefore = 10f;
        table.HorizontalAlignment = 0;
        table.WidthPercentage = 100;
        // HeaderRows 1 repeats the heading row on each page the table spans.
        table.HeaderRows = 1;
        // Default headings are item, unit, quantity, unit price, tax and total. Cost-based flags
        // swap unit price for unit cost, and reconciliations use counted quantity, stock quantity
        // and difference.
        var def_heads = new string[] { "الصنف", "الوحدة", "الكمية", "سعر الوحدة", "الضريبة", "المجموع" };

        if(offer_flag == 4 || offer_flag == 41 || offer_flag == 42 || ext_params != null)
        {
            table.SetWidths(new float[] { 15f,15f, 15f, 15f, 40f });

            if(offer_flag == 4 || offer_flag == 41 || offer_flag == 42)
            {
                def_heads = new string[] { "الصنف", "الوحدة", "الكمية", "تكلفة الوحدة", "الضريبة", "المجموع" };

            }else if (ext_params != null)
            {
                def_heads = new string[] { "الصنف", "الوحدة", "كمية الجرد", "كمية المخزن", "الفارق" };
            }

        }
        else if (offer_flag == 7 && ext_params == null)
        {
            table.SetWidths(new float[] { 30f, 30f, 40f });
        }
        else if (offer_flag == 3)
        {
            table.SetWidths(new float[] { 30f, 30f, 40f });
        }
        else
        {
            table.SetWidths(new float[] { 12f,12f, 12f, 12f, 12f, 40f });
        }

        table.DefaultCell.Border = Rectangle.BOX;

        PdfPCell head_middle = new PdfPCell(new Phrase(def_heads[0], tArbicFont));
        head_middle.HorizontalAlignment = Element.ALIGN_LEFT;
        head_middle.BackgroundColor = grayColor;
        table.AddCell(head_middle);


        PdfPCell head_middle2 = new PdfPCell(new Phrase(def_heads[1], tArbicFont));
        head_middle2.BackgroundColor = grayColor;
        head_middle2.HorizontalAlignment = Element.ALIGN_CENTER;
        table.AddCell(head_middle2);

        PdfPCell head_middle3 = new PdfPCell(new Phrase(def_heads[2], tArbicFont));
        head_middle3.BackgroundColor = grayColor;
        head_middle3.HorizontalAlignment = Element.ALIGN_CENTER;
        table.AddCell(head_middle3);

        // Headings 4 to 6 follow the same conditions as the data cells. The fourth is dropped for
        // stock counts and transfers without ext_params, the fifth for 4/41/42, and the sixth for
        // offer_flag 7. For flag 41, headings 1 to 4 and 6 make five cells in the five-column
        // table.
        if ((offer_flag != 7 && offer_flag != 3) || ext_params != null)
        {
            PdfPCell head_middle4 = new PdfPCell(new Phrase(def_heads[3], tArbicFont));
            head_middle4.BackgroundColor = grayColor;
            head_middle4.HorizontalAlignment = Element.ALIGN_CENTER;
            table.AddCell(head_middle4);

            if(offer_flag != 4 && offer_flag != 41 && offer_flag != 42)
            {
                PdfPCell head_middle5 = new PdfPCell(new Phrase(def_heads[4], tArbicFont));
                head_middle5.BackgroundColor = grayColor;
                head_middle5.HorizontalAlignment = Element.ALIGN_CENTER;
                table.AddCell(head_middle5);
            }

            if(offer_flag!=7)
            {
            PdfPCell head_middle6 = new PdfPCell(new Phrase(def_heads[5], tArbicFont));
            head_middle6.BackgroundColor = grayColor;
            head_middle6.HorizontalAlignment = Element.ALIGN_CENTER;
            table.AddCell(head_middle6);
            }

        }


        // Styles the heading row just completed, as stored in the table, with thin gray borders,
        // padding 5 and the gray background.
        foreach (PdfPCell cell_ in table.GetRow(table.getLastCompletedRowIndex()).GetCells())
        {
            set_cell_stype_1(cell_, borderThickness, borderColor, padd_, grayColor);
        }

        // Reset before summing, so a second bill built by this instance starts from zero.
        diff_qty = 0;
        // Reconciliation rows were already loaded by print_bill_header into dt_bill_hdr; the item
        // query result is used otherwise.
        foreach (DataRow row in ext_params == null ? dt.Rows : dt_bill_hdr.Rows)
        { 
            #region rows

            Phrase ph1 = new Phrase();
            ph1.Add(new Chunk(row["item_name"].ToString(), arbicFont));
            // The date is appended on a second line in an 8-point font only when the column exists
            // and has text.
            if (row.Table.Columns.Contains("item_date") && row["item_date"] != null && row["item_date"].ToString().Length > 0)

            {

                ph1.Add(new Chunk("\n(" + row["item_date"]?.ToString() + ")", mini2Font));
            }
            PdfPCell c1 = new PdfPCell(ph1); 
            c1.HorizontalAlignment = Element.ALIGN_LEFT;
            c1.PaddingLeft = 10;
            table.AddCell(c1);

            // The unit column is unit_name for item rows and unit_item for reconciliation rows.
            PdfPCell c2 = new PdfPCell(new Phrase(row[ext_params == null? "unit_name" : "unit_item"].ToString(), arbicFont));
            c2.HorizontalAlignment = Element.ALIGN_CENTER;
            c2.PaddingLeft = 10;
            table.AddCell(c2);

            // Each reconciliation row adds its difference, so rows of 3 and -1.5 leave diff_qty at
            // 1.5.
            if(ext_params != null) {
                diff_qty += double.Parse(row["diff_qty"].ToString());
            }

            // Third column: qty_pr_r for items, inv_qty (the counted quantity) for reconciliation
            // rows.
            PdfPCell c3 = new PdfPCell(new Phrase(num_format(row[ext_params == null ? "qty_pr_r" : "inv_qty"].ToString()), arbicFont));
            c3.HorizontalAlignment = Element.ALIGN_CENTER;
            c3.PaddingLeft = 10;
            table.AddCell(c3);



            if ((offer_flag != 7 && offer_flag != 3) || ext_params !=null)
            {
                // Fourth column: item_price for items, br_qty for reconciliation rows.
                PdfPCell c4 = new PdfPCell(new Phrase(num_format(row[ext_params == null ? "item_price" : "br_qty"].ToString()), arbicFont));
                c4.HorizontalAlignment = Element.ALIGN_CENTER;
                c4.PaddingLeft = 10;
                table.AddCell(c4);

                if(offer_flag != 4 && offer_flag != 41 && offer_flag != 42)
                {
                    // Fifth column: t_val_r for items, diff_qty for reconciliation rows.
                    PdfPCell c5 = new PdfPCell(new Phrase(num_format(row[ext_params == null ? "t_val_r" : "diff_qty"].ToString()), arbicFont));
                    c5.HorizontalAlignment = Element.ALIGN_CENTER;
                    c5.PaddingLeft = 10;
                    c5.BorderWidth = borderThickness;
                    c5.BorderColor = borderColor;
                    table.AddCell(c5);
                }
                if(offer_flag !=7)
                {
                 // Sixth column: item_total, omitted when offer_flag is 7.
                 PdfPCell c6 = new PdfPCell(new Phrase(num_format(row["item_total"].ToString()), arbicFont));
                 c6.HorizontalAlignment = Element.ALIGN_CENTER;
                 table.AddCell(c6);
                }
            
            }

            // Styles the row just completed without a background; this targets the right row only
            // because the row was filled exactly.
            foreach (PdfPCell cell_ in table.GetRow(table.getLastCompletedRowIndex()).GetCells())
            {
                set_cell_stype_1(cell_, borderThickness, borderColor, padd_, null);
            }

            #endregion
        }


        return table;

    }


    /// <summary>
    /// Builds the totals block under the items. It holds remarks, production costs for 41/42 and a
    /// total line. Ordinary bills also get discount, tax, fee and net lines and possibly a QR code.
    /// Figures come from the header row in dt_bill_hdr, or from diff_qty for reconciliations. Most
    /// lines are blank cells followed by a nested label/value table, which puts the figures in the
    /// columns added last, the leftmost in right-to-left order.
    /// </summary>
    public PdfPTable print_bill_footer(string p_tr_id, int offer_flag
    , Dictionary<string, string> ext_params,
    DataTable dt_bill_hdr
)
    {
        DB.fun f = define_db();
       


        float borderThickness = 0.1f;
        float padd_ = 5f;
        Font NormalFont = FontFactory.GetFont("Arial", "Identity-H", 12, Font.BOLD);


        Font headFont = FontFactory.GetFont("Arial", "Identity-H", 14, Font.NORMAL, BaseColor.Blue);


        Font FooterFont = FontFactory.GetFont("Arial", "Identity-H", 8, Font.BOLD);

        Font NormalFont2 = FontFactory.GetFont("Arial", 8, Font.NORMAL);


        Font smallFont = FontFactory.GetFont("Arial", 8, Font.NORMAL, BaseColor.Blue);

        BaseColor grayColor = WebColors.GetRgbColor("#EEEEEE");
        BaseColor borderColor = new BaseColor(System.Drawing.Color.Gray);
        string pdfFont = System.Environment.GetEnvironmentVariable("SystemRoot") + "\\fonts\\Arial.ttf";
        BaseFont bfArabic = BaseFont.CreateFont(pdfFont, BaseFont.IDENTITY_H, BaseFont.EMBEDDED);

        string OpenSansSemiBold = System.Environment.GetEnvironmentVariable("SystemRoot") + "\\fonts\\arialbd.ttf";
        BaseFont OpenSansSemiBold_ = BaseFont.CreateFont(OpenSansSemiBold, BaseFont.IDENTITY_H, false);

        Chunk theTeamChunk = new Chunk();
        Font arbicFont = new Font(bfArabic, 11, theTeamChunk.Font.Style, theTeamChunk.Font.Color);
        theTeamChunk.Font = arbicFont;



        Chunk titleChunk = new Chunk();
        Font tArbicFont = new Font(bfArabic, 10, theTeamChunk.Font.Style, theTeamChunk.Font.Color);
        Font tArbicFont2 = new Font(OpenSansSemiBold_, 10, titleChunk.Font.Style, titleChunk.Font.Color);
        
        titleChunk.Font = tArbicFont2;


        Font miniFont = new Font(bfArabic, 8, theTeamChunk.Font.Style, theTeamChunk.Font.Color);

      


        // Same column split as print_bill_details, except that 41 and 42 keep six columns here.
        PdfPTable table = new PdfPTable(6);
        if (offer_flag == 4 || ext_params != null)
        {
            table = new PdfPTable(5);

        }
        else if (offer_flag == 7 && ext_params == null)
        {
            table = new PdfPTable(3);
        }
        else if (offer_flag == 3)
        {
            table = new PdfPTable(3);
        }

        table.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
        table.SpacingBefore = 10f;
        table.HorizontalAlignment = 0;
        table.WidthPercentage = 100;

        table.DefaultCell.Border = Rectangle.BOX;

        // Remarks appear as a starred line only when ext_params is null and the remarks text is
        // not empty.
        if ( ext_params == null && dt_bill_hdr.Rows[0]["remarks"].ToString().Length > 0)
        {
            PdfPCell cell_ = new PdfPCell(new Phrase("*** " + dt_bill_hdr.Rows[0]["remarks"].ToString() , tArbicFont));
            cell_.Colspan = 6;
            cell_.HorizontalAlignment = 0;
            set_cell_stype_1(cell_, 0f, borderColor, 0f, null);
            table.AddCell(cell_);
        }
        if (ext_params == null)
        {
            // Two blank full-width rows separate the items from the totals for anything other than
            // a reconciliation.
            empty_rows(table, 2);
        }
        #region diriect and extra
        // For 41 and 42, each of cost1, cost2 and cost3 that is greater than zero gets a row of
        // three blanks and a label/value pair spanning three columns, filling all six columns.
        if (offer_flag == 41 || offer_flag == 42)
        {
           

            if (double.Parse(dt_bill_hdr.Rows[0]["cost1"].ToString()) > 0)
            {
                empty_cells(table, 3);
                PdfPTable table_1 = new PdfPTable(2);
                table_1.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
                table_1.DefaultCell.Border = 0;
                table_1.HorizontalAlignment = 0;


                PdfPCell head_middle_5 = new PdfPCell(new Phrase("تكاليف مباشرة : ", tArbicFont2));
                head_middle_5.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;

                head_middle_5.HorizontalAlignment = Element.ALIGN_CENTER;
                head_middle_5.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;
                set_cell_stype_1(head_middle_5, borderThickness, borderColor, padd_, grayColor);
                table_1.AddCell(head_middle_5);

                PdfPCell head_middle_6 = new PdfPCell(new Phrase(num_format(dt_bill_hdr.Rows[0]["cost1"].ToString()), tArbicFont2));
                head_middle_6.HorizontalAlignment = Element.ALIGN_CENTER;
                head_middle_6.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;
                set_cell_stype_1(head_middle_6, borderThickness, borderColor, padd_, null);
                table_1.AddCell(head_middle_6);

                PdfPCell cell_ = new PdfPCell(table_1);
                cell_.Colspan = 3;
                table.AddCell(cell_);


            }

            if (double.Parse(dt_bill_hdr.Rows[0]["cost2"].ToString()) > 0)
            {
                empty_cells(table, 3);
                PdfPTable table_1 = new PdfPTable(2);
                table_1.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
                table_1.DefaultCell.Border = 0;
                table_1.HorizontalAlignment = 0;


                PdfPCell head_middle_5 = new PdfPCell(new Phrase("تكاليف صناعية غ.م : ", tArbicFont2));
                head_middle_5.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;

                head_middle_5.HorizontalAlignment = Element.ALIGN_CENTER;
                set_cell_stype_1(head_middle_5, borderThickness, borderColor, padd_, grayColor);
                table_1.AddCell(head_middle_5);

                PdfPCell head_middle_6 = new PdfPCell(new Phrase(num_format(dt_bill_hdr.Rows[0]["cost2"].ToString()), tArbicFont2));
                head_middle_6.HorizontalAlignment = Element.ALIGN_CENTER;
                head_middle_6.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;
                set_cell_stype_1(head_middle_6, borderThickness, borderColor, padd_, null);
                table_1.AddCell(head_middle_6);

                PdfPCell cell_ = new PdfPCell(table_1);
                cell_.Colspan = 3;
                table.AddCell(cell_);


            }

            if (double.Parse(dt_bill_hdr.Rows[0]["cost3"].ToString()) > 0)
            {
                empty_cells(table, 3);
                PdfPTable table_1 = new PdfPTable(2);
                table_1.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
                table_1.DefaultCell.Border = 0;
                table_1.HorizontalAlignment = 0;


                PdfPCell head_middle_5 = new PdfPCell(new Phrase("تكاليف أخرى : ", tArbicFont2));

                head_middle_5.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;
                head_middle_5.HorizontalAlignment = Element.ALIGN_CENTER;
                head_middle_5.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;
                set_cell_stype_1(head_middle_5, borderThickness, borderColor, padd_, grayColor);
                table_1.AddCell(head_middle_5);

                PdfPCell head_middle_6 = new PdfPCell(new Phrase(num_format(dt_bill_hdr.Rows[0]["cost3"].ToString()), tArbicFont2));
                head_middle_6.HorizontalAlignment = Element.ALIGN_CENTER;
                head_middle_6.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;
                set_cell_stype_1(head_middle_6, borderThickness, borderColor, padd_, null);
                table_1.AddCell(head_middle_6);

                PdfPCell cell_ = new PdfPCell(table_1);
                cell_.Colspan = 3;
                table.AddCell(cell_);


            }


            empty_cells(table, 3);
            PdfPTable table_3 = new PdfPTable(2);
            table_3.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
            table_3.DefaultCell.Border = 0;
            table_3.HorizontalAlignment = 0;

            var text_ = "";
            // The operating cost total, cost_t, is shown only when cost3 is positive.
            if (double.Parse(dt_bill_hdr.Rows[0]["cost3"].ToString()) > 0)
            {
                text_ = "إجمالي التكاليف التشغيلية: ";
            }
            if(text_.Length > 0)
            {
                PdfPCell header = new PdfPCell(new Phrase(text_, tArbicFont2));

                header.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;
                header.HorizontalAlignment = Element.ALIGN_CENTER;
                set_cell_stype_1(header, borderThickness, borderColor, padd_, grayColor);
                table_3.AddCell(header);


                PdfPCell cell_t = new PdfPCell(new Phrase(num_format(dt_bill_hdr.Rows[0]["cost_t"].ToString()), tArbicFont2));
                cell_t.HorizontalAlignment = Element.ALIGN_CENTER;
                cell_t.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;
                set_cell_stype_1(cell_t, borderThickness, borderColor, padd_, null);
                table_3.AddCell(cell_t);

                PdfPCell cell_3 = new PdfPCell(table_3);
                cell_3.Colspan = 3;
                table.AddCell(cell_3);
            }

                
        }
        #endregion
        // Blank lead-in before the total: one cell for three-column stock counts and transfers,
        // three cells otherwise.
        if((offer_flag == 7 || offer_flag ==3) && ext_params == null)
        {
            empty_cells(table, 1);

        }else
        { 
            empty_cells(table, 3);
        }
        PdfPTable table_2 = new PdfPTable(2);
        table_2.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
        table_2.DefaultCell.Border = 0;
        table_2.HorizontalAlignment = 0;
        // Total label: cost total for adjustments, quantity total for stock counts and transfers,
        // difference total for reconciliations, and a plain total otherwise.
        var total = "الإجمالي : ";
        if(offer_flag == 4)
        {
            total = "إجمالي التكلفة :";
        }else if(offer_flag == 7 && ext_params == null)
        {
            total = "إجمالي الكمية :";
        }
        else if (offer_flag == 3)
        {
            total = "إجمالي الكمية :";
        }
        else if (offer_flag == 7 && ext_params != null)
        {
            total = "إجمالي الفارق :";
        }



        PdfPCell head_middle_3 = new PdfPCell(new Phrase(total, tArbicFont2));

        head_middle_3.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;
        head_middle_3.HorizontalAlignment = Element.ALIGN_CENTER;
        set_cell_stype_1(head_middle_3, borderThickness, borderColor, padd_, grayColor);
        table_2.AddCell(head_middle_3);

        // For ordinary bills and adjustments, the total is the amount before adjustments: amount_r
        // + d_amount_r - tax_amount_r - cost2_r. Example: amount 115, discount 10, tax 15 and fees
        // 0 give 110.
        var total_ = 0.0;
        
        
        // Reconciliations show diff_qty from print_bill_details; stock counts, transfers and 41/42
        // show amount_r as it is.
        if(offer_flag == 7)
        {
            if (ext_params == null)
            {
                total_ = double.Parse(dt_bill_hdr.Rows[0]["amount_r"].ToString());
            }
            else
            {
                total_ = diff_qty;
            }

        }else if(offer_flag == 3 || offer_flag == 41 || offer_flag == 42)
        {
            total_ = double.Parse(dt_bill_hdr.Rows[0]["amount_r"].ToString());
        }else
           total_ = double.Parse(dt_bill_hdr.Rows[0]["amount_r"].ToString())
            + double.Parse(dt_bill_hdr.Rows[0]["d_amount_r"].ToString())
            - double.Parse(dt_bill_hdr.Rows[0]["tax_amount_r"].ToString())
            - double.Parse(dt_bill_hdr.Rows[0]["cost2_r"].ToString());

        PdfPCell head_middle_4 = new PdfPCell(new Phrase(num_format(total_.ToString()) , tArbicFont2));
        head_middle_4.HorizontalAlignment = Element.ALIGN_CENTER;

        head_middle_4.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;
        set_cell_stype_1(head_middle_4, borderThickness, borderColor, padd_, null);
        table_2.AddCell(head_middle_4);

        PdfPCell cell_b = new PdfPCell(table_2);

        // The total cell spans the columns left after the blanks. That is 2 after one blank in
        // three columns or three blanks in five, and 3 after three blanks in six; otherwise it
        // spans 1.
        if(offer_flag == 7 || offer_flag == 3)
        {
            cell_b.Colspan = 2;
        }
        else if((table.NumberOfColumns - 3) > 1)
        {
            cell_b.Colspan = table.NumberOfColumns - 3;
        }
        
        table.AddCell(cell_b);

        // Discount, tax and fee rows, the net line and the QR code belong only to bills outside 4,
        // 7, 3, 41 and 42. Each such row is three blanks plus a label/value pair spanning three
        // columns.
        if(offer_flag != 4 && offer_flag !=7 && offer_flag != 3 && offer_flag != 41 && offer_flag !=42)
        {
           if(double.Parse(dt_bill_hdr.Rows[0]["d_amount_r"].ToString())>0)
            {

            empty_cells(table, 3);
            PdfPTable table_1 = new PdfPTable(2);
            table_1.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
            table_1.DefaultCell.Border = 0;
            table_1.HorizontalAlignment = 0;


            PdfPCell head_middle_5 = new PdfPCell(new Phrase("الخصم : ", tArbicFont2));

            head_middle_5.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;
            head_middle_5.HorizontalAlignment = Element.ALIGN_CENTER;
            head_middle_5.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;
            set_cell_stype_1(head_middle_5, borderThickness, borderColor, padd_, grayColor);
            table_1.AddCell(head_middle_5);

            PdfPCell head_middle_6 = new PdfPCell(new Phrase(num_format(dt_bill_hdr.Rows[0]["d_amount_r"].ToString())
                , tArbicFont2));
            head_middle_6.HorizontalAlignment = Element.ALIGN_CENTER;
            head_middle_6.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;
            set_cell_stype_1(head_middle_6, borderThickness, borderColor, padd_, null);
            table_1.AddCell(head_middle_6);

            PdfPCell cell_1 = new PdfPCell(table_1);
            cell_1.Colspan = 3;
            table.AddCell(cell_1);
            }


            if (double.Parse(dt_bill_hdr.Rows[0]["tax_amount_r"].ToString()) > 0)
            {

                empty_cells(table, 3);
                PdfPTable table_1 = new PdfPTable(2);
                table_1.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
                table_1.DefaultCell.Border = 0;
                table_1.HorizontalAlignment = 0;


                PdfPCell head_middle_5 = new PdfPCell(new Phrase("الضريبة : ", tArbicFont2));

                head_middle_5.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;
                head_middle_5.HorizontalAlignment = Element.ALIGN_CENTER;
    
                set_cell_stype_1(head_middle_5, borderThickness, borderColor, padd_, grayColor);
                table_1.AddCell(head_middle_5);

                PdfPCell head_middle_6 = new PdfPCell(new Phrase(num_format(dt_bill_hdr.Rows[0]["tax_amount_r"].ToString())
                    , tArbicFont2));
                head_middle_6.HorizontalAlignment = Element.ALIGN_CENTER;
                head_middle_6.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;
                set_cell_stype_1(head_middle_6, borderThickness, borderColor, padd_, null);
                table_1.AddCell(head_middle_6);

                PdfPCell cell_1 = new PdfPCell(table_1);
                cell_1.Colspan = 3;
                table.AddCell(cell_1);
            }

            if (double.Parse(dt_bill_hdr.Rows[0]["cost2_r"].ToString()) > 0)
            {

                empty_cells(table, 3);
                PdfPTable table_1 = new PdfPTable(2);
                table_1.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
                table_1.DefaultCell.Border = 0;
                table_1.HorizontalAlignment = 0;


                PdfPCell head_middle_5 = new PdfPCell(new Phrase("رسوم : ", tArbicFont2));

                head_middle_5.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;
                head_middle_5.HorizontalAlignment = Element.ALIGN_CENTER;
                head_middle_5.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;
                set_cell_stype_1(head_middle_5, borderThickness, borderColor, padd_, grayColor);
                table_1.AddCell(head_middle_5);

                PdfPCell head_middle_6 = new PdfPCell(new Phrase(num_format(dt_bill_hdr.Rows[0]["cost2_r"].ToString())
                    , tArbicFont2));
                head_middle_6.HorizontalAlignment = Element.ALIGN_CENTER;
                head_middle_6.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;
                set_cell_stype_1(head_middle_6, borderThickness, borderColor, padd_, null);
                table_1.AddCell(head_middle_6);

                PdfPCell cell_1 = new PdfPCell(table_1);
                cell_1.Colspan = 3;
                table.AddCell(cell_1);
            }
            empty_cells(table, 3);
            PdfPTable table_3 = new PdfPTable(2);
            table_3.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
            table_3.DefaultCell.Border = 0;
            table_3.HorizontalAlignment = 0;

            // net_ is the pre-adjustment total again. net_ plus tax, discount and fees equals
            // amount_r only when the discount is zero, so the including-tax label needs tax and no
            // discount. Example: amount 115 and tax 15 give 100 + 15 = 115, so that label is used.
            // With a discount of 10, 110 + 15 + 10 is not 115, so the net label is used.
            var label = "";
            double net_ = double.Parse(dt_bill_hdr.Rows[0]["amount_r"].ToString())
             + double.Parse(dt_bill_hdr.Rows[0]["d_amount_r"].ToString()) 
             - double.Parse(dt_bill_hdr.Rows[0]["tax_amount_r"].ToString())
             - double.Parse(dt_bill_hdr.Rows[0]["cost2_r"].ToString());

            if ((double.Parse(dt_bill_hdr.Rows[0]["amount_r"].ToString()) ==
                net_ + double.Parse(dt_bill_hdr.Rows[0]["tax_amount_r"].ToString())
                 + double.Parse(dt_bill_hdr.Rows[0]["d_amount_r"].ToString())
                 + double.Parse(dt_bill_hdr.Rows[0]["cost2_r"].ToString())
                )
                && double.Parse(dt_bill_hdr.Rows[0]["tax_amount_r"].ToString()) != 0)
            {
                label = "الإجمالي شامل الضريبة: ";
            }
            else if (double.Parse(dt_bill_hdr.Rows[0]["d_amount_r"].ToString()) != 0
                || double.Parse(dt_bill_hdr.Rows[0]["tax_amount_r"].ToString())!=0
                 || double.Parse(dt_bill_hdr.Rows[0]["cost2_r"].ToString()) !=0

                )
            {
                // Otherwise any non-zero discount, tax or fee gives the net label; with all three
                // zero no line is added and the total line above stands alone.
                label = "الصافي: ";
            }
            


            if (label.Length > 0)
            {
                PdfPCell head_middle_7 = new PdfPCell(new Phrase(label, tArbicFont2));

                head_middle_7.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;
                head_middle_7.HorizontalAlignment = Element.ALIGN_CENTER;
                set_cell_stype_1(head_middle_7, borderThickness, borderColor, padd_, grayColor);
                table_3.AddCell(head_middle_7);

                // Both labels show amount_r itself, the stored final amount.
                PdfPCell head_middle_8 = new PdfPCell(new Phrase(num_format(dt_bill_hdr.Rows[0]["amount_r"].ToString())
                    , tArbicFont2));
                head_middle_8.HorizontalAlignment = Element.ALIGN_CENTER;


                head_middle_8.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;
                set_cell_stype_1(head_middle_8, borderThickness, borderColor, padd_, null);
                table_3.AddCell(head_middle_8);

                PdfPCell cell_3 = new PdfPCell(table_3);
                cell_3.Colspan = 3;
                table.AddCell(cell_3);
            }

            #region qr section
            // The QR code is added only when sys_conf flag 18 is "1" and offer_flag is 2 or less.
            // The bytes from generate_qr are base64-encoded, and that text is what the code
            // encodes.
            if (dt_bill_hdr.Rows[0]["qr_flag"].ToString() == "1" && (offer_flag <= 2))
            {
                var _data = f.generate_qr(
                   dt_bill_hdr.Rows[0]["comp_id"].ToString(),
                   dt_bill_hdr.Rows[0]["id"].ToString()
                   , dt_bill_hdr.Rows[0]["tr_type"].ToString());

                // Convert base64 to QR code
                string bas64_encode = Convert.ToBase64String(_data);
                QRCodeGenerator qrGenerator = new QRCodeGenerator();
                QRCodeData qrCodeData = qrGenerator.CreateQrCode(bas64_encode, QRCodeGenerator.ECCLevel.Q);
                QRCode qrCode = new QRCode(qrCodeData);
                // GetGraphic(20) renders 20 pixels per module; ScaleToFit then brings the image
                // down to at most 100×100 points.
                Bitmap qrCodeImage = qrCode.GetGraphic(20);
                // A blank row and three blank cells put the QR image in the last three columns.
                empty_rows(table, 1);
                empty_cells(table, 3);
                iTextSharp.text.Image img = null;


                img = iTextSharp.text.Image.GetInstance(qrCodeImage, grayColor, false);


                img.ScaleToFit(100f, 100f);


                PdfPCell head_middle11 = new PdfPCell(img);
                head_middle11.PaddingTop = 5;
                head_middle11.Border = 0;
                head_middle11.BorderColor = borderColor;
                head_middle11.Colspan = 3;
                head_middle11.HorizontalAlignment = Element.ALIGN_RIGHT;
                table.AddCell(head_middle11);

            }
            #endregion

            

        }

        
        return table;


    }

    /// <summary>
    /// Loads one voucher or journal entry header from transactions_v and builds a three-column
    /// block: reference and account on the right, the document title in the middle, date and amount
    /// on the left. With bill_id "0" the side blocks become blank cells and title_ may replace the
    /// title. print_title false drops the middle cell. Rows go out through dt, and null is returned
    /// when the query returns null.
    /// </summary>
    public PdfPTable print_doc_header(string p_tr_id, string comp_id, string user_id
        , string bill_id
         , out DataTable dt,
        string title_="",bool print_title=true
        )
    {
        DB.fun f = define_db();
        // p_amount sums in * out converted by curr_price / p_curr_price, treating a zero price as
        // 1. Example: lines of 100 and 50 at curr_price 2 and p_curr_price 1 give 300. d_title
        // wording depends on whether tr_type is 5.
        string query = string.Format(
        @"SELECT distinct a.p_id as _id ,a.p_date::text p_date  ,
            (case when a.in=1 then sum((a.in*out 
            *(case when curr_price=0 then 1 else curr_price end ) 
            /(case when p_curr_price=0 then 1 else p_curr_price end ) 
            )) 
             else 0 end ) 
             p_amount 
            , a.p_remarks p_remarks , 
            (select h.code_name from currency h where h.id=a.p_curr_id)
curr_name, 
(select h.name from customers h where h.id=a.cash_id and h.comp_id=a.comp_id ) cash_name, 
(select h.name from tran_type h where h.id=a.tr_type) doc_type, 
            a.p_ref_no p_ref_no ,
(case when a.tr_type=5 then 'ويقيد إلى حسابات:-' else 'ويقيد من حسابات:-' end) d_title,a.tr_type

             from transactions_v a   
             where  a.bill_id={3} and a.in=1 
	 and a.comp_id={0}
	 and check_user(a.r_user_id,{1})
	 and a.p_id={2}
          
     group by
a.p_id,a.comp_id,a.p_date,a.p_remarks,a.p_curr_id,a.p_ref_no,a.in ,a.cash_id,a.tr_type 
            order by p_date
desc,a.p_id desc ", sql_num(comp_id), sql_num(user_id), sql_num(p_tr_id), sql_num(bill_id));



        dt = f.Get_Data(query);
        if (dt == null)
        {
            return null;
        }


        float borderThickness = 0.1f;
        Font NormalFont = FontFactory.GetFont("Arial", "Identity-H", 12, Font.BOLD);


        Font headFont = FontFactory.GetFont("Arial", "Identity-H", 14, Font.NORMAL, BaseColor.Blue);


        Font FooterFont = FontFactory.GetFont("Arial", "Identity-H", 8, Font.BOLD);

        Font NormalFont2 = FontFactory.GetFont("Arial", 8, Font.NORMAL);


        Font smallFont = FontFactory.GetFont("Arial", 8, Font.NORMAL, BaseColor.Blue);

        BaseColor grayColor = WebColors.GetRgbColor("#EEEEEE");
        BaseColor borderColor = new BaseColor(System.Drawing.Color.Gray);
        string pdfFont = System.Environment.GetEnvironmentVariable("SystemRoot") + "\\fonts\\Arial.ttf";
        BaseFont bfArabic = BaseFont.CreateFont(pdfFont, BaseFont.IDENTITY_H, BaseFont.EMBEDDED);

        string OpenSansSemiBold = System.Environment.GetEnvironmentVariable("SystemRoot") + "\\fonts\\arialbd.ttf";
        BaseFont OpenSansSemiBold_ = BaseFont.CreateFont(OpenSansSemiBold, BaseFont.IDENTITY_H, BaseFont.EMBEDDED);

        Chunk theTeamChunk = new Chunk();
        Font arbicFont = new Font(bfArabic, 11, theTeamChunk.Font.Style, theTeamChunk.Font.Color);
        theTeamChunk.Font = arbicFont;


        Font arbicFont1 = new Font(bfArabic, 8, theTeamChunk.Font.Style, theTeamChunk.Font.Color);

        Chunk titleChunk = new Chunk();
        Font tArbicFont = new Font(OpenSansSemiBold_, 10, titleChunk.Font.Style, titleChunk.Font.Color);
        titleChunk.Font = tArbicFont;


        var container = new PdfPTable(3);

        container.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
        container.HorizontalAlignment = 0;
        container.WidthPercentage = 100;
        container.SetWidths(new float[] { 35f, 30f, 35f });
        container.DefaultCell.Border = 0;
        container.SpacingBefore = 5f;

        // Any bill_id other than "0" reads dt.Rows[0], so the query must have returned a row.
        if (bill_id != "0")
        {
            var w_t = new PdfPTable(1);
            w_t.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
            w_t.DefaultCell.Border = 0;

            Phrase ph_ = new Phrase();
            ph_.Add(new Chunk(@"رقم السند: ", titleChunk.Font));
            ph_.Add(new Chunk(dt.Rows[0]["p_ref_no"].ToString(), theTeamChunk.Font));
            PdfPCell th_2 = new PdfPCell(ph_);
            th_2.Border = 0;
            w_t.AddCell(th_2);

            ph_ = new Phrase();
            ph_.Add(new Chunk(@"الحساب: ", titleChunk.Font));
            ph_.Add(new Chunk(dt.Rows[0]["cash_name"].ToString(), theTeamChunk.Font));
            PdfPCell th_3;
            th_3 = new PdfPCell(ph_);
            th_3.Border = 0;
            w_t.AddCell(th_3);

            PdfPCell head_right = new PdfPCell(w_t);

            head_right.Border = 0;
            head_right.PaddingBottom = 10;
            container.AddCell(head_right);
        }
        else
        {
            empty_cells(container, 1);
        }


        // Title: journal entry by default, receipt voucher for tr_type 5, payment voucher for
        // tr_type 6. A non-empty title_ replaces it only when bill_id is "0".
        string doc_tt = "قيد يومي";
        if (bill_id != "0")
        {
            if (dt.Rows[0]["tr_type"].ToString() == "5")
            {
                doc_tt = "سند قبض";
            }
            else if (dt.Rows[0]["tr_type"].ToString() == "6")
            {
                doc_tt = "سند صرف";
            }

        }
        if(title_.Length > 0 && bill_id =="0")
        {
            doc_tt = title_;
        }

           

        // With print_title false and bill_id "0" the row holds only the two blank cells, one short
        // of the three columns.
        if (print_title)
        {
            PdfPCell head_middle = new PdfPCell(new Phrase(doc_tt, titleChunk.Font));
            head_middle.Border = 0;
            head_middle.HorizontalAlignment = Element.ALIGN_CENTER;
            head_middle.VerticalAlignment = Element.ALIGN_MIDDLE;
            container.AddCell(head_middle);
        }

        if (bill_id != "0")
        {
            var w_t = new PdfPTable(1);
            w_t.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
            w_t.DefaultCell.Border = 0;
            w_t.HorizontalAlignment = 0;
            Phrase ph_ = new Phrase();
            ph_.Add(new Chunk(@"التاريخ: ", titleChunk.Font));
            ph_.Add(new Chunk(dt.Rows[0]["p_date"].ToString(), theTeamChunk.Font));
            PdfPCell th_1 = new PdfPCell(ph_);
            th_1.Border = 0;
            th_1.HorizontalAlignment = Element.ALIGN_CENTER;
            w_t.AddCell(th_1);
            ph_ = new Phrase();
            ph_.Add(new Chunk(@"المبلغ: ", titleChunk.Font));
            // The amount is formatted with num_format, padded with spaces and followed by the
            // currency code in the 8-point font.
            ph_.Add(new Chunk("  " + num_format(dt.Rows[0]["p_amount"].ToString()) + "    ", titleChunk.Font));
            ph_.Add(new Chunk(dt.Rows[0]["curr_name"].ToString(), arbicFont1));
            PdfPCell th_2 = new PdfPCell(ph_);
            th_2.Border = 0;
            th_2.HorizontalAlignment = Element.ALIGN_CENTER;
            w_t.AddCell(th_2);
            PdfPCell head_right = new PdfPCell(w_t);

            head_right.Border = 0;
            head_right.PaddingBottom = 10;
            head_right.HorizontalAlignment = Element.ALIGN_LEFT;

            head_right.VerticalAlignment = Element.ALIGN_MIDDLE;
            container.AddCell(head_right);
        }
        else
        {
            empty_cells(container, 1);
        }


        return container;
    }
    /// <summary>
    /// Lists the lines of a voucher (bill_id -3) as account, description, amount and currency,
    /// leaving out the cash account's own line through cus_id != cash_id. Rows are styled one by
    /// one as they complete, and two blank rows close the table. Returns null if the query returns
    /// null.
    /// </summary>
    public PdfPTable print_doc_details(string p_tr_id, string comp_id, string user_id
         ,DataTable dt_bill_hdr)
    {

        DB.fun f = define_db();
        // For cheque payments (pay_id not 0) the remarks get the cheque number and date appended.
        // When either is null the concatenation yields null and COALESCE drops that fragment. A
        // line with cheque number 55 and no date therefore shows its remarks followed by only the
        // cheque-number fragment.
        string query = string.Format(@"select a.id id,a.p_id, b.id b_id,b.name::text cus_name,a.date_,a.out amount
,(case when a.pay_id=0 then a.remarks else a.remarks|| COALESCE(nullif(' رقم الشيك:'||a.cheque_no,null),'')
  ||COALESCE(nullif(' تاريخ الشيك:'||a.cheque_date,null),'')
  end) remarks ,c.code_name curr_name,a.p_ref_no,a.tr_type
from transactions_v a,customers b,currency c,companies d 
where (a.cus_id=b.id or a.t_cus_id=b.id)
and b.comp_id=d.id and a.comp_id=d.id
and a.bill_id=-3 and a.cus_id!=a.cash_id
and a.curr_id=c.id
and a.comp_id={0}
and check_user(a.r_user_id,{1})
and a.p_id={2}
 order by a.id", sql_num(comp_id), sql_num(user_id), sql_num(p_tr_id));


        DataTable dt = f.Get_Data(query);
        if (dt == null)
        {
            return null;
        }


        float borderThickness = 0.1f;
        float padd_ = 5f;
        Font NormalFont = FontFactory.GetFont("Arial", "Identity-H", 12, Font.BOLD);


        Font headFont = FontFactory.GetFont("Arial", "Identity-H", 14, Font.NORMAL, BaseColor.Blue);


        Font FooterFont = FontFactory.GetFont("Arial", "Identity-H", 8, Font.BOLD);

        Font NormalFont2 = FontFactory.GetFont("Arial", 8, Font.NORMAL);


        Font smallFont = FontFactory.GetFont("Arial", 8, Font.NORMAL, BaseColor.Blue);

        BaseColor grayColor = WebColors.GetRgbColor("#EEEEEE");
        BaseColor borderColor = new BaseColor(System.Drawing.Color.Gray);
        string pdfFont = System.Environment.GetEnvironmentVariable("SystemRoot") + "\\fonts\\Arial.ttf";
        BaseFont bfArabic = BaseFont.CreateFont(pdfFont, BaseFont.IDENTITY_H, BaseFont.EMBEDDED);

        string OpenSansSemiBold = System.Environment.GetEnvironmentVariable("SystemRoot") + "\\fonts\\arialbd.ttf";
        BaseFont OpenSansSemiBold_ = BaseFont.CreateFont(OpenSansSemiBold, BaseFont.IDENTITY_H, false);

        Chunk theTeamChunk = new Chunk();
        Font arbicFont = new Font(bfArabic, 11, theTeamChunk.Font.Style, theTeamChunk.Font.Color);
        theTeamChunk.Font = arbicFont;


        Chunk titleChunk = new Chunk();
        Font tArbicFont = new Font(OpenSansSemiBold_, 10, titleChunk.Font.Style, titleChunk.Font.Color);
        titleChunk.Font = tArbicFont;



        PdfPTable table = new PdfPTable(4);



        table.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
        table.HorizontalAlignment = 0;
        table.WidthPercentage = 100;
        // Widths 10/20/35/35 read right to left: account name, description, amount, currency.
        table.SetWidths(new float[] { 10f, 20f, 35f, 35f });
        table.HeaderRows = 1;
 
        

        table.DefaultCell.Border = Rectangle.BOX;

        PdfPCell head_middle = new PdfPCell(new Phrase("إسم الحساب", tArbicFont));
        head_middle.HorizontalAlignment = Element.ALIGN_LEFT;
        head_middle.BackgroundColor = grayColor;
        table.AddCell(head_middle);



        PdfPCell head_middle2 = new PdfPCell(new Phrase("البيان", tArbicFont));
        head_middle2.BackgroundColor = grayColor;
        head_middle2.HorizontalAlignment = Element.ALIGN_CENTER;
        table.AddCell(head_middle2);


        PdfPCell head_middle3 = new PdfPCell(new Phrase("المبلغ", tArbicFont));
        head_middle3.BackgroundColor = grayColor;
        head_middle3.HorizontalAlignment = Element.ALIGN_CENTER;
        table.AddCell(head_middle3);




        PdfPCell head_middle4 = new PdfPCell(new Phrase("العملة", tArbicFont));
        head_middle4.BackgroundColor = grayColor;
        head_middle4.HorizontalAlignment = Element.ALIGN_CENTER;
        table.AddCell(head_middle4);


        foreach (PdfPCell cell_ in table.GetRow(table.getLastCompletedRowIndex()).GetCells())
        {
            set_cell_stype_1(cell_, borderThickness, borderColor, padd_, grayColor);
        }



        foreach (System.Data.DataRow row in dt.Rows)
        {

            Phrase ph1 = new Phrase();
            ph1.Add(new Chunk(row["cus_name"].ToString(), theTeamChunk.Font));
            PdfPCell c1 = new PdfPCell(ph1);
            c1.HorizontalAlignment = Element.ALIGN_LEFT;
            c1.PaddingLeft = 10;
            table.AddCell(c1);

            PdfPCell c2 = new PdfPCell(new Phrase(row["remarks"].ToString(), theTeamChunk.Font));
         
            c2.HorizontalAlignment = Element.ALIGN_CENTER;
            c2.PaddingLeft = 10;
            table.AddCell(c2);


            PdfPCell c4 = new PdfPCell(new Phrase(num_format(row["amount"].ToString()), theTeamChunk.Font));
            c4.HorizontalAlignment = Element.ALIGN_CENTER;
            c4.PaddingLeft = 10;
            table.AddCell(c4);


            PdfPCell c5 = new PdfPCell(new Phrase(row["curr_name"].ToString(), theTeamChunk.Font));
            c5.HorizontalAlignment = Element.ALIGN_CENTER;
            c5.PaddingLeft = 10;
            table.AddCell(c5);




            foreach (PdfPCell cell_ in table.GetRow(table.getLastCompletedRowIndex()).GetCells())
            {
                set_cell_stype_1(cell_, borderThickness, borderColor, padd_, null);
            }



        }


        // Two blank full-width rows follow the last line.
        empty_rows(table, 2);

        return table;


    }


    /// <summary>
    /// Renders any DataTable as a table with equal-width columns. It has a title row spanning all
    /// columns, a row of column captions, then one row per data row with each value's ToString,
    /// which is empty for DBNull. Returns null for a null table.
    /// </summary>
    public PdfPTable print_dt_details(DataTable dt ,string title_)
    {

        if (dt == null)
        {
            return null;
        }
        float borderThickness = 0.1f;
        float padd_ = 5f;
        Font NormalFont = FontFactory.GetFont("Arial", "Identity-H", 12, Font.BOLD);


        Font headFont = FontFactory.GetFont("Arial", "Identity-H", 14, Font.NORMAL, BaseColor.Blue);


        Font FooterFont = FontFactory.GetFont("Arial", "Identity-H", 8, Font.BOLD);

        Font NormalFont2 = FontFactory.GetFont("Arial", 8, Font.NORMAL);


        Font smallFont = FontFactory.GetFont("Arial", 8, Font.NORMAL, BaseColor.Blue);

        BaseColor grayColor = WebColors.GetRgbColor("#EEEEEE");
        BaseColor borderColor = new BaseColor(System.Drawing.Color.Gray);
        string pdfFont = System.Environment.GetEnvironmentVariable("SystemRoot") + "\\fonts\\Arial.ttf";
        BaseFont bfArabic = BaseFont.CreateFont(pdfFont, BaseFont.IDENTITY_H, BaseFont.EMBEDDED);

        string OpenSansSemiBold = System.Environment.GetEnvironmentVariable("SystemRoot") + "\\fonts\\arialbd.ttf";
        BaseFont OpenSansSemiBold_ = BaseFont.CreateFont(OpenSansSemiBold, BaseFont.IDENTITY_H, false);

        Chunk theTeamChunk = new Chunk();
        Font arbicFont = new Font(bfArabic, 11, theTeamChunk.Font.Style, theTeamChunk.Font.Color);
        theTeamChunk.Font = arbicFont;


        Chunk titleChunk = new Chunk();
        Font tArbicFont = new Font(OpenSansSemiBold_, 10, titleChunk.Font.Style, titleChunk.Font.Color);
        titleChunk.Font = tArbicFont;



        PdfPTable table = new PdfPTable(dt.Columns.Count);
        table.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
        table.HorizontalAlignment = 0;
        table.WidthPercentage = 100;
        // Equal widths, so 4 columns give 25 each.
        var ws_ = Enumerable.Repeat(100f / dt.Columns.Count, dt.Columns.Count).ToArray();
        table.SetWidths(ws_);
        // 15 combines the four side border flags, the same value as Rectangle.BOX.
        table.DefaultCell.Border = 15;
        // HeaderRows 2 repeats both the title row and the caption row on every page.
        table.HeaderRows = 2;

     

        Phrase ph_11 = new Phrase();
        ph_11.Add(new Chunk(title_, tArbicFont));
        PdfPCell dd1 = new PdfPCell(ph_11);
    
        dd1.Colspan = dt.Columns.Count;
        dd1.HorizontalAlignment = Element.ALIGN_LEFT;
        dd1.BackgroundColor = grayColor;
        table.AddCell(dd1);



        foreach (DataColumn col in dt.Columns)
        {
            Phrase ph1 = new Phrase();
            ph1.Add(new Chunk(col.Caption, tArbicFont));
            PdfPCell head_middle = new PdfPCell(ph1);
   
            head_middle.BackgroundColor = grayColor;
            table.AddCell(head_middle);
        }
            

        // Each data row adds one cell per column, so it completes a table row before the styling
        // loop below.
        foreach (DataRow row in dt.Rows)
        {

            foreach (DataColumn col in dt.Columns)
            {
                Phrase ph1 = new Phrase();
                ph1.Add(new Chunk(row[col].ToString(), arbicFont));

                PdfPCell c1 = new PdfPCell(ph1);
                c1.HorizontalAlignment = Element.ALIGN_LEFT;
                c1.PaddingLeft = 10;
                table.AddCell(c1);
            }


            foreach (PdfPCell cell_ in table.GetRow(table.getLastCompletedRowIndex()).GetCells())
            {
                set_cell_stype_1(cell_, borderThickness, borderColor, padd_, null);
            }



        }


        empty_rows(table, 2);

        return table;


    }


    /// <summary>
    /// Collects the distinct curr_name values of dt, one per currency, so print_account_details can
    /// build one table each. Field&lt;string&gt; throws if curr_name is not a string column; a
    /// DBNull value comes back as null and enters the list.
    /// </summary>
    public List<string> get_curr_list(DataTable dt)
    {
        var currencies = new List<string>();
        IEnumerable<string> query = from row in dt.AsEnumerable()
                                    select row.Field<string>("curr_name");

        IEnumerable<string> distinctValues = query.Distinct();

        foreach (var value in distinctValues)
        {
            currencies.Add(value);
        }
        return currencies;

    }
    /// <summary>
    /// Builds an account or cost-centre statement nested in a single-column container. Each
    /// currency gets a seven-column table with a currency row, headings, one row per movement in
    /// that currency, a totals row and a balance row. cc switches the database function used.
    /// Returns null if the query returns null.
    /// </summary>
    public PdfPTable print_account_details(string p_cus_id, string comp_id,
        string f_date , string t_date,DataTable dt_bill_hdr,bool cc=false)
    {

        DB.fun f = define_db();

        // Statement rows come from get_account_det, or from get_cc_account_det when cc is set.
        // Both are called with the account id, the company id and the two dates as quoted text.
        var q1 = 
            @"select  a.* from 
get_account_det({0}, {1}, '{2}', '{3}') a;";
        if (cc)
        {
            q1 =
            @"select  a.* from 
get_cc_account_det({0}, {1}, '{2}', '{3}') a;";
        }

        // Dates go in through sql_text, which doubles quotes so they stay within the literals;
        // GenerateAccount's title logic treats "%" as no date.
        string query = string.Format(q1, sql_num(p_cus_id), sql_num(comp_id), sql_text(f_date), sql_text(t_date));

        DataTable dt = f.Get_Data(query);
        if (dt == null)
        {
            return null;
        }
        

        float borderThickness = 0.1f;
        // Padding 0 means set_cell_stype_1 leaves each cell's own padding in place.
        float padd_ = 0f;
        Font NormalFont = FontFactory.GetFont("Arial", "Identity-H", 12, Font.BOLD);


        Font headFont = FontFactory.GetFont("Arial", "Identity-H", 14, Font.NORMAL, BaseColor.Blue);


        Font FooterFont = FontFactory.GetFont("Arial", "Identity-H", 8, Font.BOLD);

        Font NormalFont2 = FontFactory.GetFont("Arial", 8, Font.NORMAL);


        Font smallFont = FontFactory.GetFont("Arial", 8, Font.NORMAL, BaseColor.Blue);

        BaseColor grayColor = WebColors.GetRgbColor("#EEEEEE");
        BaseColor borderColor = new BaseColor(System.Drawing.Color.Gray);
        string pdfFont = System.Environment.GetEnvironmentVariable("SystemRoot") + "\\fonts\\Arial.ttf";
        BaseFont bfArabic = BaseFont.CreateFont(pdfFont, BaseFont.IDENTITY_H, BaseFont.EMBEDDED);

        string OpenSansSemiBold = System.Environment.GetEnvironmentVariable("SystemRoot") + "\\fonts\\arialbd.ttf";
        BaseFont OpenSansSemiBold_ = BaseFont.CreateFont(OpenSansSemiBold, BaseFont.IDENTITY_H, false);

        Chunk theTeamChunk = new Chunk();
        Font arbicFont = new Font(bfArabic, 10, theTeamChunk.Font.Style, theTeamChunk.Font.Color);
        theTeamChunk.Font = arbicFont;


        Chunk titleChunk = new Chunk();
    Font tArbicFont = new Font(OpenSansSemiBold_, 10, titleChunk.Font.Style, titleChunk.Font.Color);
        titleChunk.Font = tArbicFont;

        var container = get_main_table(0);
        var curr_name = "";
        double total_db = 0;
        double total_cr = 0;



        PdfPTable table = new PdfPTable(7);
        table.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
        table.HorizontalAlignment = 0;
        table.WidthPercentage = 100;
        

        table.SetWidths(new float[] {15f,10f,10f,20f,15f,10f, 15f });
        table.SplitLate = false;

        // One table per currency; dt is scanned in full for each one, keeping only the rows of
        // that currency.
        var currencies = get_curr_list(dt);
        for (var ii = 0; ii < currencies.Count; ii++)
        {

            curr_name = currencies[ii].ToString();
            table = new PdfPTable(7);
            table.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
            table.HorizontalAlignment = 0;
            table.WidthPercentage = 100;


            table.SetWidths(new float[] {15f,10f,10f,20f,15f,10f, 15f });

            // HeaderRows 2 repeats the currency row and the headings when a table breaks across
            // pages; SplitLate false lets rows split on the current page.
            table.HeaderRows = 2;
            table.SplitLate = false;

                Phrase ph_ = new Phrase();
                ph_.Add(new Chunk(@"العملة: ", tArbicFont));
                ph_.Add(new Chunk(curr_name, theTeamChunk.Font));
                // Six blank cells and then the currency cell fill the first seven-column row, so
                // the currency lands in the last column.
                empty_cells(table, 6);
                    PdfPCell cell_1 = new PdfPCell(ph_);
                    cell_1.Border = 0;
                    cell_1.HorizontalAlignment = Element.ALIGN_CENTER;
                    table.AddCell(cell_1);

                



                table.DefaultCell.Border = Rectangle.BOX;

                PdfPCell head_middle = new PdfPCell(new Phrase("التاريخ", tArbicFont));
                head_middle.HorizontalAlignment = Element.ALIGN_LEFT;
                head_middle.BackgroundColor = grayColor;
                table.AddCell(head_middle);



                PdfPCell head_middle2 = new PdfPCell(new Phrase("رقم المستند", tArbicFont));
                head_middle2.BackgroundColor = grayColor;
                head_middle2.HorizontalAlignment = Element.ALIGN_CENTER;
                table.AddCell(head_middle2);


                PdfPCell head_middle5 = new PdfPCell(new Phrase("نوع المستند", tArbicFont));
                head_middle5.BackgroundColor = grayColor;
                head_middle5.HorizontalAlignment = Element.ALIGN_CENTER;
                table.AddCell(head_middle5);

                PdfPCell head_middle3 = new PdfPCell(new Phrase("التفاصيل", tArbicFont));
                head_middle3.BackgroundColor = grayColor;
                head_middle3.HorizontalAlignment = Element.ALIGN_CENTER;
                table.AddCell(head_middle3);

                // Column five is headed as debit and filled from cr, and column six is headed as
                // credit and filled from db. The totals and the balance use the same pairing.
                PdfPCell head_middle_cr = new PdfPCell(new Phrase("مدين", tArbicFont));
                head_middle_cr.BackgroundColor = grayColor;
                head_middle_cr.HorizontalAlignment = Element.ALIGN_CENTER;
                table.AddCell(head_middle_cr);

                PdfPCell head_middle_db = new PdfPCell(new Phrase("دائن", tArbicFont));
                head_middle_db.BackgroundColor = grayColor;
                head_middle_db.HorizontalAlignment = Element.ALIGN_CENTER;
                table.AddCell(head_middle_db);



                PdfPCell head_middle4 = new PdfPCell(new Phrase("الرصيد", tArbicFont));
                head_middle4.BackgroundColor = grayColor;
                head_middle4.HorizontalAlignment = Element.ALIGN_CENTER;
                table.AddCell(head_middle4);





                foreach (PdfPCell cell_ in table.GetRow(table.getLastCompletedRowIndex()).GetCells())
                {
                    set_cell_stype_1(cell_, borderThickness, borderColor, padd_, grayColor);
                }
            foreach (System.Data.DataRow row in dt.Rows)
            {

                if (curr_name == row["curr_name"].ToString())
                {
                    Phrase ph1 = new Phrase();
                    // date_ is shown as yyyy-MM-dd, whatever time part it holds.
                    DateTime dateTime = Convert.ToDateTime(row["date_"]);
                    ph1.Add(new Chunk(dateTime.ToString("yyyy-MM-dd"), theTeamChunk.Font));
                    PdfPCell c1 = new PdfPCell(ph1);
                    c1.HorizontalAlignment = Element.ALIGN_LEFT;
                    table.AddCell(c1);

                    PdfPCell c2 = new PdfPCell(new Phrase(row["p_id"].ToString(), theTeamChunk.Font));
                    c2.HorizontalAlignment = Element.ALIGN_CENTER;
                    table.AddCell(c2);


                    PdfPCell c3 = new PdfPCell(new Phrase(row["doc_type"].ToString(), theTeamChunk.Font));
                    c3.HorizontalAlignment = Element.ALIGN_CENTER;
                    table.AddCell(c3);

                    PdfPCell c4 = new PdfPCell(new Phrase(row["org_remarks"].ToString(), theTeamChunk.Font));
                    c4.HorizontalAlignment = Element.ALIGN_CENTER;
                    table.AddCell(c4);
                    // Running totals for this currency, reset after its balance row.
                    total_cr += double.Parse(row["cr"].ToString());
                    total_db += double.Parse(row["db"].ToString());

                    // Debit and credit use num_format2, so zero amounts show as blank; the running
                    // balance bal uses num_format.
                    PdfPCell c5 = new PdfPCell(new Phrase(num_format2(row["cr"].ToString()), theTeamChunk.Font));
                    c5.HorizontalAlignment = Element.ALIGN_CENTER;
                    table.AddCell(c5);
                    c5 = new PdfPCell(new Phrase(num_format2(row["db"].ToString()), theTeamChunk.Font));
                    c5.HorizontalAlignment = Element.ALIGN_CENTER;
                    table.AddCell(c5);

                    c5 = new PdfPCell(new Phrase(num_format(row["bal"].ToString()), theTeamChunk.Font));
                    c5.HorizontalAlignment = Element.ALIGN_CENTER;
                    table.AddCell(c5);

                    foreach (PdfPCell cell_ in table.GetRow(table.getLastCompletedRowIndex()).GetCells())
                    {
                        set_cell_stype_1(cell_, borderThickness, borderColor, padd_, null);
                    }
                }



            }
        

            // Totals row: three blanks, the label, the cr total, the db total and one blank make
            // seven cells.
            empty_cells(table, 3);

                var label = "إجمالي العمليات :";


                head_middle3 = new PdfPCell(new Phrase(label, tArbicFont));

                head_middle3.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;
                head_middle3.HorizontalAlignment = Element.ALIGN_CENTER;
                set_cell_stype_1(head_middle3, borderThickness, borderColor, padd_, grayColor);
                table.AddCell(head_middle3);

                head_middle_cr = new PdfPCell(new Phrase(num_format(total_cr.ToString()), tArbicFont));
                head_middle_cr.HorizontalAlignment = Element.ALIGN_CENTER;
                head_middle_cr.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;
                set_cell_stype_1(head_middle_cr, borderThickness, borderColor, padd_, null);
                table.AddCell(head_middle_cr);

                head_middle_db = new PdfPCell(new Phrase(num_format(total_db.ToString()), tArbicFont));
                head_middle_db.HorizontalAlignment = Element.ALIGN_CENTER;
                head_middle_db.Border = Rectangle.LEFT_BORDER | Rectangle.RIGHT_BORDER;
                set_cell_stype_1(head_middle_db, borderThickness, borderColor, padd_, null);
                table.AddCell(head_middle_db);

                empty_cells(table, 1);
                var label_bal = "";
                // Balance is the cr total minus the db total: 500 and 200 give 300 with the debit
                // label. A zero or negative result gets the credit label.
                var bal_ = total_cr - total_db;
                if (bal_ > 0)
                {
                    label_bal = "مدين";
                   

                }
                else
                {
                    label_bal = "دائن";
                }
                // Balance row: three blanks, the labelled balance with the currency name spanning
                // three columns, and one blank.
                empty_cells(table, 3);
                PdfPCell head_middle_4 = new PdfPCell(new Phrase(label_bal + " " + num_format(bal_.ToString())
                    + " " + curr_name, tArbicFont));

                set_cell_stype_1(head_middle_4, borderThickness, borderColor, padd_, grayColor);
                head_middle_4.HorizontalAlignment = Element.ALIGN_CENTER;
               head_middle_4.Colspan = 3;
                table.AddCell(head_middle_4);
                empty_cells(table, 1);

                total_cr = 0;
                total_db = 0;


            iTextSharp.text.pdf.draw.LineSeparator tblLine
            = new iTextSharp.text.pdf.draw.LineSeparator(borderThickness, 100, borderColor, Element.ALIGN_LEFT, 1);


            // Each currency table becomes one cell of the container.
            container.AddCell(table);
                empty_rows(table, 1);
          






        }

        return container;
    }


    /// <summary>
    /// Lists the lines of a journal entry (bill_id -2) as account, debit, credit, currency and
    /// details, with the same heading, styling and blank-row pattern as print_doc_details.
    /// </summary>
    public PdfPTable print_daily_details(string p_tr_id, string comp_id, string user_id
     , DataTable dt_bill_hdr)
    {

        DB.fun f = define_db();
        // in = 1 puts the line amount in cr_amount and in = -1 puts it in db_amount, so a line
        // with in 1 and out 250 gives 250 and 0. The debit-headed column shows cr_amount.
        string query = string.Format(@"select a.id id,a.p_id, b.id b_id,b.name::text cus_name,a.date_,a.out amount,
(case when a.in=1 then a.out else 0 end) cr_amount,
(case when a.in=-1 then a.out else 0 end) db_amount
,a.remarks ,c.code_name curr_name,a.p_ref_no,a.tr_type
from transactions_v a,customers b,currency c,companies d 
where (a.cus_id=b.id or a.t_cus_id=b.id)
and b.comp_id=d.id
and a.bill_id=-2 
and a.curr_id=c.id
and a.comp_id={0}
and check_user(a.r_user_id,{1})
and a.p_id={2}
 order by a.id", sql_num(comp_id), sql_num(user_id), sql_num(p_tr_id));


        DataTable dt = f.Get_Data(query);
        if (dt == null)
        {
            return null;
        }


        float borderThickness = 0.1f;
        float padd_ = 5f;
        Font NormalFont = FontFactory.GetFont("Arial", "Identity-H", 12, Font.BOLD);


        Font headFont = FontFactory.GetFont("Arial", "Identity-H", 14, Font.NORMAL, BaseColor.Blue);


        Font FooterFont = FontFactory.GetFont("Arial", "Identity-H", 8, Font.BOLD);

        Font NormalFont2 = FontFactory.GetFont("Arial", 8, Font.NORMAL);


        Font smallFont = FontFactory.GetFont("Arial", 8, Font.NORMAL, BaseColor.Blue);

        BaseColor grayColor = WebColors.GetRgbColor("#EEEEEE");
        BaseColor borderColor = new BaseColor(System.Drawing.Color.Gray);
        string pdfFont = System.Environment.GetEnvironmentVariable("SystemRoot") + "\\fonts\\Arial.ttf";
        BaseFont bfArabic = BaseFont.CreateFont(pdfFont, BaseFont.IDENTITY_H, BaseFont.EMBEDDED);

        string OpenSansSemiBold = System.Environment.GetEnvironmentVariable("SystemRoot") + "\\fonts\\arialbd.ttf";
        BaseFont OpenSansSemiBold_ = BaseFont.CreateFont(OpenSansSemiBold, BaseFont.IDENTITY_H, false);

        Chunk theTeamChunk = new Chunk();
        Font arbicFont = new Font(bfArabic, 11, theTeamChunk.Font.Style, theTeamChunk.Font.Color);
        theTeamChunk.Font = arbicFont;


        Chunk titleChunk = new Chunk();
        Font tArbicFont = new Font(OpenSansSemiBold_, 10, titleChunk.Font.Style, titleChunk.Font.Color);
        titleChunk.Font = tArbicFont;



        PdfPTable table = new PdfPTable(5);



        table.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
        table.HorizontalAlignment = 0;
        table.WidthPercentage = 100;
        table.SetWidths(new float[] { 25f, 15f, 15f,
            15f,30f });
        table.HeaderRows = 1;



        table.DefaultCell.Border = Rectangle.BOX;

        PdfPCell head_middle = new PdfPCell(new Phrase("إسم الحساب", tArbicFont));
        head_middle.HorizontalAlignment = Element.ALIGN_LEFT;
        head_middle.BackgroundColor = grayColor;
        table.AddCell(head_middle);



        PdfPCell head_middle2 = new PdfPCell(new Phrase("مدين", tArbicFont));
        head_middle2.BackgroundColor = grayColor;
        head_middle2.HorizontalAlignment = Element.ALIGN_CENTER;
        table.AddCell(head_middle2);


        PdfPCell head_middle3 = new PdfPCell(new Phrase("دائن", tArbicFont));
        head_middle3.BackgroundColor = grayColor;
        head_middle3.HorizontalAlignment = Element.ALIGN_CENTER;
        table.AddCell(head_middle3);




        PdfPCell head_middle4 = new PdfPCell(new Phrase("العملة", tArbicFont));
        head_middle4.BackgroundColor = grayColor;
        head_middle4.HorizontalAlignment = Element.ALIGN_CENTER;
        table.AddCell(head_middle4);


        PdfPCell head_middle5 = new PdfPCell(new Phrase("التفاصيل", tArbicFont));
        head_middle5.BackgroundColor = grayColor;
        head_middle5.HorizontalAlignment = Element.ALIGN_CENTER;
        table.AddCell(head_middle5);


        foreach (PdfPCell cell_ in table.GetRow(table.getLastCompletedRowIndex()).GetCells())
        {
            set_cell_stype_1(cell_, borderThickness, borderColor, padd_, grayColor);
        }



        foreach (System.Data.DataRow row in dt.Rows)
        {

            Phrase ph1 = new Phrase();
            ph1.Add(new Chunk(row["cus_name"].ToString(), theTeamChunk.Font));
            PdfPCell c1 = new PdfPCell(ph1);
            c1.HorizontalAlignment = Element.ALIGN_LEFT;
            c1.PaddingLeft = 10;
            table.AddCell(c1);

            PdfPCell c2 = new PdfPCell(new Phrase(num_format(row["cr_amount"].ToString()), theTeamChunk.Font));

            c2.HorizontalAlignment = Element.ALIGN_CENTER;
            c2.PaddingLeft = 10;
            table.AddCell(c2);


            PdfPCell c3 = new PdfPCell(new Phrase(num_format(row["db_amount"].ToString()), theTeamChunk.Font));
            c3.HorizontalAlignment = Element.ALIGN_CENTER;
            c3.PaddingLeft = 10;
            table.AddCell(c3);

            PdfPCell c4 = new PdfPCell(new Phrase(row["curr_name"].ToString(), theTeamChunk.Font));
            c4.HorizontalAlignment = Element.ALIGN_CENTER;
            c4.PaddingLeft = 10;
            table.AddCell(c4);

            PdfPCell c5 = new PdfPCell(new Phrase(row["remarks"].ToString(), theTeamChunk.Font));
            c5.HorizontalAlignment = Element.ALIGN_CENTER;
            c5.PaddingLeft = 10;
            table.AddCell(c5);




            foreach (PdfPCell cell_ in table.GetRow(table.getLastCompletedRowIndex()).GetCells())
            {
                set_cell_stype_1(cell_, borderThickness, borderColor, padd_, null);
            }



        }


        empty_rows(table, 2);

        return table;


    }
    /// <summary>
    /// Adds one borderless blank cell spanning colspan columns, used to push the next cell to a
    /// given column of a right-to-left row.
    /// </summary>
    public void empty_cells(PdfPTable itemTable,int colspan)
    {

        PdfPCell itemName = new PdfPCell(new Phrase(""));
        itemName.Border = 0;
        itemName.Colspan = colspan;
        itemTable.AddCell(itemName);
    }

    /// <summary>
    /// Adds rowspan borderless rows holding a single space, each spanning the table's column count,
    /// so each fills a whole row when started on an empty one.
    /// </summary>
    public void empty_rows(PdfPTable itemTable, int rowspan)
    {
        for (int ii = 0; ii < rowspan; ii++)
        {
            PdfPCell itemName = new PdfPCell(new Phrase(" "));
            itemName.Border = 0;
            itemName.Colspan =  itemTable.NumberOfColumns;
            itemTable.AddCell(itemName);
        }

    }
    /// <summary>
    /// Applies one border width and colour to a cell. Padding is set only when positive and the
    /// background only when a colour is given, so 0 and null keep whatever the cell already had.
    /// </summary>
    public void set_cell_stype_1(PdfPCell cell,float border_w,BaseColor border_color
        ,float padd_, BaseColor bk_color)
    {
        cell.BorderWidth = border_w;
        cell.BorderColor = border_color;

        if(padd_ > 0)
        {
            cell.Padding = padd_;
        }
        if(bk_color != null)
        {
            cell.BackgroundColor = bk_color;
        }
    }

    /// <summary>
    /// Returns the value for an exact, case-sensitive key match. A missing key makes First throw
    /// InvalidOperationException, and a null value makes ToString throw NullReferenceException.
    /// </summary>
    public string get_param(Dictionary<string, string> dictionary, string key_name)
    {

        var result = dictionary.Where(w => w.Key.Equals(key_name))
             .ToDictionary(k => k.Key, v => v.Value).First().Value.ToString();

        return result;

    }

    /// <summary>
    /// Produces the bill PDF and sends it as the response. The container repeats its first two
    /// rows, the letterhead and the bill header, on every page, and the item table and footer
    /// follow as single cells. The calls run header, details, footer. Details needs dt from the
    /// header, and the footer needs both dt and the diff_qty left by details.
    /// </summary>
    public void GenerateInvoice(string tr_id, string comp_id, string user_id
        ,int offer_flag=0 
        , Dictionary<string,string> ext_params=null)
    {
        Document document = new Document(PageSize.A4, 20, 20, 20, 20);
        System.IO.MemoryStream memoryStream = new System.IO.MemoryStream();
        PdfWriter writer = iTextSharp.text.pdf.PdfWriter.GetInstance(document, memoryStream);
        // Right-to-left run direction for text laid out through the writer.
        writer.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
        PageEventHelper pageEventHandler = new PageEventHelper();
        writer.PageEvent = pageEventHandler;

        // Define Fonts
        Font NormalFont = FontFactory.GetFont("Arial", 12, Font.BOLD);


        Font headFont = FontFactory.GetFont("Arial", 14, Font.NORMAL, BaseColor.Blue);


        Font FooterFont = FontFactory.GetFont("Arial", 8, Font.BOLD);

        Font NormalFont2 = FontFactory.GetFont("Arial", 8, Font.NORMAL);


        Font smallFont = FontFactory.GetFont("Arial", 8, Font.NORMAL, BaseColor.Blue);


        // Colors

        BaseColor grayColor = WebColors.GetRgbColor("#EEEEEE");
        BaseColor borderColor = new BaseColor(System.Drawing.Color.Gray);

        Rectangle pageSize = writer.PageSize;

        // Open the Document for writing
        document.Open();
        // Two header rows and SplitLate false: the letterhead and bill header repeat on new pages,
        // and the large item cell may start on the first page rather than being moved to the next.
        PdfPTable container = get_main_table(2, false);

        var head_left = print_header(comp_id);
        System.Data.DataTable dt;
        var child_right = print_bill_header(tr_id, comp_id, user_id
        , offer_flag
            ,ext_params,
            out dt);


        container.AddCell(head_left);
        child_right.PaddingTop = 10;
        container.AddCell(child_right);

        var child2 = print_bill_details(tr_id, offer_flag
            , ext_params, dt);
        container.AddCell(child2);

        var child3 = print_bill_footer(tr_id, offer_flag
            , ext_params, dt);
        container.AddCell(child3);
        
        document.Add(container);


        PdfContentByte cb = new PdfContentByte(writer);
        string OpenSansSemiBold = System.Environment.GetEnvironmentVariable("SystemRoot") + "\\fonts\\Arial.ttf";
        BaseFont OpenSansSemiBold_ = BaseFont.CreateFont(OpenSansSemiBold, BaseFont.IDENTITY_H, false);

        Chunk theTeamChunk = new Chunk();
        Font ar1 = new Font(OpenSansSemiBold_, 8, theTeamChunk.Font.Style, theTeamChunk.Font.Color);
    
        cb = new PdfContentByte(writer);

        cb = writer.DirectContent;
        // def_remarks exists only in the default and bills2 header queries, so the flags whose
        // queries lack it are excluded here.
        if (offer_flag !=4 && offer_flag != 7 && offer_flag != 3 && offer_flag != 41 && offer_flag != 42)
        {
            if (dt.Rows[0]["def_remarks"].ToString().Length > 0)
            {
                // Drawn straight onto the page content, right-aligned 40 points from the right
                // edge and 20 above the bottom, after the body was added, so it lands on the page
                // current at that moment.
                ColumnText.ShowTextAligned(writer.DirectContent,
        Element.ALIGN_RIGHT, new Phrase(dt.Rows[0]["def_remarks"].ToString(), ar1), document.PageSize.Width - 40, 20, 0, PdfWriter.RUN_DIRECTION_RTL, 0);
            }
              
        }
      
        
        
        // A thin gray rule 30 points above the bottom, inset 40 points from each side, drawn the
        // same way.
        cb.MoveTo(40, document.PageSize.GetBottom(30));
        cb.LineTo(document.PageSize.Width - 40, document.PageSize.GetBottom(30));
        cb.SetLineWidth(0.1f);
        cb.SetColorStroke(borderColor);
        cb.Stroke();
        document.Close();
        // The response file name becomes Invoice-{tr_id}.pdf.
        DownloadPDF(memoryStream, tr_id, "Invoice");
    }






    /// <summary>
    /// Produces a voucher or journal entry PDF. The letterhead and the print_doc_header block
    /// repeat as header rows. The lines follow from print_doc_details for bill_id "-3" or
    /// print_daily_details for "-2". Receipt and payment vouchers get signature captions drawn near
    /// the bottom, and a rule is drawn 70 points up.
    /// </summary>
    public void GenerateDoc(
        string tr_id, string comp_id, string user_id
        , string bill_id)
    { 
        Document document = new Document(PageSize.A4, 20, 20, 20, 20);
        System.IO.MemoryStream memoryStream = new System.IO.MemoryStream();
        PdfWriter writer = iTextSharp.text.pdf.PdfWriter.GetInstance(document, memoryStream);
        writer.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
        PageEventHelper pageEventHandler = new PageEventHelper();
        writer.PageEvent = pageEventHandler;

        // Define Fonts
        Font NormalFont = FontFactory.GetFont("Arial", 12, Font.BOLD);


        Font headFont = FontFactory.GetFont("Arial", 14, Font.NORMAL, BaseColor.Blue);


        Font FooterFont = FontFactory.GetFont("Arial", 8, Font.BOLD);

        Font NormalFont2 = FontFactory.GetFont("Arial", 8, Font.NORMAL);


        Font smallFont = FontFactory.GetFont("Arial", 8, Font.NORMAL, BaseColor.Blue);


        // Colors

        BaseColor grayColor = WebColors.GetRgbColor("#EEEEEE");
        BaseColor borderColor = new BaseColor(System.Drawing.Color.Gray);

        Rectangle pageSize = writer.PageSize;

        // Open the Document for writing
        document.Open();
        PdfPTable container = get_main_table(2, false);

        var head_left = print_header(comp_id);
        System.Data.DataTable dt;
        var child_right = print_doc_header(tr_id, comp_id, user_id
        ,bill_id,
          out dt);


        container.AddCell(head_left);
        child_right.PaddingTop = 10;
        container.AddCell(child_right);


        PdfPTable child2 = null;
        // Only "-3" and "-2" select a detail builder; child2 stays null for any other bill_id.
        if (bill_id == "-3")
        {
            child2 = print_doc_details(tr_id, comp_id, user_id
                , dt);
        }
        else if(bill_id == "-2")
        {
            child2 = print_daily_details(tr_id, comp_id, user_id
          , dt);
        }
        container.AddCell(child2);


        document.Add(container);


        PdfContentByte cb = new PdfContentByte(writer);
        string OpenSansSemiBold = System.Environment.GetEnvironmentVariable("SystemRoot") + "\\fonts\\Arial.ttf";
        BaseFont OpenSansSemiBold_ = BaseFont.CreateFont(OpenSansSemiBold, BaseFont.IDENTITY_H, false);


        Chunk titleChunk = new Chunk();
        Font tArbicFont = new Font(OpenSansSemiBold_, 10, titleChunk.Font.Style, titleChunk.Font.Color);
        cb = new PdfContentByte(writer);
    
        cb = writer.DirectContent;
        // Payment vouchers (tr_type 6) get one cashier caption on the right. Receipts (tr_type 5)
        // put the cashier caption centred and a recipient caption on the right, each above a
        // dotted line at 20 points.
        if(bill_id == "-3")
        {
            if(dt.Rows[0]["tr_type"].ToString() == "6")
            {
                Phrase ph_2 = new Phrase();
                ph_2.Add(new Chunk(@"أمين الصندوق: ", tArbicFont));

                Phrase ph_3 = new Phrase();
                ph_3.Add(new Chunk(@"..........................", tArbicFont));

                ColumnText.ShowTextAligned(writer.DirectContent,
        Element.ALIGN_RIGHT, ph_2, document.PageSize.Width - 40, 50, 0, PdfWriter.RUN_DIRECTION_RTL, 0);
                ColumnText.ShowTextAligned(writer.DirectContent,
            Element.ALIGN_RIGHT, ph_3, document.PageSize.Width - 40, 20, 0, PdfWriter.RUN_DIRECTION_RTL, 0);
            }else if (dt.Rows[0]["tr_type"].ToString() == "5")
            {
                Phrase ph_2 = new Phrase();
                ph_2.Add(new Chunk(@"أمين الصندوق: ", tArbicFont));

                Phrase ph_3 = new Phrase();
                ph_3.Add(new Chunk(@"..........................", tArbicFont));

                ColumnText.ShowTextAligned(writer.DirectContent,
        Element.ALIGN_CENTER, ph_2, document.PageSize.Width/2, 50, 0, PdfWriter.RUN_DIRECTION_RTL, 0);
                ColumnText.ShowTextAligned(writer.DirectContent,
            Element.ALIGN_CENTER, ph_3, document.PageSize.Width / 2, 20, 0, PdfWriter.RUN_DIRECTION_RTL, 0);


                ph_2 = new Phrase();
                ph_2.Add(new Chunk(@"المستلم : ", tArbicFont));

                ColumnText.ShowTextAligned(writer.DirectContent,
        Element.ALIGN_RIGHT, ph_2, document.PageSize.Width - 40, 50, 0, PdfWriter.RUN_DIRECTION_RTL, 0);
                ColumnText.ShowTextAligned(writer.DirectContent,
            Element.ALIGN_RIGHT, ph_3, document.PageSize.Width - 40, 20, 0, PdfWriter.RUN_DIRECTION_RTL, 0);
            }
        }

        // The rule sits at 70 points, above the captions at 50 and the dotted lines at 20.
        cb.MoveTo(40, document.PageSize.GetBottom(70));
        cb.LineTo(document.PageSize.Width - 40, document.PageSize.GetBottom(70));
        cb.SetLineWidth(0.1f);
        cb.SetColorStroke(borderColor);
        cb.Stroke();
        document.Close();
        // Sent as Doc-{tr_id}.pdf.
        DownloadPDF(memoryStream, tr_id, "Doc");
    }



    /// <summary>
    /// Centred borderless cell showing title_ in embedded bold Arial; GenerateAccount uses it as
    /// the title row of its container.
    /// </summary>
    public PdfPCell header_cell(string  title_)
    {
        string OpenSansSemiBold = System.Environment.GetEnvironmentVariable("SystemRoot") + "\\fonts\\arialbd.ttf";
        BaseFont OpenSansSemiBold_ = BaseFont.CreateFont(OpenSansSemiBold, BaseFont.IDENTITY_H, true);

        Chunk titleChunk = new Chunk();
        Font tArbicFont = new Font(OpenSansSemiBold_, 10, titleChunk.Font.Style, titleChunk.Font.Color);
        PdfPCell head_middle = new PdfPCell(new Phrase(title_, tArbicFont));
        head_middle.Border = 0;
        head_middle.HorizontalAlignment = Element.ALIGN_CENTER;
        head_middle.VerticalAlignment = Element.ALIGN_MIDDLE;

        return head_middle;
    }
    /// <summary>
    /// Full-width single-column right-to-left table into which the Generate methods stack their
    /// blocks. header_rows 0 leaves no repeated rows, and splite_late decides whether a row that
    /// does not fit is moved to the next page before being split.
    /// </summary>
    public PdfPTable get_main_table(int header_rows=0,bool splite_late=true)
    { 
     var table = new PdfPTable(1);

        table.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
        table.HorizontalAlignment = 0;
        table.WidthPercentage = 100;
     
        table.SetWidths(new float[] { 100f });

        table.DefaultCell.Border = 0;

        if (header_rows != 0)
        {
            table.HeaderRows = header_rows;
        }
        table.SplitLate = splite_late;

        return table;
    }
    /// <summary>
    /// Produces an account or cost-centre statement. The letterhead and a title cell are the
    /// repeating header rows, then come a blank doc header and one table per currency from
    /// print_account_details. Footer text from sys_conf row 12 and a bottom rule finish the page.
    /// </summary>
    public void GenerateAccount(string cus_id,string comp_id,string cus_name,
        string f_date,string t_date,
        bool cc=false)
    {
        Document document = new Document(PageSize.A4, 20, 20, 20, 20);
          
        System.IO.MemoryStream memoryStream = new System.IO.MemoryStream();
        PdfWriter writer = iTextSharp.text.pdf.PdfWriter.GetInstance(document, memoryStream);
      
        writer.RunDirection = PdfWriter.RUN_DIRECTION_RTL;
        PageEventHelper pageEventHandler = new PageEventHelper();
        writer.PageEvent = pageEventHandler;

        // Define Fonts
        Font NormalFont = FontFactory.GetFont("Arial", 12, Font.BOLD);


        Font headFont = FontFactory.GetFont("Arial", 14, Font.NORMAL, BaseColor.Blue);


        Font FooterFont = FontFactory.GetFont("Arial", 8, Font.BOLD);

        Font NormalFont2 = FontFactory.GetFont("Arial", 8, Font.NORMAL);


        Font smallFont = FontFactory.GetFont("Arial", 8, Font.NORMAL, BaseColor.Blue);


        // Colors

        BaseColor grayColor = WebColors.GetRgbColor("#EEEEEE");
        BaseColor borderColor = new BaseColor(System.Drawing.Color.Gray);

        Rectangle pageSize = writer.PageSize;

        PdfPTable container = get_main_table(2,false);

        var head_left = print_header(comp_id);
        System.Data.DataTable dt;
        string title_ = "";
        // Title wording depends on which bounds are real dates, "%" meaning none. Both "%" gives
        // the name only, a from date adds the from-date phrase, a to date adds the to-date phrase,
        // and both add both.
        if (f_date == "%" && t_date == "%")
        {
             title_= (cc?"كشف مركز تكلفة ":"كشف حساب ") + " " + cus_name;
        }else if (f_date != "%" && t_date == "%")
        {
             title_= (cc ? "كشف مركز تكلفة " : "كشف حساب ") + " " + cus_name + " من تاريخ " + f_date;
        }
        else if (f_date == "%" && t_date != "%")
        {
            title_= (cc ? "كشف مركز تكلفة " : "كشف حساب ") + " " + cus_name + " إلى تاريخ " + t_date;
        }
        else if (f_date != "%" && t_date != "%")
        {
             title_ = (cc ? "كشف مركز تكلفة " : "كشف حساب ") + " " + cus_name + " من تاريخ " + f_date
                + " إلى تاريخ " + t_date;
        }
        else
        {
            title_= (cc ? "كشف مركز تكلفة " : "كشف حساب ") + " " + cus_name ;
        }


        container.AddCell(head_left);
        container.AddCell(header_cell(title_));

        // Called with bill_id "0" and print_title false, so it only runs its query and contributes
        // the blank side cells; cus_id is passed in both the p_tr_id and user_id positions.
        var child_right = print_doc_header(cus_id, comp_id, cus_id
        , "0",
          out dt, title_, false);
        child_right.PaddingTop = 10;
        container.AddCell(child_right);


        PdfPTable child2 = null;
        child2= print_account_details(cus_id, comp_id,
            f_date,t_date,
            dt , cc);

        container.AddCell(child2);

        // The document is opened only now, after the tables are built and just before they are
        // added.
        document.Open();
        document.Add(container);


        string OpenSansSemiBold = System.Environment.GetEnvironmentVariable("SystemRoot") + "\\fonts\\Arial.ttf";
        BaseFont OpenSansSemiBold_ = BaseFont.CreateFont(OpenSansSemiBold, BaseFont.IDENTITY_H, false);


        Chunk titleChunk = new Chunk();
        Font tArbicFont = new Font(OpenSansSemiBold_, 10, titleChunk.Font.Style, titleChunk.Font.Color);
      
        PdfContentByte cb = new PdfContentByte(writer);

        cb = writer.DirectContent;
        DB.fun f = define_db();
        // Footer text is read from sys_conf row 12 and drawn right-aligned at 20 points when it is
        // not empty.
        string footer_txt = f.excute_query("select value_ from sys_conf where id=12");
        if (footer_txt.Length > 0)
        {
            ColumnText.ShowTextAligned(writer.DirectContent,
        Element.ALIGN_RIGHT, new Phrase(footer_txt, tArbicFont), document.PageSize.Width - 40, 20, 0, PdfWriter.RUN_DIRECTION_RTL, 0);
        }
        
        cb.MoveTo(40, document.PageSize.GetBottom(30));
        cb.LineTo(document.PageSize.Width - 40, document.PageSize.GetBottom(30));
        cb.SetLineWidth(0.1f);
        cb.SetColorStroke(borderColor);
        cb.Stroke();
        document.Close();
        // Sent as Account-{cus_id}.pdf.
        DownloadPDF(memoryStream, cus_id, "Account");
    }

    /// <summary>
    /// Produces a PDF of an arbitrary DataTable: the letterhead, then print_dt_details with title_,
    /// both added directly to the document without a container, and a rule near the bottom.
    /// </summary>
    public void GenerateDataTable(DataTable dt, string title_, string comp_id)
    {
        Document document = new Document(PageSize.A4, 20, 20, 20, 20);
        System.IO.MemoryStream memoryStream = new System.IO.MemoryStream();
        PdfWriter writer = iTextSharp.text.pdf.PdfWriter.GetInstance(document, memoryStream);
        writer.RunDirection = PdfWriter.RUN_DIRECTION_RTL;

        // Define Fonts
        Font NormalFont = FontFactory.GetFont("Arial", 12, Font.BOLD);


        Font headFont = FontFactory.GetFont("Arial", 14, Font.NORMAL, BaseColor.Blue);


        Font FooterFont = FontFactory.GetFont("Arial", 8, Font.BOLD);

        Font NormalFont2 = FontFactory.GetFont("Arial", 8, Font.NORMAL);


        Font smallFont = FontFactory.GetFont("Arial", 8, Font.NORMAL, BaseColor.Blue);


        // Colors

        BaseColor grayColor = WebColors.GetRgbColor("#EEEEEE");
        BaseColor borderColor = new BaseColor(System.Drawing.Color.Gray);

        Rectangle pageSize = writer.PageSize;

        // Open the Document for writing
        document.Open();


        var head_left = print_header(comp_id);

        document.Add(head_left);

        PdfPTable child2 = null;
        child2 = print_dt_details(dt, title_);

        document.Add(child2);


        PdfContentByte cb = new PdfContentByte(writer);
        string OpenSansSemiBold = System.Environment.GetEnvironmentVariable("SystemRoot") + "\\fonts\\Arial.ttf";
        BaseFont OpenSansSemiBold_ = BaseFont.CreateFont(OpenSansSemiBold, BaseFont.IDENTITY_H, false);


        Chunk titleChunk = new Chunk();
        Font tArbicFont = new Font(OpenSansSemiBold_, 8, titleChunk.Font.Style, titleChunk.Font.Color);

        cb = new PdfContentByte(writer);


        cb = writer.DirectContent;

        cb.MoveTo(40, document.PageSize.GetBottom(30));
        cb.LineTo(document.PageSize.Width - 40, document.PageSize.GetBottom(30));
        cb.SetLineWidth(0.1f);
        cb.SetColorStroke(borderColor);
        cb.Stroke();
        document.Close();
        // With tr_id "-" the file name becomes title_ followed by "--.pdf", such as "Items--.pdf"
        // for the title Items.
        DownloadPDF(memoryStream, "-", title_);
    }

    /// <summary>
    /// Replaces the current HTTP response with the PDF bytes, sent inline as
    /// {file_name}-{tr_id}.pdf with private caching, and then ends the response.
    /// </summary>
    protected void DownloadPDF(System.IO.MemoryStream PDFData, string tr_id, string file_name)
    {
        System.Web.HttpContext.Current.Response.Clear();
        System.Web.HttpContext.Current.Response.ClearContent();
        System.Web.HttpContext.Current.Response.ClearHeaders();
        System.Web.HttpContext.Current.Response.ContentType = "application/pdf";
        System.Web.HttpContext.Current.Response.Charset = string.Empty;
        // Private cacheability lets the client cache the document but not shared proxies.
        System.Web.HttpContext.Current.Response.Cache.SetCacheability(HttpCacheability.Private);
        System.Net.Mime.ContentDisposition cd = new
         System.Net.Mime.ContentDisposition
        {
            FileName = "Invoice.pdf",
            DispositionType =
         System.Net.Mime.DispositionTypeNames.Attachment.ToString()
        };

        // Content-Disposition is inline, so the browser may display the PDF rather than save it.
        System.Web.HttpContext.Current.Response.AddHeader("Content-Disposition",
        string.Format("inline;filename={0}-{1}.pdf", file_name,tr_id));
        System.Web.HttpContext.Current.Response.OutputStream.Write(PDFData.GetBuffer(), 0,
                  PDFData.GetBuffer().Length);
        System.Web.HttpContext.Current.Response.OutputStream.Flush();
        System.Web.HttpContext.Current.Response.OutputStream.Close();
        // Response.End ends the request; under ASP.NET it does so by aborting the thread, so a
        // caller should not expect to carry on after a Generate method returns.
        System.Web.HttpContext.Current.Response.End();
    }




 

    private void share_pdf_wa(System.IO.MemoryStream PDFData, string tr_id, string file_name)
    {
        string filePath = System.Web.HttpContext.Current
                .Server.MapPath("/UploadFiles/"+tr_id + "-" + file_name + ".pdf");

        using (var fileStream = new FileStream(filePath, FileMode.Create, FileAccess.Write))
        {
            var ms = new System.IO.MemoryStream();
            byte[] bb = PDFData.GetBuffer();
            ms.Read(bb, 0, bb.Length);
            fileStream.Write(bb, 0, bb.Length);
            ms.Close();

        }


        // Configure Chrome options
        ChromeOptions chromeOptions = new ChromeOptions();

        chromeOptions.AddArguments(
                "--no-sandbox",
                "--remote-debugging-port=9222",
                "--disable-dev-shm-using",
                "--disable-setuid-sandbox",
                "--user-data-dir=C:\\Users\\appuser\\AppData\\Local\\Google\\Chrome\\User Data",
                "--profile-directory=Profile1"
            );

        // Initialize ChromeDriver instance
        IWebDriver driver = new ChromeDriver(System.Web.HttpContext.Current.Server.MapPath(@"/bin"), chromeOptions);

        // Navigate to WhatsApp Web
        driver.Url = "https://web.whatsapp.com/";

        // Wait
        System.Threading.Thread.Sleep(30000);

        IWebElement input = driver.FindElement(By.ClassName("_3FRCZ"));
        input.SendKeys("Sample Contact");
        input.SendKeys(Keys.Enter);

        var name_e = driver.FindElement(By.XPath("//*[@id='main']/header/div[3]/div/div[2]/div/span"));
        name_e.Click();
        IWebElement attachment = driver.FindElement(By.XPath("//div[@title = 'Attach']"));
        attachment.Click();
        System.Threading.Thread.Sleep(1000);
        IWebElement docs = driver.FindElement
            (By.XPath("//input[@accept = '*']"));


        docs.SendKeys(filePath);//add file location 

        System.Threading.Thread.Sleep(10000);


        IWebElement send_msg_button = driver.FindElement(By.XPath("//span[@data-icon = 'send']"));
        send_msg_button.Click();

    }
}
