/*
 * Writes a bill as a UBL 2.1 invoice XML file and links that file to the bill. Create_ubl_simple
 * streams the document element by element with an XmlWriter: header fields, supplier and customer
 * parties, one tax total, the monetary totals derived from net, discount and tax, then one
 * InvoiceLine per item. The file is named after the uuid. Once the writer has closed the file, the
 * file name is stored on the bill row, but only when a database handle and a header row with an id
 * are supplied. Num and Amount give every number two decimals in the invariant culture. get_config
 * is a separate key lookup.
 */
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.IO;
using System.Xml;

// The bill's e-invoice: a minimal UBL 2.1 invoice XML written into the caller's folder.
public class ubl_xml
{
    /// <summary>
    /// Bound to the cac and cbc prefixes on the root element; every aggregate element is written in
    /// the first namespace and every basic element in the second.
    /// </summary>
    const string cac = "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2";
    const string cbc = "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2";

    // vat_config lines are "key=value"; null when the key is absent.
    public string get_config(List<string> vat_config, string key)
    {
        // Lines are checked in order and the first match wins, so a duplicated key yields its
        // first value. Example: the line " rate = 15 " with key "rate" gives "15".
        foreach (string line in vat_config)
        {
            // Lines with no '=' (i is -1) or starting with '=' (i is 0) are skipped by the i > 0
            // test.
            int i = line.IndexOf('=');
            if (i > 0 && line.Substring(0, i).Trim() == key) return line.Substring(i + 1).Trim();
        }
        return null;
    }

    // Writes <upload_dir>/<uuid>.xml, records its name in bills.xml_file and returns its path. net is the lines' total before discount and tax.
    public string Create_ubl_simple(DataTable hdr, string inv_counter, string comp_name, string tax_no, string date, string time,
        string uuid, string currency, string code1, List<string> vat_config, string code2, string cus_id,
        decimal d_amount, decimal tax_amount, decimal tax_per, decimal net, invoice_item[] items, string upload_dir, XmlDocument doc, DB.fun db)
    {
        // A file already at this path is overwritten, and upload_dir must already exist.
        string path = Path.Combine(upload_dir, uuid + ".xml");
        // The using block disposes the writer, which flushes and closes the file before the bill
        // row is updated, so the recorded name always points to a finished file.
        using (XmlWriter w = XmlWriter.Create(path, new XmlWriterSettings { Indent = true }))
        {
            // Writing the root in the Invoice-2 namespace makes it the default namespace of the
            // document.
            w.WriteStartElement("Invoice", "urn:oasis:names:specification:ubl:schema:xsd:Invoice-2");
            // Declaring both prefixes on the root lets every nested cac and cbc element use them
            // without repeating the namespace.
            w.WriteAttributeString("xmlns", "cac", null, cac);
            w.WriteAttributeString("xmlns", "cbc", null, cbc);
            w.WriteElementString("UBLVersionID", cbc, "2.1");
            w.WriteElementString("ID", cbc, inv_counter);
            w.WriteElementString("UUID", cbc, uuid);
            w.WriteElementString("IssueDate", cbc, date);
            w.WriteElementString("IssueTime", cbc, time);
            w.WriteElementString("DocumentCurrencyCode", cbc, currency);
            w.WriteStartElement("AccountingSupplierParty", cac); w.WriteStartElement("Party", cac);
            w.WriteStartElement("PartyTaxScheme", cac); w.WriteElementString("CompanyID", cbc, tax_no);
            w.WriteStartElement("TaxScheme", cac); w.WriteElementString("ID", cbc, "VAT"); w.WriteEndElement(); w.WriteEndElement();
            w.WriteStartElement("PartyLegalEntity", cac); w.WriteElementString("RegistrationName", cbc, comp_name); w.WriteEndElement();
            w.WriteEndElement(); w.WriteEndElement();
            w.WriteStartElement("AccountingCustomerParty", cac); w.WriteStartElement("Party", cac);
            w.WriteStartElement("PartyIdentification", cac); w.WriteElementString("ID", cbc, cus_id); w.WriteEndElement();
            w.WriteEndElement(); w.WriteEndElement();
            // The whole invoice gets a single TaxSubtotal with one percent, and invoice lines
            // carry no tax of their own.
            w.WriteStartElement("TaxTotal", cac);
            Amount(w, "TaxAmount", tax_amount, currency);
            w.WriteStartElement("TaxSubtotal", cac);
            // Taxable amount is net minus discount. Example: net 100, d_amount 10, tax_amount 13.5
            // gives taxable 90.00, TaxInclusiveAmount 103.50 and PayableAmount 103.50.
            Amount(w, "TaxableAmount", net - d_amount, currency);
            Amount(w, "TaxAmount", tax_amount, currency);
            w.WriteStartElement("TaxCategory", cac); w.WriteElementString("Percent", cbc, Num(tax_per));
            w.WriteStartElement("TaxScheme", cac); w.WriteElementString("ID", cbc, "VAT"); w.WriteEndElement(); w.WriteEndElement();
            w.WriteEndElement(); w.WriteEndElement();
            w.WriteStartElement("LegalMonetaryTotal", cac);
            Amount(w, "LineExtensionAmount", net, currency);
            Amount(w, "TaxExclusiveAmount", net - d_amount, currency);
            Amount(w, "TaxInclusiveAmount", net - d_amount + tax_amount, currency);
            Amount(w, "AllowanceTotalAmount", d_amount, currency);
            // Payable equals the tax-inclusive total, since no prepaid amount is subtracted.
            Amount(w, "PayableAmount", net - d_amount + tax_amount, currency);
            w.WriteEndElement();
            // items must not be null. An empty array writes no InvoiceLine, and line IDs start at
            // 1.
            for (int i = 0; i < items.Length; i++)
            {
                w.WriteStartElement("InvoiceLine", cac);
                w.WriteElementString("ID", cbc, (i + 1).ToString());
                w.WriteElementString("InvoicedQuantity", cbc, Num(items[i].qty));
                Amount(w, "LineExtensionAmount", items[i].total_amount, currency);
                w.WriteStartElement("Item", cac); w.WriteElementString("Name", cbc, items[i].name); w.WriteEndElement();
                w.WriteStartElement("Price", cac); Amount(w, "PriceAmount", items[i].unit_price, currency); w.WriteEndElement();
                w.WriteEndElement();
            }
            w.WriteEndElement();
        }
        // The bill keeps the file's name; download_.aspx?id=&fid=&name=xml streams it from there.
        if (db != null && hdr != null && hdr.Rows.Count > 0 && hdr.Columns.Contains("id"))
            db.exec(new[] { "update bills set xml_file=@f where id=@id" },
                DB.fun.p("f", Path.GetFileName(path)), DB.fun.p("id", System.Convert.ToInt32(hdr.Rows[0]["id"])));
        return path;
    }

    /// <summary>
    /// The invariant culture always gives '.' as the decimal separator with no grouping, e.g.
    /// 1234.5 becomes "1234.50".
    /// </summary>
    static string Num(decimal d) { return d.ToString("0.00", CultureInfo.InvariantCulture); }

    /// <summary>
    /// Writes a cbc amount element whose unqualified currencyID attribute carries the document
    /// currency.
    /// </summary>
    static void Amount(XmlWriter w, string name, decimal value, string currency)
    {
        w.WriteStartElement(name, cbc);
        w.WriteAttributeString("currencyID", currency);
        w.WriteString(Num(value));
        w.WriteEndElement();
    }
}
