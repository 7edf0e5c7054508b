// Stand-in for DevExpress (commercial, not served): ASPxHiddenField, a server-side dictionary kept in one posted
// hidden input (JSON) across postbacks and callbacks.
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Web;
using System.Web.UI;

namespace DevExpress.Web
{
    /// <summary>
    /// Keeps a string-to-object dictionary in view state and in one hidden input as JSON, reloads
    /// it from the posted JSON, and during a callback records each changed field for the answer.
    /// </summary>
    public class ASPxHiddenField : ASPxWebControl, IPostBackDataHandler
    {
        Dictionary<string, object> values = new Dictionary<string, object>();

        public object Get(string propertyName) => values.TryGetValue(propertyName, out var v) ? v : null;
        public bool TryGet(string propertyName, out object value) => values.TryGetValue(propertyName, out value);
        public void Set(string propertyName, object value) { values[propertyName] = value is DBNull ? null : value; Changed(); }
        public bool Contains(string propertyName) => values.ContainsKey(propertyName);
        public object this[string propertyName] { get => Get(propertyName); set => Set(propertyName, value); }

        /// <summary>In a callback, a changed field is sent back in the answer's "hiddenFields" member.</summary>
        void Changed()
        {
            var ctx = HttpContext.Current;
            if (ctx == null || !(Page?.IsCallback ?? false)) return;
            if (!(ctx.Items[DxCallback.HiddenFieldsKey] is List<ASPxHiddenField> list))
                ctx.Items[DxCallback.HiddenFieldsKey] = list = new List<ASPxHiddenField>();
            if (!list.Contains(this)) list.Add(this);
        }

        internal string SerializeValues() => DxRender.Json.Serialize(values);

        protected override object SaveViewState() => new Pair(base.SaveViewState(), SerializeValues());
        protected override void LoadViewState(object savedState)
        {
            var p = (Pair)savedState;
            base.LoadViewState(p?.First);
            if (p?.Second is string json) Load(json);
        }

        void Load(string json)
        {
            if (string.IsNullOrEmpty(json)) { values = new Dictionary<string, object>(); return; }
            try { values = DxRender.Json.Deserialize<Dictionary<string, object>>(json) ?? new Dictionary<string, object>(); }
            catch (ArgumentException) { }
            catch (InvalidOperationException) { }
        }

        bool IPostBackDataHandler.LoadPostData(string postDataKey, NameValueCollection postCollection)
        {
            var posted = postCollection[postDataKey];
            if (posted != null) Load(posted);
            return false;
        }
        void IPostBackDataHandler.RaisePostDataChangedEvent() { }

        protected override void Render(HtmlTextWriter writer) =>
            DxRender.Input(writer, "hidden", UniqueID, ClientID, SerializeValues());
    }
}
