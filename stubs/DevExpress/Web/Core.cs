// Stand-in for DevExpress (commercial, not served): the shared base of the DevExpress.Web controls
// (ASPxWebControl, ASPxDataWebControlBase, client callbacks, client-side event holders, small helpers).
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.IO;
using System.Text;
using System.Web;
using System.Web.Script.Serialization;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Utils;

namespace DevExpress.Web
{
    public delegate void CallbackEventHandlerBase(object source, CallbackEventArgsBase e);

    public class CallbackEventArgsBase : EventArgs
    {
        public CallbackEventArgsBase(string parameter) { Parameter = parameter; }
        public string Parameter { get; }
    }

    /// <summary>Base of every control of the stand-in. Client-only settings are stored, never run.
    /// Implements ASP.NET's client callback: a POST with __CALLBACKID = UniqueID and __CALLBACKPARAM
    /// reaches <see cref="RaiseCallback"/>; the answer is the JSON envelope of README "Callback answer format".</summary>
    public class ASPxWebControl : WebControl, ICallbackEventHandler
    {
        public ASPxWebControl() : base(HtmlTextWriterTag.Div) { }
        protected ASPxWebControl(HtmlTextWriterTag tag) : base(tag) { }

        public static event EventHandler CallbackError;

        /// <summary>Inside a client callback: the redirect goes into the callback answer; otherwise Response.Redirect.</summary>
        public static void RedirectOnCallback(string url)
        {
            var ctx = HttpContext.Current;
            if (ctx == null) return;
            if (ctx.Handler is Page page && page.IsCallback)
                ctx.Items[DxCallback.RedirectKey] = page.ResolveUrl(url);
            else
                ctx.Response.Redirect(url);
        }

        public string ClientInstanceName { get => (string)ViewState["ClientInstanceName"] ?? ""; set => ViewState["ClientInstanceName"] = value; }
        public bool ClientVisible { get => (bool?)ViewState["ClientVisible"] ?? true; set => ViewState["ClientVisible"] = value; }
        public bool ClientEnabled { get => (bool?)ViewState["ClientEnabled"] ?? true; set => ViewState["ClientEnabled"] = value; }
        public DefaultBoolean RightToLeft { get => (DefaultBoolean?)ViewState["RightToLeft"] ?? DefaultBoolean.Default; set => ViewState["RightToLeft"] = value; }
        public string Theme { get; set; }
        public bool EnableCallBacks { get; set; } = true;

        Dictionary<string, object> jsProperties;
        /// <summary>Sent to the client with a callback answer (the "js" member of the envelope).</summary>
        public Dictionary<string, object> JSProperties => jsProperties ?? (jsProperties = new Dictionary<string, object>());

        /// <summary>Skins are applied by ApplyStyleSheetSkin; nothing else to do here.</summary>
        public void ApplyStyleSheetThemeInternal() { }

        ClientSideEventsBase clientSideEvents;
        /// <summary>The control's client-side event holder (stored, not run). Subclasses expose it typed.</summary>
        protected ClientSideEventsBase GetClientSideEvents() => clientSideEvents ?? (clientSideEvents = CreateClientSideEvents());
        protected virtual ClientSideEventsBase CreateClientSideEvents() => new ClientSideEvents();

        protected override void AddAttributesToRender(HtmlTextWriter writer)
        {
            base.AddAttributesToRender(writer);
            if (!ClientVisible) writer.AddStyleAttribute(HtmlTextWriterStyle.Display, "none");
            if (RightToLeft == DefaultBoolean.True) writer.AddAttribute(HtmlTextWriterAttribute.Dir, "rtl");
        }

        // ---- client callback ----
        string callbackResult;
        void ICallbackEventHandler.RaiseCallbackEvent(string eventArgument) => callbackResult = DxCallback.Answer(this, eventArgument);
        string ICallbackEventHandler.GetCallbackResult() => callbackResult;

        /// <summary>Runs the callback (raise the control's event with <paramref name="parameter"/>) and returns the
        /// control's re-rendered HTML. The envelope (js, redirect, error, hidden fields) is added by the caller.</summary>
        protected virtual string RaiseCallback(string parameter) => RenderToString();
        internal string RaiseCallbackInternal(string parameter) => RaiseCallback(parameter);
        /// <summary>Raises CallbackError with the exception readable through Server.GetLastError().</summary>
        internal static void OnCallbackError(object sender, Exception e)
        {
            var ctx = HttpContext.Current;
            ctx?.AddError(e);
            try { CallbackError?.Invoke(sender, EventArgs.Empty); }
            finally { ctx?.ClearError(); }
        }

        /// <summary>Renders this control (used for callback answers).</summary>
        protected string RenderToString()
        {
            var sw = new StringWriter();
            using (var w = new HtmlTextWriter(sw)) RenderControl(w);
            return sw.ToString();
        }
    }

    /// <summary>Data-bound control base: DataSource / DataSourceID, bound through DataSourceView.Select.</summary>
    public class ASPxDataWebControlBase : ASPxWebControl
    {
        public ASPxDataWebControlBase() { }

        object dataSource;
        bool inited;
        public virtual object DataSource { get => dataSource; set => dataSource = value; }
        public virtual string DataSourceID { get => (string)ViewState["DataSourceID"] ?? ""; set { ViewState["DataSourceID"] = value; if (inited) RequiresDataBinding = true; } }
        public string DataMember { get => (string)ViewState["DataMember"] ?? ""; set => ViewState["DataMember"] = value; }
        public event EventHandler DataBound;

        protected bool RequiresDataBinding { get; set; }
        protected bool IsBoundUsingDataSourceID => !string.IsNullOrEmpty(DataSourceID);

        /// <summary>DataBinding event, select, PerformDataBinding, then the children are bound (with this control's
        /// data item as Eval context when it is an IDataItemContainer), then DataBound.</summary>
        public override void DataBind()
        {
            OnDataBinding(EventArgs.Empty);
            RequiresDataBinding = false;
            PerformDataBinding(DxData.Select(this, DataSource, DataSourceID, DataMember));
            EnsureChildControls();
            base.DataBind(false);
            OnDataBound(EventArgs.Empty);
        }

        /// <summary>Binds when DataSourceID is set and the page did not call DataBind (as DataBoundControl does).</summary>
        protected void EnsureDataBound()
        {
            if (RequiresDataBinding && (IsBoundUsingDataSourceID || DataSource != null)) DataBind();
        }

        /// <summary>Receives the selected rows (DataRowView, IDictionary or plain objects; read with DxData.GetValue).</summary>
        protected virtual void PerformDataBinding(IEnumerable data) { }
        protected virtual void OnDataBound(EventArgs e) => DataBound?.Invoke(this, e);

        /// <summary>False (default): a DataSourceID control binds itself on the first request only (posted values and
        /// view state carry it on postbacks); true: on every request (controls that keep no rows, such as grids).</summary>
        protected virtual bool RebindOnEveryRequest => false;
        protected override void OnInit(EventArgs e) { base.OnInit(e); inited = true; }
        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            if ((!Page.IsPostBack || RebindOnEveryRequest) && IsBoundUsingDataSourceID) RequiresDataBinding = true;
        }
        protected override void OnPreRender(EventArgs e)
        {
            EnsureDataBound();
            base.OnPreRender(e);
        }
    }

    /// <summary>Holder of client-side event scripts (stored, not run).</summary>
    public abstract class ClientSideEventsBase
    {
        readonly Dictionary<string, string> events = new Dictionary<string, string>();
        protected string GetEventHandler(string name) => events.TryGetValue(name, out var v) ? v : "";
        protected void SetEventHandler(string name, string value) => events[name] = value;
    }

    public class ClientSideEvents : ClientSideEventsBase
    {
        public string Init { get => GetEventHandler("Init"); set => SetEventHandler("Init", value); }
        public string BeginCallback { get => GetEventHandler("BeginCallback"); set => SetEventHandler("BeginCallback", value); }
        public string EndCallback { get => GetEventHandler("EndCallback"); set => SetEventHandler("EndCallback", value); }
    }

    /// <summary>Generic item collection (DevExpress.Web.Collection(Of T)).</summary>
    public class Collection<T> : System.Collections.ObjectModel.Collection<T>
    {
    }

    /// <summary>Small shared helpers: rendering an input, JSON.</summary>
    internal static class DxRender
    {
        internal static readonly JavaScriptSerializer Json = new JavaScriptSerializer { MaxJsonLength = int.MaxValue };

        /// <summary>Writes &lt;input type=.. name=.. id=.. value=..&gt; with optional extra attributes (name, value pairs).</summary>
        internal static void Input(HtmlTextWriter w, string type, string name, string id, string value, params string[] attrs)
        {
            w.AddAttribute(HtmlTextWriterAttribute.Type, type);
            w.AddAttribute(HtmlTextWriterAttribute.Name, name);
            if (!string.IsNullOrEmpty(id)) w.AddAttribute(HtmlTextWriterAttribute.Id, id);
            if (value != null) w.AddAttribute(HtmlTextWriterAttribute.Value, value);
            for (int i = 0; i + 1 < attrs.Length; i += 2)
                if (attrs[i + 1] != null) w.AddAttribute(attrs[i], attrs[i + 1]);
            w.RenderBeginTag(HtmlTextWriterTag.Input);
            w.RenderEndTag();
        }

        internal static string ToStr(object v, string format = null)
        {
            if (v == null || v is DBNull) return "";
            if (!string.IsNullOrEmpty(format))
                return format.Contains("{") ? string.Format(format, v) : (v is IFormattable f ? f.ToString(format, null) : v.ToString());
            if (v is DateTime d) return d.TimeOfDay == TimeSpan.Zero ? d.ToString("yyyy-MM-dd") : d.ToString("yyyy-MM-ddTHH:mm:ss");
            return Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture);
        }
    }

    /// <summary>Reading rows from DataSource / DataSourceID.</summary>
    internal static class DxData
    {
        /// <summary>Selects the rows of a DataSource object or of the data source control named by DataSourceID.</summary>
        internal static IEnumerable Select(Control owner, object dataSource, string dataSourceID, string dataMember = null)
        {
            if (!string.IsNullOrEmpty(dataSourceID))
            {
                var ds = FindDataSource(owner, dataSourceID)
                    ?? throw new HttpException("The DataSourceID '" + dataSourceID + "' of '" + owner.ID + "' does not name a data source control.");
                IEnumerable result = null;
                ds.GetView(dataMember ?? "").Select(DataSourceSelectArguments.Empty, data => result = data);
                return result ?? new object[0];
            }
            switch (dataSource)
            {
                case null: return new object[0];
                case DataTable t: return t.DefaultView;
                case DataSet s: return s.Tables.Count == 0 ? new object[0] : (IEnumerable)(string.IsNullOrEmpty(dataMember) ? s.Tables[0] : s.Tables[dataMember]).DefaultView;
                case IDataSource ids:
                    IEnumerable r = null;
                    ids.GetView(dataMember ?? "").Select(DataSourceSelectArguments.Empty, data => r = data);
                    return r ?? new object[0];
                case IListSource ls: return ls.GetList();
                case IEnumerable e: return e;
                default: return new[] { dataSource };
            }
        }

        internal static DataSourceView GetView(Control owner, object dataSource, string dataSourceID, string dataMember = null)
        {
            var ds = !string.IsNullOrEmpty(dataSourceID) ? FindDataSource(owner, dataSourceID) : dataSource as IDataSource;
            return ds?.GetView(dataMember ?? "");
        }

        /// <summary>Finds a data source control by ID in the owner's naming containers, up to the page.</summary>
        internal static IDataSource FindDataSource(Control owner, string id)
        {
            for (var c = owner; c != null; c = c.NamingContainer)
            {
                if (c.FindControl(id) is IDataSource ds) return ds;
                if (c.NamingContainer == null && c.Page != null && c.Page.FindControl(id) is IDataSource pds) return pds;
            }
            return owner.Page?.Master?.FindControl(id) as IDataSource;
        }

        internal static object GetValue(object row, string field)
        {
            if (row == null || string.IsNullOrEmpty(field)) return null;
            switch (row)
            {
                case DataRowView v: return v.Row.Table.Columns.Contains(field) ? v[field] : null;
                case DataRow r: return r.Table.Columns.Contains(field) ? r[field] : null;
                case IDictionary d: return d.Contains(field) ? d[field] : null;
            }
            var p = TypeDescriptor.GetProperties(row).Find(field, true);
            return p?.GetValue(row);
        }

        /// <summary>Converts a posted string to the given type (null for empty).</summary>
        internal static object Convert(string s, Type type)
        {
            if (type == null || type == typeof(string) || type == typeof(object)) return s;
            if (string.IsNullOrEmpty(s)) return null;
            var t = Nullable.GetUnderlyingType(type) ?? type;
            try
            {
                if (t == typeof(DateTime)) return DateTime.Parse(s, System.Globalization.CultureInfo.InvariantCulture);
                if (t == typeof(bool)) return s == "1" || s.Equals("true", StringComparison.OrdinalIgnoreCase) || s.Equals("on", StringComparison.OrdinalIgnoreCase);
                return System.Convert.ChangeType(s, t, System.Globalization.CultureInfo.InvariantCulture);
            }
            catch (FormatException) { return null; }
            catch (OverflowException) { return null; }
        }
    }

    /// <summary>Builds the callback answer (README "Callback answer format").</summary>
    internal static class DxCallback
    {
        internal const string RedirectKey = "DevExpress.RedirectOnCallback";
        internal const string HiddenFieldsKey = "DevExpress.HiddenFieldsChanged";

        internal static string Answer(ASPxWebControl control, string parameter)
        {
            var env = new Dictionary<string, object>();
            try
            {
                env["html"] = control.RaiseCallbackInternal(parameter);
            }
            catch (Exception ex)
            {
                var inner = ex is HttpUnhandledException && ex.InnerException != null ? ex.InnerException : ex;
                if (inner is System.Threading.ThreadAbortException) throw;
                ASPxWebControl.OnCallbackError(control, inner);
                env["error"] = inner.Message;
            }
            env["js"] = control.JSProperties;
            var ctx = HttpContext.Current;
            if (ctx?.Items[RedirectKey] is string url) env["redirect"] = url;
            if (ctx?.Items[HiddenFieldsKey] is List<ASPxHiddenField> fields && fields.Count > 0)
            {
                var hf = new Dictionary<string, object>();
                foreach (var f in fields) hf[f.UniqueID] = f.SerializeValues();
                env["hiddenFields"] = hf;
            }
            return DxRender.Json.Serialize(env);
        }
    }
}
