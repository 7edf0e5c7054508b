using iTextSharp.text;
using iTextSharp.text.pdf;

// Print_pdf's page events: the page number centred under the footer of every page.
// (The headers repeat through the tables' header rows; the footer text and line are drawn by Print_pdf.)
public class PageEventHelper : PdfPageEventHelper
{
    public override void OnEndPage(PdfWriter writer, Document document)
    {
        ColumnText.ShowTextAligned(writer.DirectContent, Element.ALIGN_CENTER,
            new Phrase(writer.PageNumber.ToString(), FontFactory.GetFont(FontFactory.HELVETICA, 8)),
            document.PageSize.Width / 2, 8, 0);
    }
}
