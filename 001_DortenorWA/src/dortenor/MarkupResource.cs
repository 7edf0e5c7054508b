using System.Web.UI;

namespace dortenor
{
    // Stands in for the compiled string resource (the static markup) of the generated page, master and
    // control classes, which is not in the first commit. PageBase, ControlBase and MasterBase hide
    // TemplateControl's ReadStringResource / SetStringResourcePointer / CreateResourceBasedLiteralControl /
    // WriteUTF8ResourceString with members that come here: every piece of markup is a blank of its size.
    public static class MarkupResource
    {
        public static readonly object Pointer = new object();

        public static string Text(int offset, int size) { return new string(' ', size); }

        public static LiteralControl Literal(int offset, int size) { return new LiteralControl(Text(offset, size)); }
    }
}
