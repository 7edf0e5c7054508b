// Stand-in for DevExpress (commercial, not served): DevExpress.Data (summary types and the custom summary event args),
// DevExpress.Export.ExportType.
using System;

namespace DevExpress.Data
{
    public enum SummaryItemType { Sum = 0, Min, Max, Count, Average, Custom, None }
    public enum CustomSummaryProcess { Start = 0, Calculate = 1, Finalize = 2 }

    /// <summary>Raised by a grid for Custom summaries: once with Start, once per row with Calculate, once with Finalize.</summary>
    public class CustomSummaryEventArgs : EventArgs
    {
        readonly Func<string, object> getValue;
        /// <param name="getValue">reads a field of the current row (Calculate); null for Start / Finalize.</param>
        public CustomSummaryEventArgs(CustomSummaryProcess process, object item, object fieldValue, Func<string, object> getValue)
        {
            SummaryProcess = process; Item = item; FieldValue = fieldValue; this.getValue = getValue;
        }
        public CustomSummaryProcess SummaryProcess { get; }
        /// <summary>The summary item (ASPxSummaryItem) being computed.</summary>
        public object Item { get; }
        public object FieldValue { get; }
        public object TotalValue { get; set; }
        public object GetValue(string fieldName) => getValue?.Invoke(fieldName);
    }
}

namespace DevExpress.Export
{
    public enum ExportType { DataAware = 0, WYSIWYG = 1 }
}
