using System;
using System.Data;
using Npgsql;

// Parameterised SQL for the controls this work added: every statement of one exec runs in one
// transaction with the same parameters.
internal static class trs_sql
{
    public static NpgsqlParameter p(string name, object value)
    {
        return new NpgsqlParameter(name, value ?? DBNull.Value);
    }

    public static int exec(string conn_string, string[] sqls, params NpgsqlParameter[] ps)
    {
        using (NpgsqlConnection conn = new NpgsqlConnection(conn_string))
        {
            conn.Open();
            using (NpgsqlTransaction tr = conn.BeginTransaction())
            {
                int n = 0;
                foreach (string sql in sqls)
                    using (NpgsqlCommand cmd = new NpgsqlCommand(sql, conn, tr))
                    {
                        foreach (NpgsqlParameter x in ps) cmd.Parameters.Add(x.Clone());
                        n += cmd.ExecuteNonQuery();
                    }
                tr.Commit();
                return n;
            }
        }
    }

    public static string scalar(string conn_string, string sql, params NpgsqlParameter[] ps)
    {
        using (NpgsqlConnection conn = new NpgsqlConnection(conn_string))
        {
            conn.Open();
            using (NpgsqlCommand cmd = new NpgsqlCommand(sql, conn))
            {
                cmd.Parameters.AddRange(ps);
                object o = cmd.ExecuteScalar();
                return o == null || o is DBNull ? null : o.ToString();
            }
        }
    }

    public static DataTable query(string conn_string, string sql, params NpgsqlParameter[] ps)
    {
        using (NpgsqlConnection conn = new NpgsqlConnection(conn_string))
        using (NpgsqlCommand cmd = new NpgsqlCommand(sql, conn))
        {
            conn.Open();
            cmd.Parameters.AddRange(ps);
            DataTable dt = new DataTable();
            using (NpgsqlDataReader r = cmd.ExecuteReader()) dt.Load(r);
            return dt;
        }
    }
}
