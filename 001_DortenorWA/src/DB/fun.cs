using System;
using System.Configuration;
using System.Data;
using Npgsql;

namespace DB
{
    public class fun
    {
        public static string db_conn = ConfigurationManager.AppSettings["db_conn"] ?? "Server={0};Database={1};User Id=dortenor;Password=dortenor;";
        public string db_;
        public string conn_string;

        public static int get_web_conf2(string name)
        {
            int v;
            return int.TryParse(ConfigurationManager.AppSettings[name], out v) ? v : 0;
        }

        public static string get_web_conf3(string name)
        {
            return ConfigurationManager.AppSettings[name];
        }

        public DataTable Get_Data(string sql)
        {
            try
            {
                using (var conn = new NpgsqlConnection(conn_string))
                using (var da = new NpgsqlDataAdapter(sql, conn))
                {
                    var dt = new DataTable();
                    da.Fill(dt);
                    return dt;
                }
            }
            catch (Exception) { return null; }
        }

        public string excute_query(string sql)
        {
            DataTable dt = Get_Data(sql);
            if (dt == null || dt.Rows.Count == 0 || dt.Columns.Count == 0 || dt.Rows[0][0] == DBNull.Value) return null;
            return dt.Rows[0][0].ToString();
        }

        public string get_sys_conf(string conf_id)
        {
            try
            {
                using (var conn = new NpgsqlConnection(conn_string))
                using (var cmd = new NpgsqlCommand("select value_ from sys_conf where id=@id", conn))
                {
                    cmd.Parameters.AddWithValue("id", int.Parse(conf_id));
                    conn.Open();
                    object v = cmd.ExecuteScalar();
                    return v == null || v == DBNull.Value ? null : v.ToString();
                }
            }
            catch (Exception) { return null; }
        }
    }
}
