/*
 * Supplies data for bound grid pages and page callbacks: a per-session demo customer list, unit
 * and item lookups from the database, and cost, price and stock figures for a bill line. Demo data
 * sits in session state under one key and is built on first use. Stock balances are read from a
 * DataTable in Session["item_balance"]; when that entry is absent, the balance results are null or
 * zero. The insert and update helpers splice values escaped by sql_str into SQL text, tie temp
 * rows to the session's session_id and user_id, and return small string arrays, or null when input
 * is empty or nothing was inserted.
 */
using DataProviderModels;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Collections.Concurrent;
using System.Web.SessionState;

public static class DataProvider
{
    /// <summary>
    /// Reads the current request's session, so the members that touch Session or DemoData throw
    /// outside a request or where session state is off.
    /// </summary>
    static HttpSessionState Session { get { return HttpContext.Current.Session; } }
    /// <summary>
    /// Builds the demo object once per session and stores it. Later calls return that same stored
    /// object, so the insert, update and delete methods below change it in place.
    /// </summary>
    static DemoDataObject DemoData
    {
        get
        {
            if (Session["DemoDataFB1EB35F-86F5-4FFE-BB23-CBAAF1514C49"] == null)
            {
                DemoDataObject demo = new DemoDataObject();
                demo.FillObj();
                Session["DemoDataFB1EB35F-86F5-4FFE-BB23-CBAAF1514C49"] = demo;
            }
            return (DemoDataObject)Session["DemoDataFB1EB35F-86F5-4FFE-BB23-CBAAF1514C49"];
        }
    }

    /// <summary>
    /// Doubles single quotes so a value can sit inside a '...' SQL literal: it's becomes it''s.
    /// Null stays null, and string concatenation then renders it as empty text.
    /// </summary>
    static string sql_str(string value_)
    {
        return value_ == null ? null : value_.Replace("'", "''");
    }

    public static System.Collections.IEnumerable GetCustomers()
    {
        return DemoData.Customers;
    }
    public static void InsertCustomer(Customer customerInfo)
    {
        DemoData.Customers.Add(customerInfo);
    }
    /// <summary>
    /// The new id is the current count: with 3 customers, the new one gets 3.
    /// </summary>
    public static void InsertCustomer(string customerName, int countryID, int cityID)
    {
        Customer customerInfo = new Customer
        {
            CustomerID = DemoData.Customers.Count,
            CustomerName = customerName,
            CountryID = countryID,
            CityID = cityID
        };
        DemoData.Customers.Add(customerInfo);
    }

    public static void UpdateCustomer(Customer customerInfo)
    {
        // First throws InvalidOperationException when no customer has the id. The stored customer
        // is changed in place rather than replaced.
        Customer customer = DemoData.Customers.First<Customer>(i => i.CustomerID == customerInfo.CustomerID);
        customer.CustomerName = customerInfo.CustomerName;
        customer.CountryID = customerInfo.CountryID;
        customer.CityID = customerInfo.CityID;
    }
    public static void UpdateCustomer(int customerID, string customerName, int countryID, int cityID)
    {
        Customer customer = DemoData.Customers.First<Customer>(i => i.CustomerID == customerID);
        customer.CustomerName = customerName;
        customer.CountryID = countryID;
        customer.CityID = cityID;
    }
    public static void DeleteCustomer(int customerID)
    {
        // Throws InvalidOperationException when the id is not present, so nothing is removed.
        Customer customer = DemoData.Customers.First<Customer>(i => i.CustomerID == customerID);
        DemoData.Customers.Remove(customer);
    }

    public static System.Collections.IEnumerable GetCountries()
    {
        return DemoData.Countries;
    }

    public static System.Collections.IEnumerable GetUnits()
    {
        DB.fun f = dortenor.ControlBase.define_db2();
        // Each unit_item row becomes one Unit, with the unit's name from a correlated subquery. If
        // that subquery finds no unit, the name is DBNull, whose text is empty.
        System.Data.DataTable dt = f.Get_Data("select unit_id,(select name from units where id=unit_id) as name,item_id from unit_item ");
        List<Unit> unit = new List<Unit>();


        foreach (System.Data.DataRow dr in dt.Rows)
        {
            Unit unit_ = new Unit();
            unit_.item_id = int.Parse(dr["item_id"].ToString());
            unit_.name = dr["name"].ToString();
            unit_.unit_id = int.Parse(dr["unit_id"].ToString());
            unit.Add(unit_);
        }

        return unit;

    }

    public static System.Collections.IEnumerable GetItems(string comp_id)
    {
        DB.fun f = dortenor.ControlBase.define_db2();
        // id is selected twice so it can be read as item_id. The barcode is coalesced to '' so
        // every Item gets text.
        System.Data.DataTable dt = f.Get_Data("select id,name,id item_id,COALESCE(barcode,'') barcode from items where comp_id='" + sql_str(comp_id) + "'");
        List<Item> cities = new List<Item>();

        foreach (System.Data.DataRow dr in dt.Rows)
        {
            Item city = new Item();
            city.item_id = int.Parse(dr["item_id"].ToString());
            city.name = dr["name"].ToString();
            city.barcode = dr["barcode"].ToString();
            cities.Add(city);
        }
        return cities;
    }
    public static System.Collections.IEnumerable GetCities(int countryID)
    {
        // countryID is used as the item id in the filter, so this returns that item's units. A
        // value of 0 returns null, not an empty list.
        if (countryID == 0) return null;
        DB.fun f = dortenor.ControlBase.define_db2();
        System.Data.DataTable dt = f.Get_Data("select unit_id,(select name from units where id=unit_id) as name,item_id from unit_item where item_id='" + countryID.ToString() + "'");
        List<Unit> cities = new List<Unit>();

        foreach (System.Data.DataRow dr in dt.Rows)
        {
            Unit city = new Unit();
            city.item_id = int.Parse(dr["item_id"].ToString());
            city.name = dr["name"].ToString();
            city.unit_id = int.Parse(dr["unit_id"].ToString());
            cities.Add(city);
        }
        return cities;


    }

    public static System.Collections.IEnumerable GetEnd_date(int item_id_, int br_id_)
    {

        // Without the session balance table this returns null, not an empty list.
        System.Data.DataTable dt = HttpContext.Current.Session["item_balance"] as System.Data.DataTable;
        if (dt != null)
        {
            // DataTable.Select expression syntax, not SQL. The item_name column is compared with
            // the numeric item id and later parsed as item_id, so it holds ids.
            System.Data.DataRow[] rows = dt.Select(String.Format("item_name={0} and br_id={1}", item_id_, br_id_));

            List<End_date> end_date1 = new List<End_date>();
            foreach (var r in rows)
            {
                // Keeps every nonzero quantity, negatives included.
                if (double.Parse(r["item_qty"].ToString()) != 0)
                {
                    End_date end_date = new End_date();
                    end_date.br_id = int.Parse(r["br_id"].ToString());
                    end_date.item_id = int.Parse(r["item_name"].ToString());
                    // A missing value in the row is DBNull rather than null, so the check on the
                    // length of its text is what turns it into "".
                    end_date.item_date = r["item_date"] == null || r["item_date"].ToString().Length == 0 ? "" : Convert.ToDateTime(r["item_date"]).ToString("yyyy-MM-dd");
                    end_date.item_qty = double.Parse(r["item_qty"].ToString());
                    end_date1.Add(end_date);
                }


            }
            return end_date1;

        }

        return null;

    }

    /// <summary>
    /// Returns eight strings by position: 0 cost or price, 1 first positive balance, 2 last
    /// purchase price, 3 the constant -1, 4 sum of nonzero balances, 5 that first row's date, 6 an
    /// HTML list of dated quantities, 7 the barcode of the item and unit. Because the positions are
    /// the contract, reordering changes what each index means. Balances are stated in the chosen
    /// unit.
    /// </summary>
    public static String[] get_qty(string item_id_, String unit_name_, String curr_name_, string tr_type_, bool is_back_, string branch_id_, string b_tr_id, String bill_date_,bool end_date_flag,string tr_id_)
    {
        DB.fun f = dortenor.ControlBase.define_db2();
        double item_cost = 0;

        //get item cost 
        if (tr_type_.Equals("11") || tr_type_.Equals("21") || tr_type_.Equals("41") || tr_type_.Equals("4") || tr_type_.Equals("3")) // for purchase bill we added cos
        {
            // Replacing the branch here also changes the branch used for the balance lookup below,
            // so type 41 reports stock from that branch.
            if (tr_type_.Equals("41"))
            {
                branch_id_ = f.get_br_id_param1("-1", HttpContext.Current.Session["comp_id"].ToString());
            }
            item_cost = f.get_item_cost2(item_id_, unit_name_, curr_name_, bill_date_, branch_id_,tr_id_);
        }
        else // for the other tr we draw the price from the item price
        {
            // Any other type takes a price, not a cost. The back-reference id is passed only when
            // is_back_ is true, otherwise "0". tr_type_ must be numeric, or int.Parse throws.
            item_cost = f.get_item_price(item_id_, curr_name_, int.Parse(tr_type_), is_back_, is_back_ ? b_tr_id : "0", int.Parse(tr_type_), unit_name_);

        }
        // The rounding digits come from configuration and apply to every figure returned.
        // Math.Round throws unless the value is between 0 and 15.
        int round_ = DB.fun.get_web_conf2("round");
        item_cost = Math.Round(double.Parse(item_cost.ToString()), round_);
        double item_balance = 0;
        double item_balance_all = 0;
        string end_date_ = "";
        string yy = "";
        // u_val_ is how many base units one unit_name_ holds, and the quantities below are divided
        // by it. With 24 in stock and u_val 12, the balance is 2. A u_val of 0 makes the balances
        // infinite.
        double u_val_ = double.Parse(f.excute_query("select a.u_val from unit_item a,units b where a.unit_id=b.id  and a.item_id='" + sql_str(item_id_) + "' and b.name='" + sql_str(unit_name_) + "' "));


        //get item balance 
        System.Data.DataTable dt = HttpContext.Current.Session["item_balance"] as System.Data.DataTable;
        if (dt != null)
        {
            System.Data.DataRow[] rows = null;
            // Rows come in the table's own order, and the first with a positive quantity wins, so
            // which dated batch is reported depends on that order.
            rows = dt.Select(String.Format("item_name={0} and br_id={1}", item_id_, branch_id_));
            foreach (var r in rows)
            {
                if (double.Parse(r["item_qty"].ToString()) > 0)
                {


                    item_balance = double.Parse(r["item_qty"].ToString()) /  u_val_;
                    item_balance = Math.Round(double.Parse(item_balance.ToString()),round_);

                    // Without end_date_flag the date stays empty, but the balance is still set.
                    if(!end_date_flag)break;

                    end_date_ = r["item_date"] == null || r["item_date"].ToString().Length == 0 ? "" : Convert.ToDateTime(r["item_date"]).ToString("yyyy-MM-dd");

                    break;
                }


            }

             // A second pass over the same rows sums every nonzero quantity and rounds the running
             // total after each addition. With round 2 and u_val 12, quantities 5 and 7 give 0.42,
             // then 0.42+0.5833 rounds to 1.00.
             rows = dt.Select(String.Format("item_name={0} and br_id={1}", item_id_, branch_id_));
             foreach (var r in rows)
             {
                 if (double.Parse(r["item_qty"].ToString()) !=0)
                 {
                     item_balance_all+=double.Parse(r["item_qty"].ToString()) / u_val_;

                     item_balance_all = Math.Round(double.Parse(item_balance_all.ToString()), round_);
                     // Appends HTML such as <br />(date)qty for each row, using the raw date text
                     // and quantity without unit conversion or formatting.
                     if(end_date_flag)
                     yy=yy+"<br />"+"("+r["item_date"].ToString()+")"+r["item_qty"].ToString();
                 }


             }




        }

        // the last price for the purchase bill (type=2)
        double item_last_price = 0;
        // Priced as type 2 whatever tr_type_ is, so a sales line also gets the last purchase
        // price.
        item_last_price = f.get_item_price(item_id_, curr_name_, int.Parse("2"), is_back_, is_back_ ? b_tr_id : "0", int.Parse("2"), unit_name_);
        item_last_price = Math.Round(double.Parse(item_last_price.ToString()), round_);


        double item_cost2 = -1;


        // The barcode belongs to the item and unit pair, so each unit of an item can have its own.
        string barcode_ = f.excute_query("select COALESCE(a.barcode,'') barcode from unit_item a,units b  where a.unit_id=b.id and a.item_id='" + sql_str(item_id_) + "' and b.name='" + sql_str(unit_name_) + "'");


        return new string[] { item_cost.ToString(), item_balance.ToString(), item_last_price.ToString(), item_cost2.ToString(), item_balance_all.ToString(), end_date_,yy,barcode_ };

    }


    /// <summary>
    /// Same balance logic as get_qty, but a cost is filled only for type 4, from the item alone,
    /// and any other type returns 0. The positions differ: 0 cost, 1 first positive balance, 2 sum,
    /// 3 date, 4 dated list, 5 barcode.
    /// </summary>
    public static String[] get_qty2(string item_id_, String unit_name_, String curr_name_, string tr_type_, bool is_back_, string branch_id_, string b_tr_id, String item_date_,bool end_date_flag)
    {
        DB.fun f = dortenor.ControlBase.define_db2();
        double item_cost = 0;

       

        //get item cost 
        if (tr_type_.Equals("4"))
        {

            item_cost = f.get_item_cost(item_id_);


        }

        int round_ = DB.fun.get_web_conf2("round");
        item_cost = Math.Round(double.Parse(item_cost.ToString()), round_);
        double item_balance = 0;
        double item_balance_all = 0;
        string end_date_ = "";
        string yy="";
        double u_val_ = double.Parse(f.excute_query("select a.u_val from unit_item a,units b where a.unit_id=b.id  and a.item_id='" + sql_str(item_id_) + "' and b.name='" + sql_str(unit_name_) + "' "));


        //get item balance 
        System.Data.DataTable dt = HttpContext.Current.Session["item_balance"] as System.Data.DataTable;
        System.Data.DataRow[] rows = null;
        // A missing session table gives an empty row array rather than null, so both passes run
        // and leave the balances at zero.
        rows = dt == null ? new System.Data.DataRow[0] : dt.Select(String.Format("item_name={0} and br_id={1}", item_id_, branch_id_));
        rows = dt == null ? new System.Data.DataRow[0] : dt.Select(String.Format("item_name={0} and br_id={1}", item_id_, branch_id_));

        foreach (var r in rows)
        {
            if (double.Parse(r["item_qty"].ToString()) > 0)
            {


                item_balance = double.Parse(r["item_qty"].ToString()) / u_val_;
                item_balance = Math.Round(double.Parse(item_balance.ToString()), round_);
                if (!end_date_flag) break;
                end_date_ = r["item_date"] == null || r["item_date"].ToString().Length == 0 ? "" : Convert.ToDateTime(r["item_date"]).ToString("yyyy-MM-dd");
               

                break;
            }


        }

        rows = dt == null ? new System.Data.DataRow[0] : dt.Select(String.Format("item_name={0} and br_id={1}", item_id_, branch_id_));
        foreach (var r in rows)
        {
            if (double.Parse(r["item_qty"].ToString()) != 0 )
            {


                item_balance_all += double.Parse(r["item_qty"].ToString()) / u_val_;
                item_balance_all = Math.Round(double.Parse(item_balance_all.ToString()), round_);
                                 if(end_date_flag)
                yy=yy+"<br/>("+r["item_date"].ToString()+")"+r["item_qty"].ToString();

            }


        }

        string barcode_ = f.excute_query("select COALESCE(a.barcode,'') barcode from unit_item a,units b  where a.unit_id=b.id and a.item_id='" + sql_str(item_id_) + "' and b.name='" + sql_str(unit_name_) + "'");
        return new string[] { item_cost.ToString(), item_balance.ToString(), item_balance_all.ToString(), end_date_,yy ,barcode_};

    }


    /// <summary>
    /// Returns null for an empty name or type, or when the insert affects no rows. Otherwise it
    /// returns the id array looked up by name within the session's company. item_type_ is stored as
    /// the parent account, and {1} and {2} appear twice, so the same values feed both the columns
    /// and the get_acc_no call that numbers the account.
    /// </summary>
    public static String[] add_account(string item_name_, string item_type_, DB.fun f)
    {
        if (item_name_ == null || item_name_.Length == 0 || item_type_ == null || item_type_.Length == 0)
        {
            return null;
        }
        object[] o = { sql_str(item_name_), sql_str(item_type_), HttpContext.Current.Session["comp_id"].ToString() };
        string sql = string.Format(@"insert into customers(name,acc_p_id,comp_id,acc_no) values('{0}','{1}','{2}',
get_acc_no('{1}', {2}))", o);
        int o_ = (f.excute_query_update_del(sql));
        if (o_ > 0)
        {
        return f.get_account_id(item_name_, o[2].ToString());
        }
        return null;

    }

    /// <summary>
    /// abs and ::numeric make the stored price non-negative, so -1.5 is stored as 1.5. The currency
    /// is resolved by name through a subquery, so an unknown name yields a null curr_id. The single
    /// returned element is the inserted row count.
    /// </summary>
    public static String[] add_curr_price(string curr_name_, string curr_price_date_, string curr_price_value, DB.fun f)
    {
        if (curr_name_ == null || curr_name_.Length == 0 || curr_price_date_ == null || curr_price_date_.Length == 0 || curr_price_value == null || curr_price_value.Length == 0)
        {
            return null;
        }



        object[] o = { sql_str(curr_name_), sql_str(curr_price_date_), sql_str(curr_price_value) };
        string sql = string.Format(
@"insert into currency_price(curr_id,f_date,price)
values((select id from currency where name='{0}'),'{1}',abs('{2}'::numeric))", o);
        int o_ = (f.excute_query_update_del(sql));
       string o1=f.excute_query("update tr_p_temps set curr_id=curr_id,p_curr_id=p_curr_id where (curr_id!=0 or p_curr_id!=0) ;");
        if (o_ > 0)
        {
            return new string[] { o_.ToString()};
        }
        return null;

    }

    /// <summary>
    /// The new item's o_br_id is the company's lowest non-negative branch id, or null if the
    /// company has none. The result is the id array found by name within the session's company.
    /// </summary>
    public static String[] add_item(string item_name_, string item_type_, DB.fun f)
    {
        if (item_name_ == null || item_name_.Length == 0 || item_type_ == null || item_type_.Length == 0)
        {
            return null;
        }


        object[] o = { sql_str(item_name_), sql_str(item_type_), HttpContext.Current.Session["comp_id"].ToString() };
        string sql = string.Format(
@"insert into items(name,item_type_id,comp_id,o_br_id) values('{0}','{1}','{2}'
,(select id from branches where comp_id='{2}' and id>=0 order by id limit 1))", o);
        int o_ = (f.excute_query_update_del(sql));
        if (o_ > 0)
        {
            return f.get_item_id2(item_name_, o[2].ToString());
        }
        return null;

    }


    /// <summary>
    /// Rewrites discount and second cost on every temp line of the session's user. With discount
    /// type 0 the whole _discount goes to each line's get_disc_value call; with any other type it
    /// is first split evenly by line count, so 30 over 3 lines gives 10 per line. _cost2 is always
    /// split that way and passed as type 1. Both are made non-negative, and null counts as 0.
    /// Returns the updated row count.
    /// </summary>
    public static String[] update_total(string _discount, string _cost2,string _curr,string _disc_type)
    {
        DB.fun f = dortenor.ControlBase.define_db2();
        string sql = "";
      double _discount_=    Math.Abs(double.Parse(_discount==null?"0":_discount));
      double _cost2_ = Math.Abs(double.Parse(_cost2 == null ? "0" : _cost2));

        sql = string.Format(
@"update items_temp set  curr_id='" + sql_str(_curr) + "',discount_id='"+ sql_str(_disc_type) +"'," +
            "d_val=" +
            (_disc_type=="0"? "get_disc_value('"+ sql_str(_disc_type) +"', " + _discount_.ToString() + ", (qty * price * u_val)::numeric)"
            : "get_disc_value('"+sql_str(_disc_type)+"', " + _discount_.ToString() + "/(select count(*)::numeric from items_temp where session_id='{0}' and user_id={1}), (qty * price * u_val)::numeric)")
            +
            ",u_cost2=get_disc_value(1, " + _cost2_.ToString() + "/(select count(*)::numeric from items_temp where session_id='{0}' and user_id={1}), (qty * price * u_val)::numeric)" +
            "   where session_id='{0}' and user_id={1}", HttpContext.Current.Session["session_id"],
        HttpContext.Current.Session["user_id"]);


        string o1 = "0";
        o1 = (f.excute_query_update_del(sql)).ToString();
        return new string[] { o1 };
    }


    public static String[] update_doc_total(bool new_p_id, string _tr_type, string _date, string _curr, string _fund_name, string _tr_id)
    {
        DB.fun f = dortenor.ControlBase.define_db2();

        string in__ = "0";
        // in__ is -1 for type 5 and 1 for every other type; a non-numeric _tr_type throws here.
        if (int.Parse(_tr_type) == 5)
        {

            in__="-1";
        }
        else
        {
            in__ = "1";
        }

        string sql="";
         // Existing document: only temp rows already carrying p_id=_tr_id are touched. The date
         // goes into both p_date and date_, both currency prices and curr_mod reset to 0, and
         // cash_id is found by fund name within the session's company.
         if(!new_p_id)
          {  
        sql = string.Format(
"update tr_p_temps set curr_price=0,p_date=date('" + sql_str(_date) + "')," +
" date_=date('" + sql_str(_date) + "')," +
" p_curr_id='" + sql_str(_curr) + "',p_curr_price=0,curr_mod=0,cash_id=(select id from customers where name='" + sql_str(_fund_name) + "'  and comp_id='"+sql_str(HttpContext.Current.Session["comp_id"]?.ToString())+"') " +
"  where p_id='" + sql_str(_tr_id) + "' and session_id='{0}' and user_id={1}", HttpContext.Current.Session["session_id"],
    HttpContext.Current.Session["user_id"]);
        }
else
      {
          

        // New document: every temp row of the session's user is stamped with _tr_id as p_id,
        // together with the type and in__, plus the same date, currency and cash changes.
        sql = string.Format(
"update tr_p_temps set curr_price=0,p_date=date('" + sql_str(_date) + "')," +
" date_=date('" + sql_str(_date) + "')," +
" p_curr_id='" + sql_str(_curr) + "',p_curr_price=0,curr_mod=0,cash_id=(select id from customers where name='" + sql_str(_fund_name) + "'  and comp_id='" + sql_str(HttpContext.Current.Session["comp_id"]?.ToString()) + "') " +
", p_id='" + sql_str(_tr_id) + "',tr_type="+_tr_type+",in_=" + in__ + " where session_id='{0}' and user_id={1}", HttpContext.Current.Session["session_id"],
    HttpContext.Current.Session["user_id"]);
      }

        string o1 = "0";
        // The single returned element is the number of rows updated.
        o1 = (f.excute_query_update_del(sql)).ToString();
        return new string[] { o1 };
    }


}


// Demo data class

public class Customer
{
    public int CustomerID { get; set; }
    public string CustomerName { get; set; }
    public int CountryID { get; set; }
    public int CityID { get; set; }
}

public class Country
{
    public int CountryID { get; set; }
    public string CountryName { get; set; }
}

// In a namespace of its own: a global Unit hides System.Web.UI.WebControls.Unit from the generated VB pages.
namespace DataProviderModels
{
public class Unit
{
    public int unit_id { get; set; }
    public String name { get; set; }
    public int item_id { get; set; }
}


}

/// <summary>
/// Filled by GetItems, where barcode is '' when the item has none.
/// </summary>
public class Item
{
    public int item_id { get; set; }
    public String name { get; set; }
    public string barcode { get; set; }
}
