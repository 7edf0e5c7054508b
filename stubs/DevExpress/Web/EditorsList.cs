// Stand-in for DevExpress (commercial, not served): list editors (combo box, radio button list). Items come from
// Items or from DataSource / DataSourceID (DataSourceView.Select) with TextField / ValueField; the selection is the
// posted value (the item's ValueString) named by the UniqueID.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Data.Filtering;

namespace DevExpress.Web
{
    /// <summary>
    /// List editors fill their items from Items or by selecting from a data source. Their selected
    /// value is held in Value and matched to an item by IndexOfValue or FindByValue. Items that
    /// were not bound from DataSourceID are stored in view state as text and value pairs. The combo
    /// box renders a select element and reads its own FILTER:, VALUE: or free-text callback
    /// parameter: it either raises the matching event or filters Items in place before rendering.
    /// </summary>
    public class ListEditItemRequestedByValueEventArgs : EventArgs
    {
        public ListEditItemRequestedByValueEventArgs(object value) { Value = value; }
        public object Value { get; }
    }
    public delegate void ListEditItemRequestedByValueEventHandler(object source, ListEditItemRequestedByValueEventArgs e);

    public class ListEditItemsRequestedByFilterConditionEventArgs : EventArgs
    {
        public ListEditItemsRequestedByFilterConditionEventArgs(int beginIndex, int endIndex, string filter) { BeginIndex = beginIndex; EndIndex = endIndex; Filter = filter; }
        public int BeginIndex { get; }
        public int EndIndex { get; }
        public string Filter { get; }
    }
    public delegate void ListEditItemsRequestedByFilterConditionEventHandler(object source, ListEditItemsRequestedByFilterConditionEventArgs e);

    /// <summary>Base of the list editors: items, data binding, selection.</summary>
    public class ASPxListEdit : ASPxEdit
    {
        ComboBoxProperties props;
        /// <summary>Holds the item settings (DataSource, fields, Items); Bootstrap lists create the Bootstrap kind.</summary>
        internal ComboBoxProperties ListProperties => props ?? (props = CreateListProperties());
        protected virtual ComboBoxProperties CreateListProperties() => new ComboBoxProperties();

        public object DataSource { get => ListProperties.DataSource; set => ListProperties.DataSource = value; }
        public string DataSourceID { get => ListProperties.DataSourceID; set { ListProperties.DataSourceID = value; boundFromID = false; } }
        public string TextField { get => ListProperties.TextField; set => ListProperties.TextField = value; }
        public string ValueField { get => ListProperties.ValueField; set => ListProperties.ValueField = value; }
        public string TextFormatString { get => ListProperties.TextFormatString; set => ListProperties.TextFormatString = value; }
        public Type ValueType { get => ListProperties.ValueType; set => ListProperties.ValueType = value; }

        bool loaded, boundFromID;
        public ListEditItemCollection Items { get { EnsureItems(); return ListProperties.Items; } }

        /// <summary>A DataSourceID list binds itself once per request, after Load (when its parameters can be read).</summary>
        protected void EnsureItems()
        {
            if (loaded && !boundFromID && !string.IsNullOrEmpty(DataSourceID)) DataBindItems();
        }
        protected override void OnLoad(EventArgs e) { base.OnLoad(e); loaded = true; }

        /// <summary>Fills Items from DataSource / DataSourceID now.</summary>
        public void DataBindItems()
        {
            if (DataSource == null && string.IsNullOrEmpty(DataSourceID)) return;
            boundFromID = !string.IsNullOrEmpty(DataSourceID);
            var p = ListProperties;
            DxListBinder.Fill(p.Items, DxData.Select(this, DataSource, DataSourceID), TextField, ValueField, TextFormatString, ValueType, p.GetFieldNames());
        }
        public override void DataBind() { base.DataBind(); DataBindItems(); }

        public override object Value
        {
            get => base.Value;
            set { base.Value = value is string s && ValueType != null && ValueType != typeof(string) ? DxData.Convert(s, ValueType) : value; ViewState.Remove("Text"); }
        }
        public int SelectedIndex
        {
            get => Value == null ? -1 : Items.IndexOfValue(Value);
            set => Value = value >= 0 && value < Items.Count ? Items[value].Value : null;
        }
        public ListEditItem SelectedItem { get => Value == null ? null : Items.FindByValue(Value); set => Value = value?.Value; }


        // Items that were not bound from DataSourceID survive postbacks in the view state (text, value pairs).
        protected override object SaveViewState()
        {
            var items = string.IsNullOrEmpty(DataSourceID) && props != null && props.Items.Count > 0
                ? props.Items.SelectMany(i => new[] { i.Text, i.Value }).ToArray() : null;
            return new Pair(base.SaveViewState(), items);
        }
        protected override void LoadViewState(object savedState)
        {
            var p = savedState as Pair;
            base.LoadViewState(p?.First);
            if (p?.Second is object[] a)
            {
                var items = ListProperties.Items;
                items.Clear();
                for (int i = 0; i + 1 < a.Length; i += 2) { var it = items.CreateItem(); it.Text = (string)a[i]; it.Value = a[i + 1]; items.Add(it); }
            }
        }
    }

    public class ASPxCheckListBase : ASPxListEdit
    {
        public RepeatDirection RepeatDirection { get; set; } = RepeatDirection.Vertical;
        public ListEditClientSideEvents ClientSideEvents => (ListEditClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new ListEditClientSideEvents();
    }

    /// <summary>Radio buttons named by the UniqueID (a hidden empty input first, so no choice posts "").</summary>
    public class ASPxRadioButtonList : ASPxCheckListBase
    {
        protected override void RenderEditor(HtmlTextWriter w)
        {
            DxRender.Input(w, "hidden", UniqueID, null, "");
            var selected = SelectedIndex;
            var items = Items;
            for (int i = 0; i < items.Count; i++)
            {
                w.RenderBeginTag(HtmlTextWriterTag.Label);
                DxRender.Input(w, "radio", UniqueID, ClientID + "_RB" + i, items[i].ValueString,
                    "checked", i == selected ? "checked" : null,
                    "disabled", ReadOnly || !Enabled || !ClientEnabled ? "disabled" : null,
                    "onclick", AutoPostBack && Page != null ? Page.ClientScript.GetPostBackEventReference(this, "") : null);
                w.WriteEncodedText(items[i].Text);
                w.RenderEndTag();
                if (RepeatDirection == RepeatDirection.Vertical && i < items.Count - 1) w.WriteBreak();
            }
        }
    }

    /// <summary>Combo box: a &lt;select&gt; named by the UniqueID. Its client callback (see README) raises
    /// ItemsRequestedByFilterCondition / CustomFiltering, ItemRequestedByValue or Callback.</summary>
    public class ASPxComboBox : ASPxListEdit
    {
        internal readonly DxEditButtons EditButtons;
        public ASPxComboBox() { EditButtons = new DxEditButtons(this, CreateButtons); }
        public EditButtonCollection Buttons => EditButtons.Buttons;
        protected virtual EditButtonCollection CreateButtons() => new EditButtonCollection();
        public event ButtonEditClickEventHandler ButtonClick { add => EditButtons.Click += value; remove => EditButtons.Click -= value; }

        public DropDownStyle DropDownStyle { get; set; }
        public bool EnableCallbackMode { get; set; }
        public int CallbackPageSize { get; set; } = 100;
        /// <summary>
        /// EnableMultiColumn is stored but never read, unlike DevExpress, which shows the items in
        /// columns when it is set.
        /// </summary>
        public bool EnableMultiColumn { get; set; }
        public bool AllowNull { get; set; } = true;
        public IncrementalFilteringMode IncrementalFilteringMode { get; set; }
        [TemplateContainer(typeof(ListEditItemTemplateContainer))]
        public ITemplate ItemTemplate { get; set; }
        public ComboBoxClientSideEvents ClientSideEvents => (ComboBoxClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new ComboBoxClientSideEvents();

        public event CallbackEventHandlerBase Callback;
        public event ListEditItemRequestedByValueEventHandler ItemRequestedByValue;
        public event ListEditItemsRequestedByFilterConditionEventHandler ItemsRequestedByFilterCondition;
        public event EventHandler<ListEditCustomFilteringEventArgs> CustomFiltering;

        public string Text
        {
            get => SelectedItem?.Text ?? (string)ViewState["Text"] ?? DxRender.ToStr(Value);
            set
            {
                var item = Items.FindByText(value);
                if (item != null) Value = item.Value;
                else { if (DropDownStyle == DropDownStyle.DropDown) Value = value; ViewState["Text"] = value; }
            }
        }

        protected override bool LoadPostData(NameValueCollection post) => base.LoadPostData(post) | EditButtons.Load(post);
        protected override void RaisePostDataChanged() { base.RaisePostDataChanged(); EditButtons.Raise(); }

        // ---- callback: "FILTER:<begin>:<end>:<text>", "VALUE:<value>", anything else raises Callback ----
        protected override string RaiseCallback(string parameter)
        {
            parameter = parameter ?? "";
            if (parameter.StartsWith("FILTER:", StringComparison.Ordinal))
            {
                var parts = parameter.Split(new[] { ':' }, 4);
                int.TryParse(parts.Length > 1 ? parts[1] : "", out int begin);
                if (!int.TryParse(parts.Length > 2 ? parts[2] : "", out int end)) end = begin + CallbackPageSize - 1;
                Filter(parts.Length > 3 ? parts[3] : "", begin, end);
            }
            else if (parameter.StartsWith("VALUE:", StringComparison.Ordinal))
                RequestItemByValue(DxData.Convert(parameter.Substring(6), ValueType));
            else
                Callback?.Invoke(this, new CallbackEventArgsBase(parameter));
            return RenderToString();
        }

        void RequestItemByValue(object value)
        {
            if (ItemRequestedByValue != null) ItemRequestedByValue(this, new ListEditItemRequestedByValueEventArgs(value));
        }

        void Filter(string filter, int begin, int end)
        {
            if (ItemsRequestedByFilterCondition != null)
            {
                ItemsRequestedByFilterCondition(this, new ListEditItemsRequestedByFilterConditionEventArgs(begin, end, filter));
                return;
            }
            var args = new ListEditCustomFilteringEventArgs(filter);
            CustomFiltering?.Invoke(this, args);
            ListProperties.RaiseCustomFiltering(this, args);
            var criteria = CriteriaOperator.FromText(args.FilterExpression);
            var items = Items;
            var keep = items.Where(i => criteria != null ? criteria.Fit(f => i.GetFieldValue(f) ?? (f == TextField ? i.Text : null))
                : filter.Length == 0 || (IncrementalFilteringMode == IncrementalFilteringMode.StartsWith
                    ? i.Text.StartsWith(filter, StringComparison.OrdinalIgnoreCase) : i.Text.IndexOf(filter, StringComparison.OrdinalIgnoreCase) >= 0))
                .Skip(Math.Max(0, begin)).Take(Math.Max(0, end - begin + 1)).ToList();
            items.Clear();
            foreach (var i in keep) items.Add(i);
        }

        protected override void RenderEditor(HtmlTextWriter w)
        {
            var value = Value;
            var items = Items;
            if (value != null && items.FindByValue(value) == null && EnableCallbackMode) RequestItemByValue(value);
            w.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID);
            w.AddAttribute(HtmlTextWriterAttribute.Id, ClientID + "_I");
            if (ReadOnly || !Enabled || !ClientEnabled) w.AddAttribute(HtmlTextWriterAttribute.Disabled, "disabled");
            if (AutoPostBack && Page != null) w.AddAttribute(HtmlTextWriterAttribute.Onchange, Page.ClientScript.GetPostBackEventReference(this, ""));
            w.RenderBeginTag(HtmlTextWriterTag.Select);
            var selected = value == null ? null : items.FindByValue(value);
            if (selected == null) Option(w, DxRender.ToStr(value), value == null ? NullText : Text, true);
            foreach (var i in items) Option(w, i.ValueString, i.Text, ReferenceEquals(i, selected));
            w.RenderEndTag();
            EditButtons.Render(w);
        }
        static void Option(HtmlTextWriter w, string value, string text, bool selected)
        {
            w.AddAttribute(HtmlTextWriterAttribute.Value, value);
            if (selected) w.AddAttribute(HtmlTextWriterAttribute.Selected, "selected");
            w.RenderBeginTag(HtmlTextWriterTag.Option);
            w.WriteEncodedText(text ?? "");
            w.RenderEndTag();
        }
    }
}
