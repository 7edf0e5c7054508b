<%@ control language="vb" autoeventwireup="true" codebehind="opening_list.ascx.vb" inherits="userControls_opening_list" %>
<%@ Register assembly="DevExpress.Web.Bootstrap.v22.2, Version=22.2.4.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a" namespace="DevExpress.Web.Bootstrap" tagprefix="dx" %>
<%@ Register assembly="DevExpress.Web.v22.2, Version=22.2.4.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a" namespace="DevExpress.Web" tagprefix="dx" %>
<%@ Register assembly="DevExpress.Printing.v22.2.Core, Version=22.2.4.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a" namespace="DevExpress.XtraPrinting" tagprefix="dx" %>

<div class="small_container">
    <div class="container">
        <div class="row mw-100">

<dx:BootstrapGridView ID="ASPxGridView1" runat="server" DataSourceID="SqlDataSource1" ClientInstanceName="ASPxGridView1" KeyFieldName="id" AutoGenerateColumns="False"
        OnToolbarItemClick="Grid_ToolbarItemClick" OnCustomCallback="ASPxGridView1_CustomCallback" OnCustomColumnDisplayText="ASPxGridView1_CustomColumnDisplayText">
        <SettingsBehavior AllowFocusedRow="True" EnableRowHotTrack="True" ConfirmDelete="True" />
        <Settings ShowHeaderFilterButton="false" />
        <SettingsBehavior SortMode="DisplayText" AutoExpandAllGroups="true" />
        <SettingsDataSecurity AllowInsert="True" AllowDelete="True" AllowEdit="True" />
        <Columns>
            <dx:BootstrapGridViewBandColumn Caption="رصيد إفتتاحي" VisibleIndex="0">
                <CssClasses HeaderCell="text-center text-bold" />
                <Columns>
                    <dx:BootstrapGridViewTextColumn FieldName="id" ReadOnly="True" VisibleIndex="0" Visible="false">
                        <SettingsEditForm Visible="False" />
                    </dx:BootstrapGridViewTextColumn>
                    <dx:BootstrapGridViewTextColumn FieldName="b_id" ReadOnly="True" VisibleIndex="1" Visible="false">
                        <SettingsEditForm Visible="False" />
                    </dx:BootstrapGridViewTextColumn>
                    <dx:BootstrapGridViewTextColumn FieldName="cus_name" ReadOnly="True" VisibleIndex="2" Caption="إسم الحساب">
                    </dx:BootstrapGridViewTextColumn>
                    <dx:BootstrapGridViewDateColumn Caption="التاريخ" FieldName="date_" ReadOnly="True" VisibleIndex="3">
                        <PropertiesDateEdit DisplayFormatString="dd/MM/yyyy">
                        </PropertiesDateEdit>
                    </dx:BootstrapGridViewDateColumn>
                    <dx:BootstrapGridViewTextColumn FieldName="cr_amount" ReadOnly="True" VisibleIndex="4" Caption="مدين">
                    </dx:BootstrapGridViewTextColumn>
                    <dx:BootstrapGridViewTextColumn Caption="دائن" FieldName="db_amount" ReadOnly="True" VisibleIndex="5">
                    </dx:BootstrapGridViewTextColumn>
                    <dx:BootstrapGridViewTextColumn Caption="التفاصيل" FieldName="remarks" ReadOnly="True" VisibleIndex="7">
                    </dx:BootstrapGridViewTextColumn>
                    <dx:BootstrapGridViewTextColumn Caption="الحساب2" FieldName="fund_name" ReadOnly="True" VisibleIndex="8">
                    </dx:BootstrapGridViewTextColumn>
                    <dx:BootstrapGridViewTextColumn Caption="العملة" FieldName="curr_name" ReadOnly="True" VisibleIndex="6">
                    </dx:BootstrapGridViewTextColumn>
                    <dx:BootstrapGridViewTextColumn Caption="مركز التكلفة" FieldName="cc_name" ReadOnly="True" VisibleIndex="9">
                    </dx:BootstrapGridViewTextColumn>
                </Columns>
            </dx:BootstrapGridViewBandColumn>
        </Columns>
        <Toolbars>
            <dx:BootstrapGridViewToolbar Name="toolbar" Position="Top" ShowInsidePanel="true">
                <Items>
                    <dx:BootstrapGridViewToolbarItem Name="New" Text="إضافة" BeginGroup="True"/>
                    <dx:BootstrapGridViewToolbarItem Name="Edit" Text="تعديل" Command="Edit" BeginGroup="True"/>
                    <dx:BootstrapGridViewToolbarItem Command="Delete" Name="Delete" Text="حذف" BeginGroup="True"/>
                    <dx:BootstrapGridViewToolbarItem Command="Refresh" BeginGroup="True" Name="Print" Text="طباعة" Visible="false"/>
                    <dx:BootstrapGridViewToolbarItem BeginGroup="True">
                        <Template>
									<dx:BootstrapButtonEdit runat="server" ID="tbToolbarSearch" NullText="بحث ..." ClearButton-DisplayMode="OnHover">
                                <ClientSideEvents ButtonClick="function(s,e) { search(e); }"/>
                                <Buttons>
                                    <dx:BootstrapEditButton IconCssClass="fa fa-search text-dark" ButtonCssClass="bg-light border-0 p-1" Visible="false" />
                                </Buttons>
                            </dx:BootstrapButtonEdit>


								</Template>
                    </dx:BootstrapGridViewToolbarItem>
                    <dx:BootstrapGridViewToolbarItem Command="Custom" Text="PDF" Name="ExportToPDF" BeginGroup="True"/>
                    <dx:BootstrapGridViewToolbarItem Command="Custom" Text="Excel" BeginGroup="True" Name="ExportToXLSX"/>
                </Items>
            </dx:BootstrapGridViewToolbar>
        </Toolbars>
        <SettingsSearchPanel CustomEditorID="tbToolbarSearch" />
        <Settings ShowHeaderFilterButton="true" />
        <SettingsBehavior AllowFocusedRow="True" ConfirmDelete="True" />
        <ClientSideEvents ToolbarItemClick="OnToolbarItemClick" RowDblClick="function(s, e) {
ASPxGridView1.PerformCallback(1);	
}" EndCallback="function(s, e) {
           if (s.cp_redirect) {  
        window.open(s.cp_redirect_url, '_blank');  
        delete (s.cp_redirect);  
    }

}"/>
    </dx:BootstrapGridView>
    <dx:ASPxGridViewExporter ID="Exporter" runat="server" GridViewID="ASPxGridView1">
        </dx:ASPxGridViewExporter>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server"
        SelectCommand="select a.id, b.id b_id,b.name cus_name,a.date_,
(case when a.cus_id=b.id then a.out else 0 end) cr_amount,
(case when a.t_cus_id=b.id then a.out else 0 end) db_amount
,a.remarks,
(select name from customers where id=a.fund_id and comp_id=d.id) fund_name,
c.name curr_name,(select aa.name from cc_customers aa where aa.id=a.cc_cus_id ) cc_name
from transactions a,customers b,currency c,companies d 
where (a.cus_id=b.id or a.t_cus_id=b.id)
and b.id!=a.fund_id
and b.comp_id=d.id and a.comp_id=d.id
and a.bill_id=-1
and a.curr_id=c.id
and d.id=@comp_id 
and check_user(a.r_user_id,@user_id)
order by a.date_ desc,a.id desc" DeleteCommand="delete from transactions where id=@id and comp_id=@comp_id and check_user(r_user_id,@user_id)" ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>">
        <SelectParameters>
            <asp:SessionParameter Name="comp_id" SessionField="comp_id" DefaultValue="-1" Type="Int32" />
            <asp:SessionParameter Name="user_id" SessionField="user_id" DefaultValue="-1" Type="Int32" />
        </SelectParameters>
        <DeleteParameters>
            <asp:Parameter Name="id" />
            <asp:SessionParameter Name="comp_id" SessionField="comp_id" DefaultValue="-1" Type="Int32" />
            <asp:SessionParameter Name="user_id" SessionField="user_id" DefaultValue="-1" Type="Int32" />
        </DeleteParameters>
    </asp:SqlDataSource>

</div>
        </div>
    </div>
