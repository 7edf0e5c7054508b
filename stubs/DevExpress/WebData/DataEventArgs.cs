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
        public ASPxDataInsertedEventArgs(int affectedRecords, Exception exception, OrderedDictionary newValues)
        { AffectedRecords = affectedRecords; Exception = exception; NewValues = newValues; }
        public int AffectedRecords { get; private set; }
        public Exception Exception { get; private set; }
        public bool ExceptionHandled { get; set; }
        public OrderedDictionary NewValues { get; private set; }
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
        public ASPxDataUpdatedEventArgs(int affectedRecords, Exception exception, OrderedDictionary keys, OrderedDictionary oldValues, OrderedDictionary newValues)
        { AffectedRecords = affectedRecords; Exception = exception; Keys = keys; OldValues = oldValues; NewValues = newValues; }
        public int AffectedRecords { get; private set; }
        public Exception Exception { get; private set; }
        public bool ExceptionHandled { get; set; }
        public OrderedDictionary Keys { get; private set; }
        public OrderedDictionary OldValues { get; private set; }
        public OrderedDictionary NewValues { get; private set; }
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
        public ASPxDataDeletedEventArgs(int affectedRecords, Exception exception, OrderedDictionary keys, OrderedDictionary values)
        { AffectedRecords = affectedRecords; Exception = exception; Keys = keys; Values = values; }
        public int AffectedRecords { get; private set; }
        public Exception Exception { get; private set; }
        public bool ExceptionHandled { get; set; }
        public OrderedDictionary Keys { get; private set; }
        public OrderedDictionary Values { get; private set; }
    }

    public class ASPxDataInitNewRowEventArgs : EventArgs
    {
        public ASPxDataInitNewRowEventArgs(OrderedDictionary newValues) { NewValues = newValues ?? new OrderedDictionary(); }
        public OrderedDictionary NewValues { get; private set; }
    }

    public class ASPxDataValidationEventArgs : EventArgs
    {
        public ASPxDataValidationEventArgs(bool isNewRow, OrderedDictionary keys, OrderedDictionary oldValues, OrderedDictionary newValues)
        {
            IsNewRow = isNewRow; Keys = keys ?? new OrderedDictionary(); OldValues = oldValues ?? new OrderedDictionary(); NewValues = newValues ?? new OrderedDictionary();
            Errors = new Dictionary<GridViewColumn, string>();
            EditorPropertiesErrors = new Dictionary<GridViewColumn, string>();
            RowError = "";
        }
        public bool IsNewRow { get; private set; }
        public OrderedDictionary Keys { get; private set; }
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

    public class ASPxParseValueEventArgs : EventArgs
    {
        public ASPxParseValueEventArgs(string fieldName, object value, object keyValue) { FieldName = fieldName; Value = value; KeyValue = keyValue; }
        public string FieldName { get; private set; }
        public object Value { get; set; }
        public object KeyValue { get; private set; }
    }

    public class ASPxStartRowEditingEventArgs : CancelEventArgs
    {
        public ASPxStartRowEditingEventArgs(object editingKeyValue) { EditingKeyValue = editingKeyValue; }
        public object EditingKeyValue { get; private set; }
    }
}
