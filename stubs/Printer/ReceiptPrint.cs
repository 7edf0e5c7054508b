// Stand-in for the thermal receipt printer (a device this machine does not have):
// every receipt it is sent is appended as one line to <upload_dir>/receipt_printer.txt.
using System;
using System.IO;

namespace Printer
{
    public class ReceiptPrint
    {
        public void Print(string printer_name, string tr_id, int tr_type, string comp_id, string qr_code, string upload_dir)
        {
            File.AppendAllText(Path.Combine(upload_dir, "receipt_printer.txt"), string.Format(
                "{0:s}\tprinter={1}\ttr_id={2}\ttr_type={3}\tcomp_id={4}\tqr={5}{6}", DateTime.Now, printer_name, tr_id, tr_type, comp_id, qr_code, Environment.NewLine));
        }
    }
}
