/*
 * Holds the text fields and item list of a bill, with helpers that pack a string into Base64 of
 * raw Deflate data and unpack it again. Compress encodes the text as UTF-8, deflates it at the
 * Optimal level and Base64-encodes the result. The static Decompress reverses these steps in the
 * opposite order, so Decompress(Compress(s)) returns s.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;

public class json_bill {
    public string logo;
    public string title;
    public string name;
    public string address;
    public string gsm;
    public string tax_no;
    public string comp_name;
    public string bill_no;
    public string bill_date;
    public string bill_cus;
    public string bill_time;
    public string bill_pro;
    public string cus_name;
    public string tr_type;
    public string amount; //قبل الخصم
    public string d_amount; //المجموع
    public string tax_amount; //الضريبة
    public string total;
    public string remarks;
    public string qr;

    /// <summary>
    /// Starts as an empty list, so items can be added without a null check.
    /// </summary>
    public List<invoice_item> items = new List<invoice_item>();
    public json_bill() {

    }

    public string Compress(string uncompressedString) {
        byte[] compressedBytes;

        using (var uncompressedStream = new MemoryStream(System.Text.Encoding.UTF8.GetBytes(uncompressedString))) {
            using (var compressedStream = new MemoryStream()) {
                // leaveOpen keeps compressedStream usable after compressorStream is disposed and flushed.
                using (var compressorStream = new DeflateStream(compressedStream, CompressionLevel.Optimal, true)) {
                    uncompressedStream.CopyTo(compressorStream);
                }
                // ToArray is read only after compressorStream is disposed, because disposing
                // writes the last compressed bytes.
                compressedBytes = compressedStream.ToArray();
            }
        }
        return Convert.ToBase64String(compressedBytes);
    }

    public static string Decompress(string compressedString) {
        // Input must be Base64 of raw Deflate data with no zlib or gzip header; other input
        // throws.
        var compressedBytes = Convert.FromBase64String(compressedString);
        var compressedStream = new MemoryStream(compressedBytes);

        byte[] decompressedBytes;
        using (var decompressorStream = new DeflateStream(compressedStream, CompressionMode.Decompress)) {
            using (var decompressedStream = new MemoryStream()) {
                decompressorStream.CopyTo(decompressedStream);
                decompressedBytes = decompressedStream.ToArray();
            }
        }
        return System.Text.Encoding.UTF8.GetString(decompressedBytes);
    }
}
