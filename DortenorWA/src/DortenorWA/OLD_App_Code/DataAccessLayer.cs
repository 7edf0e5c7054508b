/*
 * Reads lookup lists and bill data for the web forms. Every method gets a DB.fun from
 * dortenor.ControlBase.define_db2(), builds one SQL string with values interpolated into it and
 * returns the resulting DataTable, except GetItems_asyncX, which copies the rows into items_
 * objects. Several methods take the company, user, session or rounding values from the ASP.NET
 * session instead of parameters and substitute a default when a key is absent. Those methods need
 * a request whose HttpContext.Current and session are available. Aliases such as item_id,
 * curr_name or br_id repeat id under another name, so each caller finds the column name it reads.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Web;
using System.Threading.Tasks;

namespace DortenorWA.OLD_App_Code
{
    /// <summary>
    /// One item row as built by GetItems_asyncX; item_id always equals id, since the query selects
    /// id under both names.
    /// </summary>
    public class items_
    {
        public items_()
        {

        }
        public int id         {get; set;}
        public string name    {get; set;}
        public int item_id    {get; set;}
        public string barcode {get; set;}
    }
public class DataAccessLayer
    {
        /// <summary>
        /// Runs the same active-items query as GetItems_async for one company, ordered by name;
        /// int.Parse throws if id comes back null or non-numeric, while barcode is already
        /// COALESCEd to an empty string in SQL.
        /// </summary>
        public async Task<List<items_>> GetItems_asyncX(int comp_id)
        {
            var result = new List<items_>(); 

            DB.fun __DB__ = dortenor.ControlBase.define_db2();
            System.Data.DataTable dt = await __DB__.Get_Data_async($@"select id,name as name,id item_id,COALESCE(barcode,'') barcode
from items where comp_id={comp_id} and is_active=1 order by name");
            


            foreach (System.Data.DataRow r in dt.Rows)
            {
                result.Add(new items_()
                {
                    id = int.Parse(r["id"].ToString())
                    , name    = r["name"].ToString()
                    , item_id = int.Parse(r["item_id"].ToString())
                    , barcode = r["barcode"].ToString()
                });

            }
            return result;
        }

        /// <summary>
        /// Synchronous form of GetItems_async: same SQL, blocking call to Get_Data.
        /// </summary>
        public System.Data.DataTable GetItems(int comp_id)
        {

            DB.fun __DB__ = dortenor.ControlBase.define_db2(); 
            System.Data.DataTable dt =  __DB__.Get_Data($@"select id,name as name,id item_id,COALESCE(barcode,'') barcode
from items where comp_id={comp_id} and is_active=1 order by name");
            return dt;

        }
        public async Task<System.Data.DataTable> GetItems_async(int comp_id)
        {

            DB.fun __DB__ = dortenor.ControlBase.define_db2();
            System.Data.DataTable dt = await __DB__.Get_Data_async($@"select id,name as name,id item_id,COALESCE(barcode,'') barcode
from items where comp_id={comp_id} and is_active=1 order by name");
            return dt;

        }

        /// <summary>
        /// Active cc_customers rows of one company ordered by name; cc_cus_id repeats id.
        /// </summary>
        public async Task<System.Data.DataTable> GetCC_Accounts_async(int comp_id)
        {

            DB.fun __DB__ = dortenor.ControlBase.define_db2();
            System.Data.DataTable dt = await __DB__.Get_Data_async($@"select id,name ,id cc_cus_id from cc_customers where comp_id={comp_id} and is_active=1 order by name");
            return dt;

        }

        public async Task<System.Data.DataTable> GetItemType_async()
        {
            // A missing comp_id session key means company 0; a present but non-numeric value makes
            // int.Parse throw.
            int comp_id = System.Web.HttpContext.Current.Session["comp_id"] == null ? 0 : int.Parse(System.Web.HttpContext.Current.Session["comp_id"].ToString());

            DB.fun __DB__ = dortenor.ControlBase.define_db2();

            System.Data.DataTable dt = await __DB__.Get_Data_async($@"select id,name from item_type where comp_id={comp_id} order by name");
            return dt;
        }
        public async Task<System.Data.DataTable> GetBillCurr_async(string bill_id)
        {
            int comp_id = System.Web.HttpContext.Current.Session["comp_id"] == null ? 0 : int.Parse(System.Web.HttpContext.Current.Session["comp_id"].ToString());
            int user_id = System.Web.HttpContext.Current.Session["user_id"] == null ? 0 : int.Parse(System.Web.HttpContext.Current.Session["user_id"].ToString());
            // Only a value that parses as a long reaches the SQL; anything else, including null or
            // "12a", becomes -1.
            bill_id = long.TryParse(bill_id, out long bill_no) ? bill_no.ToString() : "-1";

            DB.fun __DB__ = dortenor.ControlBase.define_db2();
            // Returns the currency and price of one bill of the session user, joined to the
            // currency name, skipping bills whose curr_id is not positive; order by 1 sorts on the
            // first column, curr_id, descending.
            System.Data.DataTable dt = await __DB__.Get_Data_async($@"select  a.curr_id as id,b.name  
          ,a.curr_price price from bills a,currency b 
                         where a.id={bill_id} and a.curr_id=b.id and a.curr_id>0
                    and user_id={user_id} 
                         order by 1 desc");
            return dt;
        }

        public async Task<System.Data.DataTable> GetBill_gv_async()
        {
            int user_id = System.Web.HttpContext.Current.Session["user_id"] == null ? 0 : int.Parse(System.Web.HttpContext.Current.Session["user_id"].ToString());
            // The session id defaults to -1 when the key is absent and is compared against
            // items_temp.session_id together with the user.
            string session_id = System.Web.HttpContext.Current.Session["session_id"] == null ? "-1" : System.Web.HttpContext.Current.Session["session_id"].ToString();
            int round_ = System.Web.HttpContext.Current.Session["round_"] == null ? 0 : int.Parse(System.Web.HttpContext.Current.Session["round_"].ToString());
            DB.fun __DB__ = dortenor.ControlBase.define_db2();
            // Lists the temporary bill lines of this user and session, rounded to round_ decimals
            // (0 when the key is absent). item_price is price times unit value u_val and
            // item_total also multiplies by qty: qty 2, price 5, u_val 12, round_ 2 give
            // item_price 60 and item_total 120. Unit name and barcode come from subqueries, every
            // row gets selected = 1, and item_date is e_date as text or an empty string.
            System.Data.DataTable dt = await __DB__.Get_Data_async($@"select a.no_ id,a.item_id,round(a.qty,{round_}) qty
				,round(a.price,{round_}) price,
round(a.price*a.u_val,{round_}) item_price,
round(a.qty*a.price*a.u_val,{round_}) item_total,
(select name from units where id=a.unit_id) unit_id,
(select barcode from unit_item  where item_id=a.item_id and unit_id=a.unit_id) barcode,
        a.u_val,a.tax_id,round(a.tax_type_id*a.t_val,{round_}) t_val
				,a.remark,
        a.discount_id,round(a.d_val,{round_}) d_val,
c.id curr_name,c.name curr,1 selected,a.e_date,COALESCE(a.e_date::text,'') item_date,
				round(a.u_cost2,{round_}) u_cost2
from items_temp a,currency c
where  a.curr_id=c.id
and a.user_id={user_id} and a.session_id={session_id} 
 order by a.no_ ");


            return dt;
        }

        public async Task<System.Data.DataTable> GetCurr_async()
        {
            DB.fun __DB__ = dortenor.ControlBase.define_db2();
            // Every currency ordered by id, with id also exposed as curr_name and curr.
            System.Data.DataTable dt = await __DB__.Get_Data_async($@"select id,name,id curr_name,id curr from currency order by id");
            return dt;

        }
        public async Task<System.Data.DataTable> GetBillType_async()
        {
            DB.fun __DB__ = dortenor.ControlBase.define_db2();
            // Only bill types 1 and 2 are returned, with all their columns.
            System.Data.DataTable dt = await __DB__.Get_Data_async($@"select * from bill_type where id in (1,2)");
            return dt;

        }
        public async Task<System.Data.DataTable> GetTax_async()
        {
            DB.fun __DB__ = dortenor.ControlBase.define_db2();
            // Active taxes ordered by id; tax_id repeats id.
            System.Data.DataTable dt = await __DB__.Get_Data_async($@"select id,name,id tax_id from tax where is_active=1 order by id");
            return dt;
        }

        public async Task<System.Data.DataTable> GetBranches_async()
        {
            int comp_id = System.Web.HttpContext.Current.Session["comp_id"] == null ? 0 : int.Parse(System.Web.HttpContext.Current.Session["comp_id"].ToString());

            DB.fun __DB__ = dortenor.ControlBase.define_db2();
            // Active branches of the session company; br_id repeats id.
            System.Data.DataTable dt = await __DB__.Get_Data_async($@"select id,name ,id br_id from branches where comp_id={comp_id} and is_active=1 order by id");
            return dt;
        }

        public async Task<System.Data.DataTable> GetAccounts_async(string fund_name)
        {
            int comp_id = System.Web.HttpContext.Current.Session["comp_id"] == null ? 0 : int.Parse(System.Web.HttpContext.Current.Session["comp_id"].ToString());
            // Doubling single quotes keeps a fund name containing an apostrophe inside the SQL
            // string literal; the customer with exactly that name is left out, and cus_name
            // repeats id.
            fund_name = fund_name?.Replace("'", "''");

            DB.fun __DB__ = dortenor.ControlBase.define_db2();
            System.Data.DataTable dt = await __DB__.Get_Data_async($@"select id,name,id cus_name,acc_no,gsm
from customers 
where comp_id={comp_id}
and name!='{fund_name}' order by name");
            return dt;
        }

        public async Task<System.Data.DataTable> GetBill_formLayout_async(string session_tr_name)
        {
            int comp_id = System.Web.HttpContext.Current.Session["comp_id"] == null ? 0 : int.Parse(System.Web.HttpContext.Current.Session["comp_id"].ToString());
            // The bill id is read from the session key session_tr_name (default -1), and the
            // bill's tr_type must equal the session tr_type (default 0).
            int session_tr_name_ = System.Web.HttpContext.Current.Session["session_tr_name"] == null ? -1 : int.Parse(System.Web.HttpContext.Current.Session["session_tr_name"].ToString());
            int tr_type = System.Web.HttpContext.Current.Session["tr_type"] == null ? 0 : int.Parse(System.Web.HttpContext.Current.Session["tr_type"].ToString());

            DB.fun __DB__ = dortenor.ControlBase.define_db2();

            // Loads one bill of the session company with its currency. b_id is the customer id as
            // text when that customer exists in the same company, otherwise param2, and cus_name
            // is cus_id as text or param2. fund_name is the name of the customer whose id is
            // cash_id, and p_id and p_ref_no repeat id and bill_no2.
            System.Data.DataTable dt = await __DB__.Get_Data_async($@"select a.id id, COALESCE((select id::text from customers 
        where id=a.cus_id and comp_id=a.comp_id),a.param2)
        b_id,a.date_,a.due_date,a.amount,
  a.d_amount,a.d_val
        ,a.tax_amount,a.remarks,a.cash_id,
(select name from customers where id=a.cash_id and comp_id=d.id) fund_name,
c.name curr_name,a.bill_no2,a.bill_no2 p_ref_no,a.tr_type,a.is_back,a.bill_type,c.id curr,a.id p_id,
        a.br_id,a.cus_id,COALESCE(a.cus_id::text,a.param2) cus_name,a.discount_id,a.cc_cus_id
				,a.cost2,a.cost_id,a.paid_amount
from bills a,currency c,companies d 
where  a.comp_id=d.id
and a.curr_id=c.id
and d.id={comp_id} and a.id={session_tr_name_} and a.tr_type={tr_type}");
            return dt;
        }
    }
}
