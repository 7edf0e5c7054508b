// Stand-in for DevExpress (commercial, not served): DevExpress.Data.Filtering criteria, only what the code builds
// (And / Or groups of Contains functions) and their criteria-language text (ToString).
using System.Collections.Generic;
using System.Linq;

namespace DevExpress.Data.Filtering
{
    public enum FunctionOperatorType { Contains = 0, StartsWith, EndsWith }
    public enum GroupOperatorType { And = 0, Or = 1 }

    public abstract class CriteriaOperator
    {
        public static CriteriaOperator And(IEnumerable<CriteriaOperator> operands) => Group(GroupOperatorType.And, operands);
        public static CriteriaOperator Or(IEnumerable<CriteriaOperator> operands) => Group(GroupOperatorType.Or, operands);
        static CriteriaOperator Group(GroupOperatorType type, IEnumerable<CriteriaOperator> operands)
        {
            var list = operands.Where(o => !ReferenceEquals(o, null)).ToList();
            return list.Count == 0 ? null : list.Count == 1 ? list[0] : new GroupOperator(type, list);
        }
        /// <summary>Evaluates the criteria against a row (field name → value).</summary>
        public abstract bool Fit(System.Func<string, object> field);

        // The code hands criteria over as text (e.FilterExpression = criteria.ToString()); the text of a criteria built
        // on this thread is remembered so that a combo box can apply it without a parser.
        [System.ThreadStatic] static Dictionary<string, CriteriaOperator> built;
        protected abstract string ToText();
        public sealed override string ToString()
        {
            var text = ToText();
            // Unlike the library's ToString, which only formats the criteria as text, this one
            // also stores the operator under its text. The table is replaced once it holds more
            // than 256 entries, so FromText gives null for text built before that reset, built on
            // another thread, or never built here.
            if (built == null || built.Count > 256) built = new Dictionary<string, CriteriaOperator>();
            built[text] = this;
            return text;
        }
        internal static CriteriaOperator FromText(string text) =>
            !string.IsNullOrEmpty(text) && built != null && built.TryGetValue(text, out var op) ? op : null;
    }

    public class GroupOperator : CriteriaOperator
    {
        public GroupOperator(GroupOperatorType type, IEnumerable<CriteriaOperator> operands) { OperatorType = type; Operands = operands.ToList(); }
        public GroupOperatorType OperatorType { get; }
        public List<CriteriaOperator> Operands { get; }
        protected override string ToText() => string.Join(OperatorType == GroupOperatorType.And ? " And " : " Or ", Operands.Select(o => "(" + o + ")"));
        public override bool Fit(System.Func<string, object> field) =>
            OperatorType == GroupOperatorType.And ? Operands.All(o => o.Fit(field)) : Operands.Any(o => o.Fit(field));
    }

    public class OperandProperty : CriteriaOperator
    {
        public OperandProperty(string propertyName) { PropertyName = propertyName; }
        public string PropertyName { get; }
        protected override string ToText() => "[" + PropertyName + "]";
        public override bool Fit(System.Func<string, object> field) => field(PropertyName) is bool b && b;
    }

    public class OperandValue : CriteriaOperator
    {
        public OperandValue(object value) { Value = value; }
        public object Value { get; }
        protected override string ToText() => Value is string s ? "'" + s.Replace("'", "''") + "'" : System.Convert.ToString(Value, System.Globalization.CultureInfo.InvariantCulture);
        public override bool Fit(System.Func<string, object> field) => Value is bool b && b;
    }

    public class FunctionOperator : CriteriaOperator
    {
        public FunctionOperator(FunctionOperatorType type, params object[] operands)
        {
            OperatorType = type;
            Operands = operands.Select(o => o as CriteriaOperator ?? new OperandValue(o)).ToList();
        }
        public FunctionOperatorType OperatorType { get; }
        public List<CriteriaOperator> Operands { get; }
        protected override string ToText() => OperatorType + "(" + string.Join(", ", Operands) + ")";
        public override bool Fit(System.Func<string, object> field)
        {
            if (Operands.Count < 2) return false;
            string Text(CriteriaOperator o) => o is OperandProperty p ? System.Convert.ToString(field(p.PropertyName)) : System.Convert.ToString((o as OperandValue)?.Value);
            string a = Text(Operands[0]) ?? "", b = Text(Operands[1]) ?? "";
            var cmp = System.StringComparison.OrdinalIgnoreCase;
            switch (OperatorType)
            {
                case FunctionOperatorType.StartsWith: return a.StartsWith(b, cmp);
                case FunctionOperatorType.EndsWith: return a.EndsWith(b, cmp);
                default: return a.IndexOf(b, cmp) >= 0;
            }
        }
    }
}
