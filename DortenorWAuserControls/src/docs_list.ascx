<%@ Control Language="VB" CodeFile="docs_list.ascx.vb" Inherits="userControls_docs_list" %>
<%@ Register Assembly="DevExpress.Web.v22.2, Version=22.2.4.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a" Namespace="DevExpress.Web" TagPrefix="dx" %>
<%@ Register Assembly="DevExpress.Web.Bootstrap.v22.2, Version=22.2.4.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a" Namespace="DevExpress.Web.Bootstrap" TagPrefix="dxwb" %>
<div class="card mb-5">
	<div class="card-body card-layout">
		<div class="col-12 mb-5">



			<dxwb:BootstrapGridView ID="ASPxGridView1" runat="server" ClientInstanceName="ASPxGridView1" AutoGenerateColumns="False" OnToolbarItemClick="Grid_ToolbarItemClick" OnCustomCallback="ASPxGridView1_CustomCallback" OnCustomColumnDisplayText="ASPxGridView1_CustomColumnDisplayText" DataSourceID="SqlDataSource1" KeyFieldName="p_id;tr_type">
				<SettingsDataSecurity AllowInsert="true" AllowDelete="true" AllowEdit="True" />
				<CssClasses FocusedRow="td table-primary" PanelHeading="px-0 py-0 w-100" />
				<Settings ShowHeaderFilterButton="False" />
				<SettingsAdaptivity AdaptivityMode="HideDataCells" AllowOnlyOneAdaptiveDetailExpanded="True" />
				<SettingsSearchPanel CustomEditorID="tbToolbarSearch" />
				<SettingsBehavior ConfirmDelete="true" EnableRowHotTrack="true" AllowFocusedRow="True" AutoExpandAllGroups="true" SortMode="DisplayText" />
				<Columns>
					<dxwb:BootstrapGridViewBandColumn Caption="السندات" VisibleIndex="0">
						<CssClasses HeaderCell="text-center text-bold" />
						<Columns>
							<dxwb:BootstrapGridViewTextColumn FieldName="_id" VisibleIndex="0" Visible="False">
								<PropertiesTextEdit></PropertiesTextEdit>
							</dxwb:BootstrapGridViewTextColumn>
							<dxwb:BootstrapGridViewDateColumn Caption="التاريخ" FieldName="p_date" VisibleIndex="3">
								<PropertiesDateEdit DisplayFormatString="dd/MM/yyyy">
								</PropertiesDateEdit>
							</dxwb:BootstrapGridViewDateColumn>
							<dxwb:BootstrapGridViewTextColumn Caption="المبلع" FieldName="p_amount" ReadOnly="True" VisibleIndex="5">
								<PropertiesTextEdit></PropertiesTextEdit>
							</dxwb:BootstrapGridViewTextColumn>
							<dxwb:BootstrapGridViewTextColumn Caption="البيان" FieldName="p_remarks" VisibleIndex="7"></dxwb:BootstrapGridViewTextColumn>

							<dxwb:BootstrapGridViewTextColumn Caption="مركز التكلفة" FieldName="cc_cus" VisibleIndex="7"></dxwb:BootstrapGridViewTextColumn>
							<dxwb:BootstrapGridViewTextColumn Caption="العملة" FieldName="curr_name" ReadOnly="True" VisibleIndex="4"></dxwb:BootstrapGridViewTextColumn>
							<dxwb:BootstrapGridViewTextColumn Caption="حساب الصندوق/البنك" FieldName="cash_name" ReadOnly="True" VisibleIndex="6"></dxwb:BootstrapGridViewTextColumn>

							<dxwb:BootstrapGridViewTextColumn Caption="نوع السند" FieldName="doc_type" ReadOnly="True" VisibleIndex="2">
							</dxwb:BootstrapGridViewTextColumn>
							<dxwb:BootstrapGridViewTextColumn Caption="طريقة الدفع" FieldName="pay_type" ReadOnly="True" VisibleIndex="2">
								<PropertiesTextEdit></PropertiesTextEdit>
							</dxwb:BootstrapGridViewTextColumn>
							<dxwb:BootstrapGridViewTextColumn FieldName="p_ref_no" VisibleIndex="1" Caption="رقم السند">
								<PropertiesTextEdit></PropertiesTextEdit>
							</dxwb:BootstrapGridViewTextColumn>
						</Columns>
					</dxwb:BootstrapGridViewBandColumn>
				</Columns>
				<Toolbars>
					<dxwb:BootstrapGridViewToolbar Name="toolbar" Position="Top" ShowInsidePanel="true">
						<Items>
							<dxwb:BootstrapGridViewToolbarItem Name="New" Text="إضافة سند" />

							<dxwb:BootstrapGridViewToolbarItem  Name="Edit" Text="تعديل" Command="Edit" BeginGroup="true" />
							<dxwb:BootstrapGridViewToolbarItem  Command="Delete" Name="Delete" Text="حذف" BeginGroup="true" />
							<dxwb:BootstrapGridViewToolbarItem   Command="Custom" BeginGroup="true" Name="Print" Text="طباعة">
							</dxwb:BootstrapGridViewToolbarItem>
							<dxwb:BootstrapGridViewToolbarItem BeginGroup="true">
								<Template>
									<dxwb:BootstrapButtonEdit runat="server" ID="tbToolbarSearch" NullText="بحث ..."  >
										<ClearButton DisplayMode="OnHover"></ClearButton>
										<ClientSideEvents ButtonClick="function(s,e) { search(e); }" />
										<Buttons>
											<dxwb:BootstrapEditButton  Visible="false"
												IconCssClass="fa fa-search text-dark" ButtonCssClass="bg-light border-0 p-1">
											</dxwb:BootstrapEditButton>
										</Buttons>

									</dxwb:BootstrapButtonEdit>

								</Template>
							</dxwb:BootstrapGridViewToolbarItem>

							<dxwb:BootstrapGridViewToolbarItem  Command="Custom" BeginGroup="true" Name="ExportToPDF" Text="PDF"></dxwb:BootstrapGridViewToolbarItem>
							<dxwb:BootstrapGridViewToolbarItem  Command="Custom" BeginGroup="true" Name="ExportToXLSX" Text="Excel"></dxwb:BootstrapGridViewToolbarItem>

							<dxwb:BootstrapGridViewToolbarItem  Command="ClearGrouping" Name="ClearGrouping" Text="إلغاء المجموعات" BeginGroup="true">
							</dxwb:BootstrapGridViewToolbarItem>
							<dxwb:BootstrapGridViewToolbarItem  Command="ShowGroupPanel" Name="ShowGroupPanel" Text="إظهار المجموعات" BeginGroup="true" CssClass="mx-1">
							</dxwb:BootstrapGridViewToolbarItem>




						</Items>
					</dxwb:BootstrapGridViewToolbar>
				</Toolbars>
				<ClientSideEvents ToolbarItemClick="OnToolbarItemClick" RowDblClick="function(s, e) {
ASPxGridView1.PerformCallback(1);	
}" EndCallback="function(s, e) {
           if (s.cp_redirect) {  
        window.open(s.cp_redirect_url, '_blank');  
        delete (s.cp_redirect);  
    }

}" />
			</dxwb:BootstrapGridView>
			<dx:ASPxGridViewExporter ID="Exporter" runat="server" GridViewID="ASPxGridView1">
			</dx:ASPxGridViewExporter>
			<asp:SqlDataSource ID="SqlDataSource1" runat="server"
				ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>" SelectCommand="SELECT distinct a.p_id ,a.p_date p_date  ,
            (case when a.&quot;in&quot;=1 then sum((a.&quot;in&quot;*out 
            *(case when curr_price=0 then 1 else curr_price end ) 
            /(case when p_curr_price=0 then 1 else p_curr_price end ) 
            )) 
             else 0 end ) 
             p_amount 
            , a.p_remarks p_remarks , 
            (select h.name from currency h where h.id=a.p_curr_id)
curr_name, 
(select h.name from customers h where h.id=a.cash_id and h.comp_id=a.comp_id ) cash_name, 
(select h.name from tran_type h where h.id=a.tr_type) doc_type, 
            a.p_ref_no p_ref_no ,max(a.id) max_id,a.tr_type,
        (select h.name from cc_customers h where h.id=(select bb.p_cc_cus_id from transactions_v bb
        where bb.p_id=a.p_id and bb.comp_id=a.comp_id and bb.p_cc_cus_id is not null) and h.comp_id=a.comp_id ) cc_cus
        ,(select h.name from pay_type h where h.id=a.pay_id) pay_type
             from transactions_v a   
             where  a.bill_id=-3 and a.&quot;in&quot;=1 
			 and a.comp_id=@comp_id
			 and check_user(a.r_user_id,@user_id)
          
     group by
a.p_id,a.comp_id,a.p_date,a.p_remarks,a.p_curr_id,a.p_ref_no,a.in ,a.cash_id,a.tr_type ,a.pay_id
            order by a.p_date
desc,a.p_id desc ;" DeleteCommand="delete from transactions  where  comp_id=@comp_id
			 and check_user(r_user_id,@user_id) and p_id=@p_id and bill_id=-3 and tr_type=@tr_type">
				<DeleteParameters>
					<asp:SessionParameter DefaultValue="0" Name="comp_id" SessionField="comp_id" Type="Int32" />
					<asp:SessionParameter DefaultValue="0" Name="user_id" SessionField="user_id" Type="Int32" />
					<asp:Parameter Name="p_id" Type="Int32" />
					<asp:Parameter Name="tr_type" Type="Int32" />
				</DeleteParameters>
				<SelectParameters>
					<asp:SessionParameter DefaultValue="0" Name="comp_id" SessionField="comp_id" Type="Int32" />
					<asp:SessionParameter DefaultValue="0" Name="user_id" SessionField="user_id" Type="Int32" />
				</SelectParameters>
			</asp:SqlDataSource>

		</div>
	</div>
</div>
