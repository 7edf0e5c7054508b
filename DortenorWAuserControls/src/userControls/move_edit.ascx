<%@ Control EnableViewState="true" Language="vb" AutoEventWireup="false" CodeBehind="move_edit.ascx.vb" Inherits="userControls_move_edit" %>

<%@ Register Src="~/userControls/add_cash_account.ascx" TagPrefix="uc" TagName="add_cash_account" %>
<%@ Register Src="~/userControls/add_account.ascx" TagPrefix="uc" TagName="add_account" %>
<%@ Register Src="~/userControls/add_item.ascx" TagPrefix="uc" TagName="add_item" %>
<%@ Register Src="~/userControls/header_bill.ascx" TagPrefix="uc" TagName="header_bill" %>


<%: System.Web.Optimization.Scripts.Render("~/bundles/js_bill_edit") %>

<div align="center" class="container-fluid p-0 m-0 h-100">

	<div class="row  w-100 h-100 p-0 m-0"
		id="container">

		<div class="col w-100 m-0 p-0" dir="rtl">
			<asp:ScriptManager ID="ScriptManager1" EnablePageMethods="true" runat="server">
			</asp:ScriptManager>

			<dx:BootstrapCallbackPanel ID="ASPxCallbackPanel1" runat="server" ClientInstanceName="ASPxCallbackPanel1"
				OnCallback="ASPxCallbackPanel1_Callback">
				<ClientSideEvents EndCallback="function(s, e) {
           if (s.cp_redirect) {  
        window.open(s.cp_redirect_url, '_blank');  
        delete (s.cp_redirect);  
    }
else if(s.cp_add_item)
{

add_item_screen(s.cp_add_item,s.cp_comp_id);//in bill_edit.js
delete (s.cp_add_item);	
delete (s.cp_comp_id);						
}

}" />

				<ContentCollection>
					<dx:ContentControl runat="server">

						<dx:BootstrapTextBox ID="h_comp_id" runat="server" ClientVisible="false" ClientInstanceName="h_comp_id"></dx:BootstrapTextBox>
						<div class="row fixed-top m-0 p-0 card">
							<div class="col-12">
							<uc:header_bill runat="server" ID="header_bill" />
									</div>

							</div>
						
						<dx:BootstrapFormLayout ID="ASPxFormLayout1" runat="server"
							ClientInstanceName="ASPxFormLayout1"
							ShowItemCaptionColon="false" DataSourceID="SqlDataSource1" OnLayoutItemDataBound="ASPxFormLayout1_LayoutItemDataBound">

							<CssClasses Control="d-flex p-0 m-0 pt-5"
								ItemControl="p-0 m-0"
								Item="p-0 m-0"
								ItemCaption="p-0 m-0" />



							<Items>
								<dx:BootstrapLayoutItem FieldName="id" Visible="false">
									<ContentCollection>
										<dx:ContentControl>
											<dx:BootstrapSpinEdit ID="ASPxFormLayout1_E1" runat="server" Number="0"></dx:BootstrapSpinEdit>
										</dx:ContentControl>
									</ContentCollection>
								</dx:BootstrapLayoutItem>

								<dx:BootstrapLayoutGroup Caption="تحويل مخزني" ColSpanMd="12" Name="form_title" Decoration="None"
									HorizontalAlign="Left"
									CssClasses-Group="p-0 m-0"
									CssClasses-GroupContainer="p-0 m-0"
									CssClasses-GroupHeader="p-0 m-0"
									CssClasses-GroupContent="p-0 m-0">
									<Items>
										<dx:BootstrapLayoutGroup Caption="تفاصيل القيد" ColSpanMd="12" Decoration="None">
											<Items>
												<dx:BootstrapLayoutItem Caption="من الفرع" FieldName="br_id" ColSpanMd="4">
													<ContentCollection>
														<dx:ContentControl>
															<dx:BootstrapComboBox ID="br_name" runat="server" ClientInstanceName="br_name"
																DataSourceID="SqlDataSource_branches"
																TextField="name" ValueField="br_id">
																<ClientSideEvents SelectedIndexChanged="function(s, e) {
ASPxCallbackPanel1.PerformCallback(7);//refresh to_branch and update item qty	
}" />
															</dx:BootstrapComboBox>
															<asp:SqlDataSource ID="SqlDataSource_branches" runat="server"
																SelectCommand="select id,name ,id br_id from branches where comp_id=@comp_id and is_active=1"
																ProviderName='<%$ ConnectionStrings:ConnectionString.ProviderName %>'>
																<SelectParameters>
																	<asp:SessionParameter Name="comp_id" SessionField="comp_id" DbType="Int32" DefaultValue="0" />
																</SelectParameters>
															</asp:SqlDataSource>
														</dx:ContentControl>
													</ContentCollection>
												</dx:BootstrapLayoutItem>
												<dx:BootstrapLayoutItem Caption="إلى الفرع" FieldName="to_br_id" ColSpanMd="4">
													<ContentCollection>
														<dx:ContentControl>
															<dx:BootstrapComboBox ID="to_br_name" runat="server"
																DataSourceID="SqlDataSource_branches_to"
																TextField="name" ValueField="to_br_id">
																<ValidationSettings ValidationGroup="entryGroup" RequiredField-IsRequired="true" />
															</dx:BootstrapComboBox>
															<asp:SqlDataSource ID="SqlDataSource_branches_to" runat="server"
																SelectCommand="select id,name ,id to_br_id from branches where comp_id=@comp_id and is_active=1 
and id!=@br_name"
																ProviderName='<%$ ConnectionStrings:ConnectionString.ProviderName %>'>
																<SelectParameters>
																	<asp:SessionParameter Name="comp_id" SessionField="comp_id" DbType="Int32" DefaultValue="0" />
																	<asp:ControlParameter ControlID="br_name" PropertyName="Value" Name="br_name" DbType="Int32" DefaultValue="-1" />
																</SelectParameters>
															</asp:SqlDataSource>
															<dx:BootstrapSpinEdit ID="amount" runat="server" Number="0"
																Width="100%" ClientInstanceName="amount" Visible="false">
																<SpinButtons ShowIncrementButtons="true" />
															</dx:BootstrapSpinEdit>
														</dx:ContentControl>
													</ContentCollection>
												</dx:BootstrapLayoutItem>

												<dx:BootstrapLayoutItem Caption="التاريخ" FieldName="date_" ColSpanMd="4">
													<ContentCollection>
														<dx:ContentControl>
															<dx:BootstrapDateEdit ID="date_" runat="server" ClientInstanceName="date_" EditFormatString="yyyy-MM-dd" DisplayFormatString="yyyy-MM-dd">
																<ClientSideEvents DateChanged="function(s, e) {
//if(ASPxClientEdit.ValidateGroup('entryGroup')) {
                   // ASPxClientEdit.ClearGroup('entryGroup');
                   ASPxCallbackPanel1.PerformCallback(2);//update total	
  //          }
	
}" />
																<ValidationSettings ValidationGroup="entryGroup" RequiredField-IsRequired="true" />
															</dx:BootstrapDateEdit>
														</dx:ContentControl>
													</ContentCollection>
												</dx:BootstrapLayoutItem>

												<dx:BootstrapLayoutItem Caption="رقم الفاتورة" FieldName="p_ref_no" ColSpanMd="4">
													<ContentCollection>
														<dx:ContentControl>
															<dx:BootstrapSpinEdit ID="doc_ref_no" runat="server" ClientInstanceName="doc_ref_no" Width="100%">
																<ValidationSettings RequiredField-IsRequired="true" />
																<SpinButtons ShowIncrementButtons="false" />
															</dx:BootstrapSpinEdit>
														</dx:ContentControl>
													</ContentCollection>
												</dx:BootstrapLayoutItem>

												<dx:BootstrapLayoutItem Caption="ملاحظات" FieldName="remarks"
													ColSpanMd="8" HorizontalAlign="Right">
													<ContentCollection>
														<dx:ContentControl>
															<dx:BootstrapTextBox ID="remarks" runat="server" ClientInstanceName="remarks"></dx:BootstrapTextBox>
														</dx:ContentControl>
													</ContentCollection>
												</dx:BootstrapLayoutItem>
												<dx:BootstrapLayoutItem Caption="" FieldName="p_id" ColSpanMd="2">
													<ContentCollection>
														<dx:ContentControl>

															<dx:BootstrapTextBox ID="tr_id" runat="server" ClientVisible="false" ClientInstanceName="tr_id"></dx:BootstrapTextBox>

														</dx:ContentControl>
													</ContentCollection>
												</dx:BootstrapLayoutItem>
												<dx:BootstrapLayoutItem ColSpanMd="12"
													ShowCaption="False" Caption="">
													<ContentCollection>
														<dx:ContentControl runat="server">


															<dx:ASPxHiddenField ID="h_item_id" runat="server" ClientInstanceName="h_item_id"></dx:ASPxHiddenField>


															<asp:SqlDataSource ID="SqlDataSource_tax" runat="server"
																SelectCommand="select id,name,id tax_id from tax order by id"
																ProviderName='<%$ ConnectionStrings:ConnectionString.ProviderName %>'>
															</asp:SqlDataSource>


															<dx:BootstrapGridView ID="ASPxGridView1" runat="server" AutoGenerateColumns="False" DataSourceID="SqlDataSource_gv" KeyFieldName="id" ClientInstanceName="ASPxGridView1"
																OnRowDeleted="ASPxGridView1_RowDeleted"
																OnCustomColumnDisplayText="ASPxGridView1_CustomColumnDisplayText"
																OnBatchUpdate="ASPxGridView1_BatchUpdate"
																OnCellEditorInitialize="ASPxGridView1_CellEditorInitialize" OnInitNewRow="ASPxGridView1_InitNewRow"
																OnRowValidating="ASPxGridView1_RowValidating" EnableRowsCache="false"
																OnRowUpdating="ASPxGridView1_RowUpdating" OnRowDeleting="ASPxGridView1_RowDeleting" OnCustomButtonInitialize="ASPxGridView1_CustomButtonInitialize"
																OnDataBound="ASPxGridView1_DataBound"
																Settings-ShowTitlePanel="True">

																<ClientSideEvents Init="OnInit"
																	BatchEditStartEditing="OnBatchEditStartEditing"
																	BatchEditEndEditing="OnBatchEditEndEditing"
																	BatchEditRowDeleting="BatchEditRowDeleting"
																	FocusedCellChanging="FocusedCellChanging"
																	BatchEditChangesSaving="BatchEditChangesSaving"
																	FocusedRowChanged="onFocusedRowChanged" RowClick="onRowClick"
																	EndCallback="EndCallback_gv"
																	CustomButtonClick="function(s, e) {  
            //alert(e.buttonID);
        if(e.buttonID == 'item_help'){  
          //  alert('get_qty_price');
            index = e.visibleIndex;
                              get_qty_price();
                         }  
    }" />

																<SettingsEditing Mode="Batch" NewItemRowPosition="Bottom">
																	<BatchEditSettings ShowConfirmOnLosingChanges="False" />
																</SettingsEditing>

																<Settings ShowFooter="true" ShowStatusBar="Hidden" />

																<SettingsPager Mode="ShowPager" PageSize="5"></SettingsPager>
																<SettingsBehavior ConfirmDelete="true" AllowFocusedRow="false" />
																<SettingsDataSecurity AllowInsert="true" AllowDelete="true" AllowEdit="true" />

																<SettingsText Title="أصناف الفاتورة" />

																<CssClasses PanelBodyTop="p-0 m-0" />
																<Columns>

																	<dx:BootstrapGridViewCommandColumn VisibleIndex="0" ShowNewButtonInHeader="false">
																		<CustomButtons>
																			<dx:BootstrapGridViewCommandColumnCustomButton ID="item_help" Text=" " IconCssClass="fa fa-question" />
																		</CustomButtons>
																		<FooterTemplate>


																					<dx:BootstrapButton ID="btnAdd" runat="server" Text="" ClientInstanceName="btnAdd" AutoPostBack="false" OnLoad="btnAdd_Load">
																						<CssClasses Icon="fa fa-plus" />
																						<ClientSideEvents Click="function(s,e) { 
                                                    
    new_row();
                                                    
                                                    }" />
																						<SettingsBootstrap RenderOption="Secondary" />
																					</dx:BootstrapButton>

																				</FooterTemplate>
																		<CssClasses Cell="myClass" />
																	</dx:BootstrapGridViewCommandColumn>

																	<dx:BootstrapGridViewTextColumn FieldName="id"
																		ReadOnly="true" VisibleIndex="1" Visible="False">
																		<SettingsEditForm Visible="False" />
																	</dx:BootstrapGridViewTextColumn>

																	<dx:BootstrapGridViewTextColumn
																		Caption="ملاحظات" FieldName="remark"
																		VisibleIndex="7">
																		<PropertiesTextEdit ClientInstanceName="remark">
																			<ClientSideEvents LostFocus="OnLostFocus" />
																		</PropertiesTextEdit>
																	</dx:BootstrapGridViewTextColumn>
																	<dx:BootstrapGridViewTextColumn Caption="الباركود" FieldName="barcode" VisibleIndex="1">
																		<FooterTemplate>
																					<dx:BootstrapButton ID="btnRefresh" runat="server" Text="" ClientInstanceName="btnRefresh" AutoPostBack="false" OnLoad="btnRefresh_Load">
																						<CssClasses Icon="fa fa-refresh" />
																						<ClientSideEvents Click="function(s,e) { 
                                                    
																refresh_gv();
                                                    
                                                    }" />
																						<SettingsBootstrap RenderOption="Secondary" />
																					</dx:BootstrapButton>
																				</FooterTemplate>
																		<PropertiesTextEdit ClientInstanceName="barcode">
																			<ClientSideEvents LostFocus="OnLost" />
																		</PropertiesTextEdit>
																	</dx:BootstrapGridViewTextColumn>
																	<dx:BootstrapGridViewComboBoxColumn Caption="إسم الصنف" FieldName="item_id" VisibleIndex="2">
																		<PropertiesComboBox
																			DropDownStyle="DropDownList" DataSourceID="SqlDataSource_items"
																			TextField="name" ValueField="item_id" ClientInstanceName="item_id"
																			IncrementalFilteringDelay="0" EnableCallbackMode="true">
																			<ItemTemplate>
				<div class="border-bottom t_right p-0 m-0" dir="rtl">
              <div class="p-0 m-0" dir="rtl">
                <h6 class="m-0"><%# Eval("name") %> </h6>
            </div> 
        </div>
																	</ItemTemplate>
																			<ValidationSettings RequiredField-IsRequired="True" />
																			<ClientSideEvents KeyUp="function(s, e) {
        if (e.htmlEvent.keyCode != 13) return;
        if (s.GetValue()==null) return;
       // alert('up');
         if(s.GetSelectedIndex()==0) {
       // alert('first_up');
          CountriesCombo_SelectedIndexChanged(s.GetValue());
        
        }
        //OnLostFocus_item2();
        return;
                            }"
																				SelectedIndexChanged="item_choose" />
																		</PropertiesComboBox>
																	</dx:BootstrapGridViewComboBoxColumn>
																	<dx:BootstrapGridViewCommandColumn
																		ShowDeleteButton="True" VisibleIndex="8" Name="command" ButtonRenderMode="Image">
																		<CssClasses Cell="myClass" />
																	</dx:BootstrapGridViewCommandColumn>

																	<dx:BootstrapGridViewComboBoxColumn Caption="الوحدة"
																		FieldName="unit_id" VisibleIndex="3">
																		<PropertiesComboBox
																			TextField="name" ValueField="unit_id" DataSourceID="SqlDataSource_units"
																			ClientInstanceName="unit_id">
																			<ValidationSettings RequiredField-IsRequired="True" />
																			<ClientSideEvents
																				LostFocus="function(s, e) {unit_focus=true; update_qty_price(); }" />
																		</PropertiesComboBox>
																	</dx:BootstrapGridViewComboBoxColumn>
																	<dx:BootstrapGridViewComboBoxColumn Caption="تاريخ الإنتهاء"
																		FieldName="item_date" VisibleIndex="4" Visible="False">
																		<PropertiesComboBox DataSourceID="SqlDataSource_end_date"
																			TextField="item_date" ValueField="item_date" ClientInstanceName="item_date">
																			<ClientSideEvents SelectedIndexChanged="function(s, e) {
        if(s.GetSelectedIndex()!=-1) {
                     end_date_focus=true; update_qty_price();
        }
                     }"
																				LostFocus="function(s, e) {
                    //alert(br_name.GetValue());
                         //no need ..it will be called many times
                   // end_date_focus=true; update_qty_price();
                     }" />
																		</PropertiesComboBox>
																	</dx:BootstrapGridViewComboBoxColumn>
																	<dx:BootstrapGridViewSpinEditColumn Caption="الكمية" FieldName="qty" VisibleIndex="4">
																		<FooterTemplate>
																					<%= Resources.Resource.total %>
																					<dx:ASPxLabel ID="labelSum" runat="server" ClientInstanceName="labelSum" Text='<%# GetTotalSummaryValue1() %>' />
																				</FooterTemplate>
																		<PropertiesSpinEdit ClientInstanceName="qty"
																			DisplayFormatString="g">
																			<ValidationSettings RequiredField-IsRequired="True" />
																		</PropertiesSpinEdit>
																	</dx:BootstrapGridViewSpinEditColumn>

																</Columns>
																<TotalSummary>
																	<dx:ASPxSummaryItem FieldName="qty" SummaryType="Sum" Tag="C1_Sum" />
																</TotalSummary>

															</dx:BootstrapGridView>
															<asp:SqlDataSource ID="SqlDataSource_accounts" runat="server"
																SelectCommand="select id,name,id cus_name,acc_no
from customers 
where comp_id=@comp_id"
																ProviderName='<%$ ConnectionStrings:ConnectionString.ProviderName %>'>
																<SelectParameters>
																	<asp:SessionParameter Name="comp_id" SessionField="comp_id" DbType="Int32" DefaultValue="0" />
																</SelectParameters>
															</asp:SqlDataSource>

														</dx:ContentControl>
													</ContentCollection>
												</dx:BootstrapLayoutItem>
											</Items>
										</dx:BootstrapLayoutGroup>
									</Items>
								</dx:BootstrapLayoutGroup>

							</Items>
							<SettingsItemCaptions HorizontalAlign="Left" />
							<SettingsItems HorizontalAlign="Right" />
						</dx:BootstrapFormLayout>

						<uc:add_cash_account runat="server" ID="add_cash_account" />

						<uc:add_account runat="server" ID="add_account" OnAccountAdded="UserControlChild1_AccountAdded" />

						<uc:add_item runat="server" ID="add_item" />
					</dx:ContentControl>
				</ContentCollection>
			</dx:BootstrapCallbackPanel>

			<dx:ASPxHiddenField ID="hf" runat="server" ClientInstanceName="hf"></dx:ASPxHiddenField>
			<dx:ASPxHiddenField ID="hf_opt" runat="server" ClientInstanceName="hf_opt"></dx:ASPxHiddenField>

			<dx:ASPxHiddenField ID="hf_tr_type" runat="server" ClientInstanceName="hf_tr_type"></dx:ASPxHiddenField>
			<dx:ASPxHiddenField ID="hf_end_date" runat="server" ClientInstanceName="hf_end_date"></dx:ASPxHiddenField>


			<asp:SqlDataSource ID="SqlDataSource_gv" runat="server"
				SelectCommand="select a.no_ id,a.item_id,round(a.qty,@round_) qty
				,round(a.price,@round_) price,
round(a.price*a.u_val,@round_) item_price,
round(a.qty*a.price*a.u_val,@round_) item_total,
(select name from units where id=a.unit_id) unit_id,
        (select barcode from items where id=a.item_id) barcode,
        a.u_val,a.tax_id,(select tax_type_id from tax where id=a.tax_id)*a.t_val t_val,a.remark,
        a.discount_id,round(a.d_val,@round_) d_val,
c.id curr_name,c.name curr,a.e_date,COALESCE(a.e_date::text,'') item_date
from items_temp a,currency c
where  a.curr_id=c.id
and a.user_id=@user_id and a.session_id=@session_id 
 order by a.no_ "
				ProviderName='<%$ ConnectionStrings:ConnectionString.ProviderName %>'>
				<SelectParameters>
					<asp:SessionParameter Name="user_id" SessionField="user_id" DbType="Int32" DefaultValue="0" />
					<asp:SessionParameter Name="session_id" SessionField="session_id" DbType="String" DefaultValue="-1" />
					<asp:SessionParameter Name="round_" SessionField="round_" Type="Int32" DefaultValue="5" />
				</SelectParameters>
			</asp:SqlDataSource>

			<asp:SqlDataSource ID="SqlDataSource_items" runat="server"
				SelectCommand="select id,name,id item_id,COALESCE(barcode,'') barcode from items where comp_id=@comp_id and is_active=1 order by name"
				ProviderName='<%$ ConnectionStrings:ConnectionString.ProviderName %>'>
				<SelectParameters>
					<asp:SessionParameter Name="comp_id" SessionField="comp_id" DbType="Int32" DefaultValue="0" />
				</SelectParameters>
			</asp:SqlDataSource>

			<asp:SqlDataSource ID="SqlDataSource_units" runat="server"
				SelectCommand="select b.id,b.name,b.name unit_id from unit_item a,units b 
        where a.unit_id=b.id and  a.item_id=@item_id"
				ProviderName='<%$ ConnectionStrings:ConnectionString.ProviderName %>'>
				<SelectParameters>
					<asp:Parameter Name="item_id" DbType="Int32" DefaultValue="0" />
				</SelectParameters>
			</asp:SqlDataSource>


			<asp:SqlDataSource ID="SqlDataSource1" runat="server"
				SelectCommand="select a.id id,a.date_,a.due_date,a.amount,a.d_amount,a.tax_amount,a.remarks,a.cash_id,
(select name from customers where id=a.cash_id and comp_id=d.id) fund_name,
c.name curr_name,a.bill_no2,a.bill_no2 p_ref_no,a.tr_type,a.is_back,a.bill_type,c.id curr,a.id p_id,
        a.br_id,a.to_br_id to_br_id,a.cus_id,a.cus_id cus_name,a.discount_id,a.adj_id
from bills a,currency c,companies d 
where   a.comp_id=d.id
and a.curr_id=c.id
and d.id=@comp_id and a.id=@move_tr_id and substring(a.tr_type::text,1,2)=@tr_type"
				ProviderName='<%$ ConnectionStrings:ConnectionString.ProviderName %>'>
				<SelectParameters>
					<asp:SessionParameter Name="comp_id" SessionField="comp_id" DbType="Int32" DefaultValue="0" />
					<asp:SessionParameter Name="move_tr_id" SessionField="move_tr_id" DbType="Int32" DefaultValue="-1" />
					<asp:Parameter Name="tr_type" DefaultValue="-1" />
				</SelectParameters>
			</asp:SqlDataSource>
			<asp:SqlDataSource ID="SqlDataSource_end_date" runat="server"
				SelectCommand="select br_id,item_name,item_qty,COALESCE(item_date::text,'') item_date 
          from get_item_qty_e_date(@bill_tr_id,@item_no,@br_id,@tr_type,false,false,@user_id,@session_id) where item_name=@item_id "
				ProviderName='<%$ ConnectionStrings:ConnectionString.ProviderName %>'>
				<SelectParameters>
					<asp:SessionParameter Name="bill_tr_id" SessionField="bill_tr_id" DefaultValue="-1" DbType="Int32" />
					<asp:Parameter Name="item_no" DbType="Int32" DefaultValue="0" />
					<asp:SessionParameter Name="br_id" SessionField="br_id" DbType="Int32" DefaultValue="0" />
					<asp:Parameter Name="tr_type" DbType="Int32" DefaultValue="1" />
					<asp:SessionParameter Name="user_id" SessionField="user_id" DbType="Int32" DefaultValue="0" />
					<asp:SessionParameter Name="session_id" SessionField="session_id" DbType="String" DefaultValue="-1" />
					<asp:Parameter Name="item_id" DbType="Int32" DefaultValue="0" />
				</SelectParameters>
			</asp:SqlDataSource>
			

		</div>
	</div>
</div>
