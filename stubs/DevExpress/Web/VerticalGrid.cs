// Stand-in for DevExpress (commercial, not served): ASPxVerticalGrid — binds like the other grids and renders
// the records transposed (one table row per field, one column per record).
using System.Collections.Generic;
using System.Linq;
using System.Web.UI;

namespace DevExpress.Web
{
    public class ASPxVerticalGrid : ASPxGridBase
    {
        protected override void OnPreRender(System.EventArgs e)
        {
            base.OnPreRender(e);
            EnsureRows();
        }

        /// <summary>
        /// This stub writes one plain table, with field names as header cells and each value as
        /// encoded text; it has no pager, styles or client script, which the real ASPxVerticalGrid
        /// renders.
        /// </summary>
        protected override void RenderContents(HtmlTextWriter w)
        {
            EnsureRows();
            var fields = new List<string>();
            foreach (var r in rows)
                foreach (System.Collections.DictionaryEntry d in RowValues(r))
                    if (!fields.Contains((string)d.Key)) fields.Add((string)d.Key);
            w.AddAttribute(HtmlTextWriterAttribute.Class, "dxvgTable table");
            w.RenderBeginTag(HtmlTextWriterTag.Table);
            foreach (var f in fields)
            {
                w.RenderBeginTag(HtmlTextWriterTag.Tr);
                w.RenderBeginTag(HtmlTextWriterTag.Th); w.WriteEncodedText(f); w.RenderEndTag();
                foreach (var r in rows)
                {
                    w.RenderBeginTag(HtmlTextWriterTag.Td); w.WriteEncodedText(DxRender.ToStr(DxData.GetValue(r, f))); w.RenderEndTag();
                }
                w.RenderEndTag();
            }
            w.RenderEndTag();
        }
    }
}
