<%@ Control Language="VB" AutoEventWireup="false" CodeFile="adj2_list.ascx.vb" Inherits="userControls_adj2_list" %>

<%@ Register assembly="DevExpress.Web.v22.2" namespace="DevExpress.Web" tagprefix="dx" %>

<%@ Register assembly="DevExpress.Web.Bootstrap.v22.2, Version=22.2.6.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a" namespace="DevExpress.Web.Bootstrap" tagprefix="dx" %>

    <div class="row p-2">
        <div class="col-12">
            <div class="card">
                <div class="card-body">

<dx:BootstrapGridView ID="ASPxGridView1" runat="server" AutoGenerateColumns="False" DataSourceID="SqlDataSource1" KeyFieldName="id;tr_type" OnCustomColumnDisplayText="ASPxGridView1_CustomColumnDisplayText"
        ClientInstanceName ="ASPxGridView1" 
        OnToolbarItemClick="Grid_ToolbarItemClick" OnCustomCallback="ASPxGridView1_CustomCallback" OnRowDeleting="ASPxGridView1_RowDeleting" OnCustomSummaryCalculate="ASPxGridView1_CustomSummaryCalculate">
     <Settings ShowFooter="true" />
        <SettingsAdaptivity AdaptivityMode="HideDataCells" AllowOnlyOneAdaptiveDetailExpanded="true" />
        <Columns>
            <dx:BootstrapGridViewBandColumn Caption="صرف وتوريد مخزني" VisibleIndex="0">
                            <CssClasses HeaderCell="text-center text-bold"/>
                <Columns>
                    <dx:BootstrapGridViewTextColumn FieldName="id" VisibleIndex="0" Visible="False">
                    </dx:BootstrapGridViewTextColumn>
                    <dx:BootstrapGridViewDateColumn Caption="التاريخ" FieldName="date_" VisibleIndex="2">
                        <PropertiesDateEdit DisplayFormatString="dd/MM/yyyy">
                        </PropertiesDateEdit>
                    </dx:BootstrapGridViewDateColumn>
                    <dx:BootstrapGridViewTextColumn Caption="إجمالي التكلفة" FieldName="amount" VisibleIndex="8" ReadOnly="True">
                    </dx:BootstrapGridViewTextColumn>
                    <dx:BootstrapGridViewTextColumn Caption="الفرع" FieldName="br_name" VisibleIndex="3">
                    </dx:BootstrapGridViewTextColumn>
                    <dx:BootstrapGridViewTextColumn Caption="الإسم" FieldName="cus_name" VisibleIndex="3">
                    </dx:BootstrapGridViewTextColumn>
                    <dx:BootstrapGridViewTextColumn Caption="الرقم" FieldName="bill_no2" VisibleIndex="1">
                    </dx:BootstrapGridViewTextColumn>
                    <dx:BootstrapGridViewTextColumn Caption="نوع العملية" FieldName="adj_name" VisibleIndex="6">
                    </dx:BootstrapGridViewTextColumn>
                    <dx:BootstrapGridViewTextColumn Caption="العملة" FieldName="curr" VisibleIndex="7">
                    </dx:BootstrapGridViewTextColumn>
                    <dx:BootstrapGridViewTextColumn Caption="مبلغ التخفيض" FieldName="d_amount" VisibleIndex="8" ReadOnly="True">
                    </dx:BootstrapGridViewTextColumn>
                     <dx:BootstrapGridViewTextColumn Caption="الضريبة" FieldName="tax_amount" VisibleIndex="8" ReadOnly="True">
                    </dx:BootstrapGridViewTextColumn>
                    <dx:BootstrapGridViewTextColumn Caption="الرسوم" FieldName="cost2" VisibleIndex="8" ReadOnly="True">
                    </dx:BootstrapGridViewTextColumn>
                </Columns>
            </dx:BootstrapGridViewBandColumn>
        </Columns>
                    <TotalSummary>
                    <dx:ASPxSummaryItem FieldName="amount" ShowInColumn="amount" SummaryType="Custom" />
                </TotalSummary>
          <Toolbars>
            <dx:BootstrapGridViewToolbar Name="toolbar" Position="Top" ShowInsidePanel="true">
                <Items>
                       <dx:BootstrapGridViewToolbarItem Text="إضافة توريد مخزني" Name="New" />
                    <dx:BootstrapGridViewToolbarItem Command="Edit" BeginGroup="true" Text="تعديل" Name="Edit" />
                    <dx:BootstrapGridViewToolbarItem Command="Delete" Name="Delete" BeginGroup="true" Text="حذف" />
                    <dx:BootstrapGridViewToolbarItem Command="Custom" BeginGroup="true" Name="Print" Text="طباعة" />

                    <dx:BootstrapGridViewToolbarItem BeginGroup="true">
                 <Template>
									<dx:BootstrapButtonEdit NullText="بحث ..." runat="Server" ID="tbToolbarSearch">
                    <ClearButton DisplayMode="Never">
                    </ClearButton>
                    <ClientSideEvents ButtonClick="function(s,e) { search(e); }" />
                 <Buttons>
                        <dx:BootstrapEditButton IconCssClass="fa fa-search text-dark" ButtonCssClass="bg-light border-0 p-1" Visible="false" />
                    </Buttons>
             </dx:BootstrapButtonEdit>


								</Template>


                </dx:BootstrapGridViewToolbarItem>
             <dx:BootstrapGridViewToolbarItem Command="Custom" Name="ExportToPDF" Text="PDF"  BeginGroup="true"/>
                       <dx:BootstrapGridViewToolbarItem Command="Custom" Name="ExportToXLSX"  BeginGroup="true" CssClass="mx-1"  Text="Excel" />
                </Items>
            </dx:BootstrapGridViewToolbar>
        </Toolbars>
            <SettingsSearchPanel CustomEditorID="tbToolbarSearch"/>
            <SettingsBehavior  AllowFocusedRow="true" ConfirmDelete="true" />
    <ClientSideEvents ToolbarItemClick="OnToolbarItemClick" RowDblClick="function(s, e) {
ASPxGridView1.PerformCallback(1);	
}" EndCallback="function(s, e) {
           if (s.cp_redirect) {  
        window.open(s.cp_redirect_url, '_blank');  
        delete (s.cp_redirect);  
    }

}" />
                    </dx:BootstrapGridView>

    <dx:ASPxGridViewExporter ID="Exporter" runat="server" GridViewID="ASPxGridView1" ></dx:ASPxGridViewExporter>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" 
        ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>" 
        SelectCommand="select b.name bill_type_name,c.name br_name,e.name adj_name,
         COALESCE((select name from customers where id=a.cus_id and comp_id=a.comp_id),a.param2)  cus_name
       
        , a.*,f.name curr
from bills a,bill_type b,branches c,tran_type e,currency f
where a.bill_type=b.id  
and a.br_id=c.id  and a.tr_type=e.id and a.curr_id=f.id
         and  a.comp_id=@comp_id and a.tr_type in(11,21,211)
			 and check_user(a.r_user_id,@user_id)
        and substring(a.tr_type::text,1,2)=@tr_type order by a.date_ desc">
                <SelectParameters>
                    <asp:SessionParameter Name="comp_id" SessionField="comp_id" DefaultValue="0" 
                        Type="Int32" />
                         <asp:SessionParameter Name="user_id" SessionField="user_id" DefaultValue="0" 
                        Type="Int32" />
                    <asp:QueryStringParameter Name="tr_type" QueryStringField="t" DefaultValue="-1" />
                </SelectParameters>
            </asp:SqlDataSource>

</div>
        </div>
    </div>
