using System;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.Text.RegularExpressions;
using System.Web.UI.WebControls;
using Npgsql;
using NpgsqlTypes;

namespace dortenor
{
    // Mono's SqlDataSource differs from the .NET Framework's in three ways the markup relies on: a
    // parameter declared with only a DbType keeps its value untyped (PostgreSQL then compares
    // integer = text), an empty value goes to the provider as null (Npgsql wants DBNull), and a
    // parameter name declared twice throws. The bases apply this where they set the connection.
    // A text value of a parameter declared with neither Type nor DbType (a combo box column's value,
    // "1") goes to an insert, update or delete untyped, for PostgreSQL to read as the column's type.
    public static class SqlDataSourceMono
    {
        public static void Prepare(SqlDataSource ds)
        {
            foreach (var ps in new[] { ds.SelectParameters, ds.InsertParameters, ds.UpdateParameters, ds.DeleteParameters })
            {
                var seen = new HashSet<string>();
                for (int i = 0; i < ps.Count; i++)
                    if (!seen.Add(ps[i].Name)) ps.RemoveAt(i--);
            }
            ds.Selecting += (s, e) => Typed(e.Command, ds.SelectParameters, false);
            ds.Inserting += (s, e) => Typed(e.Command, ds.InsertParameters, true);
            ds.Updating += (s, e) => Typed(e.Command, ds.UpdateParameters, true);
            ds.Deleting += (s, e) => Typed(e.Command, ds.DeleteParameters, true);
        }

        static void Typed(DbCommand command, ParameterCollection declared, bool untypedText)
        {
            // "?" placeholders (ODBC style) take the command's parameters in order, untyped as ODBC passed them.
            int n = 0;
            command.CommandText = Regex.Replace(command.CommandText, @"\?", m =>
            {
                var p = (NpgsqlParameter)command.Parameters[n++];
                if (p.Value is string) p.NpgsqlDbType = NpgsqlDbType.Unknown;
                return "@" + p.ParameterName.TrimStart('@', ':');
            });
            foreach (DbParameter p in command.Parameters)
            {
                Parameter x = declared[p.ParameterName.TrimStart('@', ':')];
                if (p.Value == null) p.Value = DBNull.Value;
                else if (x != null && x.Type == TypeCode.Empty && x.DbType != DbType.Object && p.Value is string)
                {
                    p.DbType = x.DbType;
                    p.Value = ((string)p.Value).Length == 0 ? (object)DBNull.Value : Convert.ChangeType(p.Value, Parameter.ConvertDbTypeToTypeCode(x.DbType));
                }
                else if (untypedText && x != null && x.Type == TypeCode.Empty && x.DbType == DbType.Object && p.Value is string && p is NpgsqlParameter np)
                    np.NpgsqlDbType = NpgsqlDbType.Unknown;
            }
        }
    }
}
