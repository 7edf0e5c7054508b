using System;
using Npgsql;

// Deletion of a stock document from its list (transfers, adjustments, issues/receipts in bills and
// bill_transactions; stocktakes in bills2 and bill_transactions2): the lines, then the document of
// the company, of one of the given types, that the user may change (check_user).
public static class stock_docs
{
    public static int delete_doc(DB.fun db, string bills, string lines, object id, int[] tr_types, object comp_id, object user_id)
    {
        int id_, comp_, user_;
        if (!int.TryParse(Convert.ToString(id), out id_) || !int.TryParse(Convert.ToString(comp_id), out comp_)
            || !int.TryParse(Convert.ToString(user_id), out user_)) return 0;
        try
        {
            using (var conn = new NpgsqlConnection(db.conn_string ?? db.get_conn_string()))
            {
                conn.Open();
                using (var tr = conn.BeginTransaction())
                {
                    var del = new NpgsqlCommand("delete from " + bills + " where id=@id and comp_id=@comp_id and tr_type=any(@tr_types) and check_user(r_user_id,@user_id)", conn, tr);
                    var det = new NpgsqlCommand("delete from " + lines + " where bill_id=@id and exists(select 1 from " + bills
                        + " where id=@id and comp_id=@comp_id and tr_type=any(@tr_types) and check_user(r_user_id,@user_id))", conn, tr);
                    foreach (var cmd in new[] { det, del })
                    {
                        cmd.Parameters.AddWithValue("id", id_);
                        cmd.Parameters.AddWithValue("comp_id", comp_);
                        cmd.Parameters.AddWithValue("tr_types", tr_types);
                        cmd.Parameters.AddWithValue("user_id", user_);
                    }
                    det.ExecuteNonQuery();
                    int n = del.ExecuteNonQuery();
                    tr.Commit();
                    return n;
                }
            }
        }
        catch (Exception ex)
        {
            DB.fun.WriteErrorToFile(ex);
            return -1;
        }
    }
}
