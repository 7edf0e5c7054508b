<%@ Control EnableViewState="true" Language="VB" AutoEventWireup="true" Inherits="userControls_items_balance_details" CodeFile="items_balance_details.ascx.vb" %>

<asp:SqlDataSource 
	ID="SqlDataSource_comps" 
	runat="server" 
	ConnectionString="<%$ ConnectionStrings:ConnectionString %>" 
	SelectCommand="select id,name from companies 
where id=@comp_id or 0=@user_id
order by id">
	<SelectParameters>
		<asp:SessionParameter Name="comp_id" SessionField="comp_id" DefaultValue="0" Type="Int32"/>
		<asp:SessionParameter Name="user_id" SessionField="user_id" DefaultValue="-1" Type="Int32"/>
	</SelectParameters>
</asp:SqlDataSource>
    

  
            <dx:BootstrapGridView ID="ASPxGridView1" runat="server" AutoGenerateColumns="False"
                DataSourceID="SqlDataSource1"  
                ClientInstanceName="ASPxGridView1" KeyFieldName="_id;br_id;bill_id;bill_tr_type" 
                OnCustomColumnDisplayText="ASPxGridView1_CustomColumnDisplayText" 
                oncustomcallback="ASPxGridView1_CustomCallback" 
                onsummarydisplaytext="ASPxGridView1_SummaryDisplayText" 
                ontoolbaritemclick="ASPxGridView1_ToolbarItemClick">
                <ClientSideEvents ToolbarItemClick="OnToolbarItemClick" />
                <ClientSideEvents ToolbarItemClick="OnToolbarItemClick" RowDblClick="function(s, e) {
ASPxGridView1.PerformCallback(1);	
}" />
                <SettingsSearchPanel CustomEditorID="tbToolbarSearch" />
                <Columns >
                    
                    
                    <dx:BootstrapGridViewBandColumn Caption="تقرير حركة الأصناف" Name="title" VisibleIndex="0">
                        <Columns>
<dx:BootstrapGridViewTextColumn Caption="id" FieldName="_id" ReadOnly="True" 
                                Visible="False" VisibleIndex="12">
<SettingsEditForm Visible="False"></SettingsEditForm>
</dx:BootstrapGridViewTextColumn>

        <dx:BootstrapGridViewTextColumn Caption="رقم الفاتورة" FieldName="f7" VisibleIndex="0">
<PropertiesTextEdit>
<ValidationSettings>
<RequiredField IsRequired="True" />
</ValidationSettings>
</PropertiesTextEdit>
</dx:BootstrapGridViewTextColumn>
<dx:BootstrapGridViewTextColumn Caption="نوع الفاتورة" FieldName="f1" VisibleIndex="1">
<PropertiesTextEdit>
<ValidationSettings>
<RequiredField IsRequired="True" />
</ValidationSettings>
</PropertiesTextEdit>
</dx:BootstrapGridViewTextColumn>

        <dx:BootstrapGridViewTextColumn Caption="الوحدة الأساسية" FieldName="base_unit" 
                                            VisibleIndex="3">
                                        </dx:BootstrapGridViewTextColumn>
                                        <dx:BootstrapGridViewTextColumn Caption="br_id" FieldName="br_id" 
                                            Visible="False" VisibleIndex="9">
                                        </dx:BootstrapGridViewTextColumn>
                                        <dx:BootstrapGridViewTextColumn Caption="bill_id" FieldName="bill_id" 
                                            Visible="False" VisibleIndex="9">
                                        </dx:BootstrapGridViewTextColumn>
                                        <dx:BootstrapGridViewTextColumn Caption="tr_type" FieldName="tr_type" 
                                            Visible="False" VisibleIndex="9">
                                        </dx:BootstrapGridViewTextColumn>

                        <dx:BootstrapGridViewBandColumn Caption="الوارد" VisibleIndex="4">
                            <Columns>
                                <dx:BootstrapGridViewSpinEditColumn Caption="الكمية" FieldName="f4" 
                                    VisibleIndex="0">
                                    <PropertiesSpinEdit DisplayFormatString="g">
                                </PropertiesSpinEdit>
                                </dx:BootstrapGridViewSpinEditColumn>
                                <dx:BootstrapGridViewSpinEditColumn Caption="القيمة" FieldName="f8" 
                                    VisibleIndex="1">
                                    <PropertiesSpinEdit ClientInstanceName="parent_id" DisplayFormatString="g">
                                        <ValidationSettings><RequiredField IsRequired="True" /></ValidationSettings>
                                    </PropertiesSpinEdit>
                                </dx:BootstrapGridViewSpinEditColumn>
                            </Columns>
                        </dx:BootstrapGridViewBandColumn>
                        <dx:BootstrapGridViewBandColumn Caption="المنصرف" VisibleIndex="5">
                            <Columns>
                                <dx:BootstrapGridViewSpinEditColumn Caption="الكمية" FieldName="f5" 
                                    VisibleIndex="0">
<PropertiesSpinEdit ClientInstanceName="acc_type" DisplayFormatString="g">
<ValidationSettings>
<RequiredField IsRequired="True" />
</ValidationSettings>
</PropertiesSpinEdit>
</dx:BootstrapGridViewSpinEditColumn>
                                <dx:BootstrapGridViewSpinEditColumn Caption="القيمة" FieldName="f9" 
                                    VisibleIndex="1">
                                    <PropertiesSpinEdit DisplayFormatString="g">
                                </PropertiesSpinEdit>
                                </dx:BootstrapGridViewSpinEditColumn>
                            </Columns>
                        </dx:BootstrapGridViewBandColumn>
                        <dx:BootstrapGridViewBandColumn Caption="الرصيد" VisibleIndex="7">
                            <Columns>
                                <dx:BootstrapGridViewSpinEditColumn Caption="المتاح" FieldName="f6" 
                                    VisibleIndex="0">
                                      <PropertiesSpinEdit DisplayFormatString="g">
                                </PropertiesSpinEdit>
                                </dx:BootstrapGridViewSpinEditColumn>
                                <dx:BootstrapGridViewSpinEditColumn Caption="التكلفة" FieldName="f10" 
                                    VisibleIndex="1">
                                        <PropertiesSpinEdit DisplayFormatString="g">
                                </PropertiesSpinEdit>
                                </dx:BootstrapGridViewSpinEditColumn>
                                <dx:BootstrapGridViewSpinEditColumn Caption="المجموع" FieldName="f11" 
                                    VisibleIndex="2">
                                        <PropertiesSpinEdit DisplayFormatString="g">
                                </PropertiesSpinEdit>
                                </dx:BootstrapGridViewSpinEditColumn>
                            </Columns>
                                </dx:BootstrapGridViewBandColumn><dx:BootstrapGridViewDateColumn Caption="التاريخ" 
                            FieldName="f2" VisibleIndex="2">
                                <PropertiesDateEdit DisplayFormatString="dd/MM/yyyy">
                                </PropertiesDateEdit>
                            </dx:BootstrapGridViewDateColumn>

                        </Columns></dx:BootstrapGridViewBandColumn>
                    
                    </Columns>
<Toolbars>
<dx:BootstrapGridViewToolbar ShowInsidePanel="True" Name="toolbar"
        Position="Top">
        <Items>
           
            <dx:BootstrapGridViewToolbarItem Name="Edit" Command="Edit" Text="تعديل">
           
            </dx:BootstrapGridViewToolbarItem>

            <dx:BootstrapGridViewToolbarItem 
                Command="Custom" Text="PDF" Name="ExportToPDF" 
                BeginGroup="True">
            </dx:BootstrapGridViewToolbarItem>
            <dx:BootstrapGridViewToolbarItem Command="Custom" Text="Excel" 
                BeginGroup="True" Name="ExportToXLSX">
            </dx:BootstrapGridViewToolbarItem>

             <dx:BootstrapGridViewToolbarItem BeginGroup="True">
                <Template>
                    
					<dx:BootstrapButtonEdit ID="tbToolbarSearch" runat="server" Width="150px"
 NullText="بحث ..." ClearButton-DisplayMode="Auto">
        <Buttons>
           <dx:BootstrapEditButton Visible="false" IconCssClass="fa fa-search text-dark" ButtonCssClass="bg-light border-0 p-1"></dx:BootstrapEditButton></Buttons>
    </dx:BootstrapButtonEdit>


                </Template>
            </dx:BootstrapGridViewToolbarItem>
           
        </Items>
    </dx:BootstrapGridViewToolbar></Toolbars>
                <TotalSummary>
                    
                    <dx:ASPxSummaryItem DisplayFormat="{0}" FieldName="f4" 
                        SummaryType="Sum" />
                    <dx:ASPxSummaryItem DisplayFormat="{0}" FieldName="f8" 
                        SummaryType="Sum" />
                    <dx:ASPxSummaryItem DisplayFormat="{0}" FieldName="f5" 
                        SummaryType="Sum" />
                    <dx:ASPxSummaryItem DisplayFormat="{0}" FieldName="f9" 
                        SummaryType="Sum" />
                </TotalSummary>
                
               
                <FormatConditions>
                    
                    
                    <dx:GridViewFormatConditionIconSet FieldName="balance" 
                        Format="ColoredCirclesGreenRedBlack">
                    </dx:GridViewFormatConditionIconSet>
                    
                    
                </FormatConditions>
               
            </dx:BootstrapGridView>
            <asp:SqlDataSource ID="SqlDataSource1" runat="server" 
                ConnectionString="<%$ ConnectionStrings:ConnectionString %>" 
                SelectCommand=" select a.bill_id as _id,(case when a.is_back=1 then 'مرتجع'||' ' else '' end ) 
                 ||b.name f1,a.date_ f2, a.name||'#'||a.bill_no2  f3,  
                 round(( case when ( (a.tr_type in(2,21) and a.is_back=0)  or (a.tr_type=1 and a.is_back=1)  
                 or (a.tr_type=3 and a.i_q<>0) or a.tr_type=0 or (a.tr_type=4 and a.adj_id in(2,4)))
						then a.i_q else 0 end)::numeric,3) as f4 ,
round(( case when ( (a.tr_type in(2,21) and a.is_back=0)    
                 or (a.tr_type=3 and a.i_q<>0) or a.tr_type=0) then a.i_u 
                  when (a.tr_type=1 and a.is_back=1) then a.r_u --fix return sales issue report
                  when  (a.tr_type=4 and a.adj_id in(2,4)) 
						then a.i_u else 0 end)::numeric,3) as f4_ 						
                 ,round(( case when ( (a.tr_type in(1,11) and a.is_back=0)  or (a.tr_type=2 and a.is_back=1)  
                 or (a.tr_type=3 and a.o_q<>0) or (a.tr_type=4 and a.adj_id not in(2,4))) 
						 then a.o_q else 0 end)::numeric,3) as f5  
				 ,round(( case when ( (a.tr_type in(1,11) and a.is_back=0)  
                  or (a.tr_type=2 and a.is_back=1) or (a.tr_type=3 and a.o_q<>0)) then a.o_u  
                  when  (a.tr_type=4 and a.adj_id not in(2,4)) 
						 then a.o_u else 0 end)::numeric,3) f5_  
                 ,round(a.n_q::numeric,3) f6,a.bill_no2 f7,  
                 round(( case when ( (a.tr_type in(2,21) and a.is_back=0)    
                 or (a.tr_type=3 and a.i_q<>0) or a.tr_type=0) then a.i_q*a.i_u 
                  when (a.tr_type=1 and a.is_back=1) then a.i_q*a.r_u --fix return sales issue report
                  when  (a.tr_type=4 and a.adj_id in(2,4)) 
						then a.i_q*a.i_u else 0 end)::numeric,3) f8  
                 ,round(( case when ( (a.tr_type in(1,11) and a.is_back=0)  
                  or (a.tr_type=2 and a.is_back=1) or (a.tr_type=3 and a.o_q<>0)) then a.o_q*a.o_u  
                  when  (a.tr_type=4 and a.adj_id not in(2,4)) 
						 then a.o_q*a.o_u else 0 end)::numeric,3) f9  
                 ,round(a.n_u::numeric,3) f10,round(a.n_t::numeric,3) f11,a.name f12,a.tr_type f13,b.name item_name,
				 d.id br_id,d.name br_name  ,
				 (select name from units where id=c.unit_id) base_unit,a.bill_id,a.tr_type
                ,a.tr_type bill_tr_type, a.bill_id
                 from items_cost_calc a,tran_type b,items c,branches d  
                  where a.tr_type=b.id and a.item_id=c.id and a.br_id=d.id 
				  and a.item_id=@item_details_id and d.id=@item_details_br_id and c.comp_id=@comp_id
order by a.item_id,a.date_,a.bill_id">
<SelectParameters>
<asp:SessionParameter Name="item_details_id" SessionField="item_details_id" 
                        DefaultValue="-1" Type="Int32" />
<asp:SessionParameter Name="item_details_br_id" SessionField="item_details_br_id" 
                        DefaultValue="-1" Type="Int32" />
<asp:SessionParameter Name="comp_id" SessionField="comp_id" DefaultValue="-1" 
                        Type="Int32" />
</SelectParameters>
</asp:SqlDataSource>
            <asp:SqlDataSource ID="SqlDataSource_account_parent" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" SelectCommand="select id,name from account_tree order by id::text"></asp:SqlDataSource>
