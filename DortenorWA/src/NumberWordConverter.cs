/*
 * Spells a number in Arabic words by recursion. It picks a band (under 20, 100, a thousand, a
 * million, or above) and writes the leading part from the word tables. It joins the remainder with
 * " و " only when that remainder is non-zero. Negative values get a "minus " prefix.
 */
using System.Web;

/// <summary>
/// كود تحويل الارقام الى حروف عربي 
/// </summary>
public class NumberWordConverter {

    /// <summary>
    /// Indexed directly for 0 to 19; index 0 is empty, so a zero remainder adds nothing.
    /// </summary>
    public static string[] units = { "", "واحد", "إثنان", "ثلاثة",
                               "أربعة", "خمسة", "ستة", "سبعة", "ثمانية",
                               "تسعة", "عشرة", "إحدى عشر",
                               "إثنا عشر", "ثلاثة عشر", "أربعة عشر", "خمسة عشر",
                               "ستة عشر", "سبعة عشر", "ثمانية عشر", "تسعة عشر" };

    public static string[] tens = {
                              "", "", "عشرون", "ثلاثون", "أربعون", "خمسون",
                              "ستون", "سبعون", "ثمانون", "تسعون"
        };

    public static string[] tens_100 = { "", "مائة", "مائتان", "ثلاثمائة", "أربعمائة", "خمسمائة", "ستمائة", "سبعمائة", "ثمانمائة", "تسعمائة" };

    public static string convert(double n) {
        if (n < 0) { return "minus " + convert(-n); }
        if (n < 20) { return units[(int)n]; }
        if (n < 100) {
            // For 25 this gives units[5], then the conjunction, then tens[2], so the unit word
            // comes before the tens word.
            return units[(int)n % 10] + ((int)n % 10 != 0 ? " و " : "") + tens[(int)n / 10];
        }
        if (n < 1000) {
            return tens_100[(int)n / 100] + ((int)n % 100 != 0 ? " و " : "") + convert(n % 100);
        }
        if (n < 1e6) {
            // Values from 1000 to 2999 use a fixed word with no count in front of it.
            if (n >= 2e3 && n < 3e3) {
                return " ألفين" + ((int)n % 1000 != 0 ? " و " : "") + convert(n % 1000);
            } else if (n >= 1e3 && n < 2e3) {
                return " ألف" + ((int)n % 1000 != 0 ? " و " : "") + convert(n % 1000);
            } else {
                // n / 1e3 is passed on as a fraction, and the (int) casts in the lower bands drop
                // it; for 5500 the count part reaches units[5].
                return convert(n / 1e3) + " ألف" + ((int)n % 1000 != 0 ? " و " : "") + convert(n % 1000);
            }
        }
        if (n < 1e9) {
            if (n >= 1e6 && n < 2e6) {
                return " مليون" + ((int)n % 1e6 != 0 ? " و " : "") + convert(n % 1e6);
            } else if (n >= 2e6 && n < 3e6) {
                return " مليونين" + ((int)n % 1e6 != 0 ? " و " : "") + convert(n % 1e6);
            } else {
                return convert(n / 1e6) + " مليون" + ((int)n % 1e6 != 0 ? " و " : "") + convert(n % 1e6);
            }
        }

        return convert(n / 1e9) + " مليار" + ((int)n % 1e9 != 0 ? " و " : "") +
        convert(n % 1e9);
    }
}
