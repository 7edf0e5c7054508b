// Stand-in for DevExpress (commercial, not served): DevExpress.Web.Data event arguments raised by the grids
// (row insert/update/delete, batch update, new row, validation, start editing).
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.ComponentModel;
using DevExpress.Web;

namespace DevExpress.Web.Data
{
    public class ASPxDataInsertingEventArgs : CancelEventArgs
    {
        public ASPxDataInsertingEventArgs(OrderedDictionary newValues) { NewValues = newValues ?? new OrderedDictionary(); }
        public OrderedDictionary NewValues { get; private set; }
    }

    public class ASPxDataInsertedEventArgs : EventArgs
    {
        /// <summary>
        /// Only ExceptionHandled is kept; the DevExpress class also carries the exception, the
        /// affected record count and the new values.
        /// </summary>
        public bool ExceptionHandled { get; set; }
    }

    public class ASPxDataUpdatingEventArgs : CancelEventArgs
    {
        public ASPxDataUpdatingEventArgs(OrderedDictionary keys, OrderedDictionary oldValues, OrderedDictionary newValues)
        {
            Keys = keys ?? new OrderedDictionary(); OldValues = oldValues ?? new OrderedDictionary(); NewValues = newValues ?? new OrderedDictionary();
        }
        public OrderedDictionary Keys { get; private set; }
        public OrderedDictionary OldValues { get; private set; }
        public OrderedDictionary NewValues { get; private set; }
    }

    public class ASPxDataUpdatedEventArgs : EventArgs
    {
        /// <summary>
        /// Likewise only the flag, without the exception, keys and values that DevExpress supplies.
        /// </summary>
        public bool ExceptionHandled { get; set; }
    }

    public class ASPxDataDeletingEventArgs : CancelEventArgs
    {
        public ASPxDataDeletingEventArgs(OrderedDictionary keys, OrderedDictionary values)
        { Keys = keys ?? new OrderedDictionary(); Values = values ?? new OrderedDictionary(); }
        public OrderedDictionary Keys { get; private set; }
        public OrderedDictionary Values { get; private set; }
    }

    public class ASPxDataDeletedEventArgs : EventArgs
    {
        public bool ExceptionHandled { get; set; }
    }

    public class ASPxDataInitNewRowEventArgs : EventArgs
    {
        public ASPxDataInitNewRowEventArgs(OrderedDictionary newValues) { NewValues = newValues ?? new OrderedDictionary(); }
        public OrderedDictionary NewValues { get; private set; }
    }

    public class ASPxDataValidationEventArgs : EventArgs
    {
        public ASPxDataValidationEventArgs(bool isNewRow, OrderedDictionary oldValues, OrderedDictionary newValues)
        {
            IsNewRow = isNewRow; OldValues = oldValues ?? new OrderedDictionary(); NewValues = newValues ?? new OrderedDictionary();
            Errors = new Dictionary<GridViewColumn, string>();
            EditorPropertiesErrors = new Dictionary<GridViewColumn, string>();
            RowError = "";
        }
        public bool IsNewRow { get; private set; }
        public OrderedDictionary OldValues { get; private set; }
        public OrderedDictionary NewValues { get; private set; }
        public Dictionary<GridViewColumn, string> Errors { get; private set; }
        public Dictionary<GridViewColumn, string> EditorPropertiesErrors { get; private set; }
        public string RowError { get; set; }
        public bool HasErrors { get { return Errors.Count > 0 || EditorPropertiesErrors.Count > 0 || !string.IsNullOrEmpty(RowError); } }
    }

    public class ASPxDataInsertValues
    {
        public ASPxDataInsertValues(OrderedDictionary newValues) { NewValues = newValues ?? new OrderedDictionary(); }
        public OrderedDictionary NewValues { get; private set; }
    }

    public class ASPxDataUpdateValues
    {
        public ASPxDataUpdateValues(OrderedDictionary keys, OrderedDictionary oldValues, OrderedDictionary newValues)
        { Keys = keys ?? new OrderedDictionary(); OldValues = oldValues ?? new OrderedDictionary(); NewValues = newValues ?? new OrderedDictionary(); }
        public OrderedDictionary Keys { get; private set; }
        public OrderedDictionary OldValues { get; private set; }
        public OrderedDictionary NewValues { get; private set; }
    }

    public class ASPxDataDeleteValues
    {
        public ASPxDataDeleteValues(OrderedDictionary keys, OrderedDictionary values)
        { Keys = keys ?? new OrderedDictionary(); Values = values ?? new OrderedDictionary(); }
        public OrderedDictionary Keys { get; private set; }
        public OrderedDictionary Values { get; private set; }
    }

    public class ASPxDataBatchUpdateEventArgs : EventArgs
    {
        public ASPxDataBatchUpdateEventArgs()
        {
            InsertValues = new List<ASPxDataInsertValues>();
            UpdateValues = new List<ASPxDataUpdateValues>();
            DeleteValues = new List<ASPxDataDeleteValues>();
        }
        public List<ASPxDataInsertValues> InsertValues { get; private set; }
        public List<ASPxDataUpdateValues> UpdateValues { get; private set; }
        public List<ASPxDataDeleteValues> DeleteValues { get; private set; }
        public bool Handled { get; set; }
    }

    /// <summary>
    /// Empty in this stub; DevExpress passes the field name and the value to parse here.
    /// </summary>
    public class ASPxParseValueEventArgs : EventArgs
    {
    }

    /// <summary>
    /// Only Cancel is available here; the DevExpress class also gives the key of the row about to
    /// be edited.
    /// </summary>
    public class ASPxStartRowEditingEventArgs : CancelEventArgs
    {
    }
}
