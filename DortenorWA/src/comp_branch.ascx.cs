using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Web;
using DevExpress.Web.Data;
using DevExpress.Web.Bootstrap;

// Companies and branches (tab of /pages/users.aspx). Its generated class is
// DortenorWAuserControls/src/comp_branch.ascx.vb (not in the first commit).
public partial class userControls_comp_branch : dortenor.ControlBase
{
    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
    }

    protected void grid_br_InitNewRow(object sender, ASPxDataInitNewRowEventArgs e)
    {
        if (Session["comp_id"] != null)
            e.NewValues["comp_id"] = int.Parse(Session["comp_id"].ToString());
    }

    protected void grid_RowValidating(object sender, ASPxDataValidationEventArgs e)
    {
        BootstrapGridView gv = (BootstrapGridView)sender;
        if (e.NewValues["name"] == null || e.NewValues["name"].ToString().Trim().Length == 0)
            e.Errors[gv.Columns["name"]] = "أدخل الإسم";
        if (gv == grid_br && (e.NewValues["comp_id"] == null || e.NewValues["comp_id"].ToString().Length == 0))
            e.Errors[gv.Columns["comp_id"]] = "اختر الشركة";
    }

    protected void grid_comp_RowInserted(object sender, ASPxDataInsertedEventArgs e)
    {
        // A new company gets the fixed accounts every company has (cash -3, bank -20, cost of goods
        // sold -24, profit and loss -14), copied from the first company.
        define_db().excute_query_update_del(@"insert into customers(id,name,acc_p_id,acc_no,comp_id)
select t.id,t.name,t.acc_p_id,t.acc_no,c.id from companies c
cross join (select * from customers where id<0 and comp_id=(select min(id) from companies)) t
where not exists(select 1 from customers x where x.id=t.id and x.comp_id=c.id)");
    }
}
