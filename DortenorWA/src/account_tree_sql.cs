/*
 * Builds parameterised PostgreSQL statements for the account tree and its leaf accounts, and
 * switches the table names on the cc flag so one code path serves both charts. Values arrive as
 * untyped objects and pass through big or txt, which turn them into typed Npgsql parameters; exec
 * and db.query then run them through DB.fun. add and delete return results that the caller shows
 * or checks, children and node_id feed the tree view, and chart and search return tables. When cc
 * is false, comp_cond adds nothing, so main-account queries ignore comp_id, while leaf-account
 * queries filter on comp_id in both cases.
 */
using System;
using System.Data;
using Npgsql;
using NpgsqlTypes;

// Parameterised SQL of the chart of accounts (account_tree + customers) and of the cost-centre tree
// (cc_account_tree + cc_customers), shared by account_tree, account_tree2, account_tree2_cc and the
// account import. A main account (acc_type 0) is a tree node; its id extends the parent's code
// (12 -> 121, 122 ...). A sub account (acc_type 1) is a customers row numbered by get_acc_no.
internal static class account_tree_sql
{
    /// <summary>
    /// Any value whose text does not parse as a long (null, "", "12.5") becomes DBNull, so a blank
    /// parent or node reaches SQL as null; "121" becomes 121.
    /// </summary>
    static NpgsqlParameter big(string name, object v)
    {
        long n;
        var x = new NpgsqlParameter(name, NpgsqlDbType.Bigint);
        x.Value = v != null && long.TryParse(v.ToString(), out n) ? (object)n : DBNull.Value;
        return x;
    }
    /// <summary>
    /// null becomes the empty string rather than DBNull, and other values are trimmed, so name
    /// comparisons and stored names use the trimmed text.
    /// </summary>
    static NpgsqlParameter txt(string name, object v)
    {
        var x = new NpgsqlParameter(name, NpgsqlDbType.Text);
        x.Value = v == null ? "" : v.ToString().Trim();
        return x;
    }

    /// <summary>
    /// Wraps one statement in the array form that DB.fun.exec takes; delete compares the returned
    /// int with zero.
    /// </summary>
    static int exec(DB.fun db, string sql, params NpgsqlParameter[] ps)
    {
        return db.exec(new[] { sql }, ps);
    }

    static string tree(bool cc) { return cc ? "cc_account_tree" : "account_tree"; }
    static string accounts(bool cc) { return cc ? "cc_customers" : "customers"; }
    static string comp_cond(bool cc) { return cc ? " and comp_id=@c" : ""; }

    // "" when added, otherwise why not.
    public static string add(DB.fun db, bool cc, object comp_id, object acc_type, object name, object parent,
        object phone, object email, object address, object vat_no)
    {
        // An empty or blank name is rejected with a message before any query runs.
        string n = name == null ? "" : name.ToString().Trim();
        if (n.Length == 0) return "إسم الحساب مطلوب";
        var c = big("c", comp_id); var p = big("p", parent);
        // acc_type is compared as text, so both 0 and "0" select the tree-node path; any other
        // value, null included, adds a leaf account.
        if (Convert.ToString(acc_type) == "0")
        {
            if (db.query("select 1 from " + tree(cc) + " where name=@n" + comp_cond(cc), txt("n", n), big("c", comp_id)).Rows.Count > 0)
                return "الحساب موجود";
            // The new id is the largest sibling id plus one, or parent*10+1 when there are no
            // siblings: parent 12 with 121 and 122 gives 123, parent 12 alone gives 121, and an
            // empty root level gives 1. The aggregate always returns a row, so the insert happens
            // even with no siblings, and "is not distinct from" lets a null parent match the
            // roots.
            exec(db, "insert into " + tree(cc) + "(id,name,parent_id" + (cc ? ",comp_id" : "") + ") select COALESCE(max(id),COALESCE(@p,0)*10)+1,@n,@p"
                + (cc ? ",@c" : "") + " from " + tree(cc) + " where parent_id is not distinct from @p", txt("n", n), p, c);
            return "";
        }
        // A leaf account needs a parent that parsed as a number.
        if (p.Value == DBNull.Value) return "الحساب الرئيسي مطلوب";
        if (db.query("select 1 from " + accounts(cc) + " where name=@n and comp_id=@c", txt("n", n), big("c", comp_id)).Rows.Count > 0)
            return "الحساب موجود";
        // Cost-centre rows get no acc_no and no vat_no; customers rows get acc_no from get_acc_no
        // for the parent and the company, cast to int.
        if (cc)
            exec(db, "insert into cc_customers(name,acc_p_id,comp_id,gsm,email,address) values(@n,@p,@c,@g,@e,@a)",
                txt("n", n), p, c, txt("g", phone), txt("e", email), txt("a", address));
        else
            exec(db, "insert into customers(name,acc_p_id,acc_no,comp_id,gsm,email,address,vat_no) values(@n,@p,get_acc_no(@p,@c::int),@c,@g,@e,@a,@v)",
                txt("n", n), p, c, txt("g", phone), txt("e", email), txt("a", address), txt("v", vat_no));
        return "";
    }

    // key: the tree node's id (acc_type 0) or the account row's id_no (acc_type 1).
    public static void update(DB.fun db, bool cc, object comp_id, object acc_type, object key, object name, object parent,
        object phone, object email, object address, object vat_no)
    {
        // A tree node can only be renamed; a leaf account keeps its acc_p_id when the parent is
        // null, through COALESCE, and vat_no is written only for customers.
        if (Convert.ToString(acc_type) == "0")
            exec(db, "update " + tree(cc) + " set name=@n where id=@k" + comp_cond(cc), txt("n", name), big("k", key), big("c", comp_id));
        else
            exec(db, "update " + accounts(cc) + " set name=@n,acc_p_id=COALESCE(@p,acc_p_id),gsm=@g,email=@e,address=@a"
                + (cc ? "" : ",vat_no=@v") + " where id_no=@k and comp_id=@c",
                txt("n", name), big("p", parent), txt("g", phone), txt("e", email), txt("a", address), txt("v", vat_no), big("k", key), big("c", comp_id));
    }

    // Deletes only what nothing uses; true when a row went.
    public static bool delete(DB.fun db, bool cc, object comp_id, object acc_type, object key)
    {
        // A tree node is removed only when it has no child nodes and no accounts under it; false
        // means either the key matched nothing or the node is still in use.
        if (Convert.ToString(acc_type) == "0")
            return exec(db, "delete from " + tree(cc) + " a where a.id=@k" + comp_cond(cc)
                + " and not exists(select 1 from " + tree(cc) + " b where b.parent_id=a.id)"
                + " and not exists(select 1 from " + accounts(cc) + " b where b.acc_p_id=a.id)", big("k", key), big("c", comp_id)) > 0;
        // A cost-centre account stays while any cc_transactions row refers to it on either side.
        if (cc)
            return exec(db, @"delete from cc_customers a where a.id_no=@k and a.comp_id=@c
and not exists(select 1 from cc_transactions b where b.cc_cus_id=a.id or b.p_cc_cus_id=a.id)", big("k", key), big("c", comp_id)) > 0;
        // Rows are matched by id_no, but their use is checked by id; rows with id 0 or below are
        // never deleted, and a row used by transactions on either side or by bills of the same
        // company stays.
        return exec(db, @"delete from customers a where a.id_no=@k and a.comp_id=@c and a.id>0
and not exists(select 1 from transactions b where (b.cus_id=a.id or b.t_cus_id=a.id) and b.comp_id=a.comp_id)
and not exists(select 1 from bills b where b.cus_id=a.id and b.comp_id=a.comp_id)", big("k", key), big("c", comp_id)) > 0;
    }

    // Tree-view children of a node ("" = the roots): name = id, text = name.
    public static DataTable children(DB.fun db, bool cc, object comp_id, string node)
    {
        // An empty node parses to null, so "is not distinct from" returns the roots. Ordering by
        // id as text puts 121 before 13, and has_children is true when at least one node names
        // this one as its parent.
        return db.query("select a.id::text id,a.name,exists(select 1 from " + tree(cc) + " b where b.parent_id=a.id) has_children from "
            + tree(cc) + " a where a.parent_id is not distinct from @p" + comp_cond(cc) + " order by a.id::text",
            big("p", node), big("c", comp_id));
    }

    // The whole chart for printing: code, name, parent.
    public static DataTable chart(DB.fun db, bool cc, object comp_id)
    {
        // Tree nodes and accounts are merged into one table sorted by code text. Cost centres use
        // their id as the code and customers use acc_no; the parent column is null for root nodes.
        return db.query("select id::text \"رقم الحساب\",name \"إسم الحساب\",(select b.name from " + tree(cc) + " b where b.id=a.parent_id) \"الحساب الرئيسي\" from "
            + tree(cc) + " a where true" + comp_cond(cc) + " union all select " + (cc ? "id" : "acc_no") + "::text,name,(select b.name from " + tree(cc)
            + " b where b.id=a.acc_p_id) from " + accounts(cc) + " a where comp_id=@c order by 1", big("c", comp_id));
    }

    public static string node_id(DB.fun db, bool cc, object comp_id, string name)
    {
        // A tree node's own id wins (the lowest id when names repeat); otherwise the parent node
        // of the account with that name is returned, and null when neither is found.
        DataTable dt = db.query("select id::text from " + tree(cc) + " where name=@n" + comp_cond(cc) + " order by id limit 1",
            txt("n", name), big("c", comp_id));
        if (dt.Rows.Count > 0) return dt.Rows[0][0].ToString();
        dt = db.query("select acc_p_id::text from " + accounts(cc) + " where name=@n and comp_id=@c limit 1", txt("n", name), big("c", comp_id));
        return dt.Rows.Count > 0 ? dt.Rows[0][0].ToString() : null;
    }

    public static DataTable search(DB.fun db, bool cc, object comp_id, string filter, int begin, int end)
    {
        // Rows begin..end inclusive: offset is begin (clamped to 0) and limit is end-begin+1 (at
        // least 1), so begin 10 and end 19 give offset 10, limit 10. The filter matches anywhere
        // in the name, ignoring case, and an empty filter matches every row.
        return db.query("select id acc_id,name acc_name,(select b.name from " + tree(cc) + " b where b.id=a.acc_p_id) acc_parent from "
            + accounts(cc) + " a where a.comp_id=@c and a.name ilike '%'||@f||'%' order by a.name offset @o limit @l",
            big("c", comp_id), txt("f", filter), new NpgsqlParameter("o", Math.Max(begin, 0)), new NpgsqlParameter("l", Math.Max(end - begin + 1, 1)));
    }
}
