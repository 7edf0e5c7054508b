using System.Drawing.Imaging;
using System.IO;
using iTextSharp.text;
using iTextSharp.text.pdf;

// Adapts the served iTextSharp port (iTextSharp.LGPLv2.Core) to the iTextSharp 5 calls Print_pdf makes
// that the port lacks. Images from System.Drawing go in as encoded bytes (the port's own overloads take SkiaSharp).
public static class iTextSharpCompat
{
    // iText 5: the index of the last row whose cells are all added (the row being filled is not in Rows).
    public static int getLastCompletedRowIndex(this PdfPTable table) => table.Rows.Count - 1;

    extension(PdfPTable table)
    {
        // The port's table has no top padding; Print_pdf takes its block spacing from SpacingBefore
        // (see its comment at the call), so the value is dropped.
        public float PaddingTop { set { } }
    }

    extension(Image)
    {
        // iText 5: the image saved in that format, then read back.
        public static Image GetInstance(System.Drawing.Image image, ImageFormat format)
        {
            using (var ms = new MemoryStream()) { image.Save(ms, format); return Image.GetInstance(ms.ToArray()); }
        }

        // iText 5: transparent pixels take the given colour; forceBW (1-bit output) is not used by the callers.
        public static Image GetInstance(System.Drawing.Image image, BaseColor color, bool forceBW)
        {
            if (forceBW) throw new System.NotSupportedException("forceBW");
            using (var bmp = new System.Drawing.Bitmap(image.Width, image.Height))
            {
                using (var g = System.Drawing.Graphics.FromImage(bmp))
                {
                    if (color != null) g.Clear(System.Drawing.Color.FromArgb(color.R, color.G, color.B));
                    g.DrawImage(image, 0, 0, image.Width, image.Height);
                }
                return GetInstance(bmp, ImageFormat.Png);
            }
        }
    }
}
