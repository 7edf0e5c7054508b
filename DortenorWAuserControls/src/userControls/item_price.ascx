<%@ Control Language="VB" CodeFile="item_price.ascx.vb" Inherits="userControls_item_price" %>
<%@ Register Src="~/userControls/fab1.ascx" TagPrefix="uc1" TagName="fab" %>
<script type="text/javascript">
    function OnArrowClick(s, e) {
        callbackPanel.PerformCallback(s + ';');
        popup.Show();

    }


</script>
<dx:BootstrapCallbackPanel runat="server" ID="ASPxCallbackPanel1" ClientInstanceName="ASPxCallbackPanel1" OnCallback="ASPxCallbackPanel1_Callback">
    <ClientSideEvents EndCallback="function(s, e) {
	//alert('finish');
           // alert(s.cpAmount);
}" />
    <ContentCollection>
        <dx:ContentControl runat="server">

			<div dir="rtl">
					<div id="default-popup-control-1" class="popup-target popup-target-sm"></div>



					<dx:BootstrapPopupControl runat="server" ID="popup" ClientInstanceName="popup" AllowDragging="true" PopupHorizontalAlign="WindowCenter" HeaderText="الأسعار القديمة" PopupVerticalAlign="WindowCenter" Width="400px" PopupElementCssSelector="#default-popup-control-1">
                        <ClientSideEvents Shown="popup_Shown"></ClientSideEvents>
                        <CssClasses Control="bg-light"></CssClasses>
                        <ContentCollection>
                            <dx:ContentControl runat="server">
								<dx:BootstrapCallbackPanel runat="server" ID="callbackPanel" ClientInstanceName="callbackPanel" RenderMode="Table" OnCallback="callbackPanel_Callback">
                                    <ContentCollection>
                                        <dx:ContentControl runat="server">
											


														<dx:ASPxHiddenField runat="server" ID="hf" ClientInstanceName="hf"></dx:ASPxHiddenField>
														<dx:BootstrapGridView AutoGenerateColumns="false" EnableCallBacks="true" runat="server" OnCellEditorInitialize="ASPxGridView4_CellEditorInitialize" OnInitNewRow="ASPxGridView4_InitNewRow" OnRowDeleting="ASPxGridView4_RowDeleting" OnRowInserting="ASPxGridView4_RowInserting" OnRowUpdating="ASPxGridView4_RowUpdating" ID="ASPxGridView4" ClientInstanceName="ASPxGridView4" DataSourceID="SqlDataSource_unit_item" KeyFieldName="id;item_id;unit_id">
                                                            <SettingsBehavior ConfirmDelete="true" />
                                                            <SettingsAdaptivity AdaptivityMode="HideDataCells" AllowOnlyOneAdaptiveDetailExpanded="true" />
                                                            <SettingsPager PageSize="10" Mode="ShowPager">
                                                            </SettingsPager>
                                                            <Columns>
                                                                <dx:BootstrapGridViewTextColumn FieldName="id" ReadOnly="true" VisibleIndex="1" Visible="false">
                                                                    <SettingsEditForm Visible="False" />
                                                                </dx:BootstrapGridViewTextColumn>
                                                                <dx:BootstrapGridViewTextColumn FieldName="item_name" ReadOnly="true" VisibleIndex="3" Caption="إسم الصنف"></dx:BootstrapGridViewTextColumn>
                                                                <dx:BootstrapGridViewTextColumn FieldName="unit_id" ReadOnly="true" VisibleIndex="3" Caption="الوحدة"></dx:BootstrapGridViewTextColumn>
                                                                <dx:BootstrapGridViewTextColumn FieldName="date_" ReadOnly="true" VisibleIndex="6" Caption="تاريخ السعر">
                                                                    <SettingsEditForm Visible="False" />
                                                                </dx:BootstrapGridViewTextColumn>
                                                                <dx:BootstrapGridViewTextColumn Caption="سعر البيع" FieldName="sls_u_price" VisibleIndex="4">
                                                                    <PropertiesTextEdit DisplayFormatString="g">
                                                                        <ValidationSettings>
                                                                            <RequiredField IsRequired="True" />
                                                                        </ValidationSettings>
                                                                    </PropertiesTextEdit>
                                                                </dx:BootstrapGridViewTextColumn>
                                                                <dx:BootstrapGridViewTextColumn Caption="العملة" FieldName="curr_name" VisibleIndex="5">
                                                                </dx:BootstrapGridViewTextColumn>
                                                                <dx:BootstrapGridViewTextColumn FieldName="item_id" Visible="False" VisibleIndex="2">
                                                                </dx:BootstrapGridViewTextColumn>
                                                            </Columns>
                                                        </dx:BootstrapGridView>
														<asp:SqlDataSource runat="server" ID="SqlDataSource_unit_item" ProviderName='<%$ ConnectionStrings:ConnectionString.ProviderName %>' SelectCommand="select a.id,d.item_id,a.name item_name,b.name type_
		,d.sls_u_price*COALESCE((select u_val from unit_item where item_id=d.item_id and unit_id=d.unit_id),1) sls_u_price
                                            ,d.date_::text date_,0 cost_price,e.name curr_name,
(select name from units where id=d.unit_id) unit_id
        from items a,item_type b,item_price_history d,currency e
        where a.item_type_id=b.id and a.id=d.item_id and d.curr_id=e.id
		and a.is_active=1 and d.item_id=@item_id
         order by d.date_ desc,row_number() over() desc">
                                                            <SelectParameters>
                                                                <asp:Parameter Name="item_id" DefaultValue="0" Type="Int32" />
                                                            </SelectParameters>
                                                        </asp:SqlDataSource>
													
										</dx:ContentControl>
                                    </ContentCollection>
                                </dx:BootstrapCallbackPanel>
							</dx:ContentControl>
                        </ContentCollection>
                    </dx:BootstrapPopupControl>
				</div>
				<dx:ASPxGridViewExporter ID="Exporter" GridViewID="ASPxGridView1" runat="server"></dx:ASPxGridViewExporter>
				<div class="row">
					<div class="col d-flex justify-content-center">

				<dx:BootstrapComboBox runat="server" ID="ASPxComboBox1" ValueField="id" TextField="name" DataSourceID="SqlDataSource_comps">
                    <ClientSideEvents SelectedIndexChanged="function(s, e) { 
                              //  alert(s.GetValue());
							if (typeof(ASPxGridView1) != 'undefined')
             
                               // ASPxGridView1.PerformCallback(-1);
             ASPxGridView1.Refresh();
						
							
							}" />
                </dx:BootstrapComboBox>
				
					</div>
				</div>
				<asp:SqlDataSource runat="server" ID="SqlDataSource_comps" ProviderName='<%$ ConnectionStrings:ConnectionString.ProviderName %>' SelectCommand="select id,name from companies 
where id=@comp_id or 0=@user_id
order by id">
                    <SelectParameters>
                        <asp:SessionParameter Name="comp_id" SessionField="comp_id" Type="Int32" DefaultValue="0" />
                        <asp:SessionParameter Name="user_id" SessionField="user_id" Type="Int32" DefaultValue="-1" />
                    </SelectParameters>
                </asp:SqlDataSource>
				<uc1:fab runat="server" ID="fab1" />
				<div class="row" 
					id="container"
					>

					<div class="col w-100 m-0 p-0" dir="rtl"  >
				<dx:BootstrapGridView ID="ASPxGridView1" ClientInstanceName="ASPxGridView1" runat="server" AutoGenerateColumns="False" DataSourceID="SqlDataSource1"
                    KeyFieldName="id" OnToolbarItemClick="Grid_ToolbarItemClick" OnCellEditorInitialize="grid_CellEditorInitialize" OnRowInserting="ASPxGridView1_RowInserting" OnRowValidating="ASPxGridView1_RowValidating" OnInitNewRow="ASPxGridView1_InitNewRow" OnRowUpdating="ASPxGridView1_RowUpdating" OnCustomColumnDisplayText="ASPxGridView1_CustomColumnDisplayText">
                    <Settings ShowHeaderFilterButton="False"></Settings>
                    <SettingsBehavior AllowFocusedRow="True"></SettingsBehavior>
                    <SettingsBehavior AllowFocusedRow="True" EnableRowHotTrack="True" ConfirmDelete="True"></SettingsBehavior>
                    <SettingsAdaptivity AdaptivityMode="HideDataCells" AllowOnlyOneAdaptiveDetailExpanded="true" />
                    <SettingsDataSecurity AllowInsert="true" AllowDelete="false" AllowEdit="false" />
                    <SettingsCommandButton>
                        <NewButton Text='<%$ Resources:Resource,new_gv %>' />
                        <UpdateButton CssClass="bg-primary mx-2" IconCssClass="fa fa-save px-1" RenderMode="Button" Text='<%$ Resources:Resource,save_gv %>'>
                        </UpdateButton>

                        <CancelButton IconCssClass="fa fa-close" RenderMode="Button" Text='<%$ Resources:Resource,cancel_gv %>'></CancelButton>
                        <EditButton Text='<%$ Resources:Resource,edit_gv %>'></EditButton>
                    </SettingsCommandButton>
                    <CssClasses FocusedRow="td table-primary" PanelHeading="px-0 py-1">
                    </CssClasses>
                    <ClientSideEvents Init="OnGridViewInit" ToolbarItemClick="OnToolbarItemClick" RowDblClick="function(s, e) {

 //s.StartEditRow(e.visibleIndex);
    }" />
                    <Columns>
                        <dx:BootstrapGridViewBandColumn Caption="أسعار البيع" VisibleIndex="0">
                            <CssClasses HeaderCell="text-center text-bold" />
                            <Columns>
                                <dx:BootstrapGridViewCommandColumn Visible="false" ShowNewButtonInHeader="True" ShowEditButton="True" VisibleIndex="0"></dx:BootstrapGridViewCommandColumn>
                                <dx:BootstrapGridViewTextColumn FieldName="id" ReadOnly="true" VisibleIndex="1" Caption="رقم الصنف">
                                    <SettingsEditForm Visible="False" />
                                </dx:BootstrapGridViewTextColumn>

                                <dx:BootstrapGridViewTextColumn FieldName="cost_price" VisibleIndex="6" Caption="التكلفة" ReadOnly="True">
                                    <SettingsEditForm Visible="False" />
                                </dx:BootstrapGridViewTextColumn>

                                <dx:BootstrapGridViewTextColumn FieldName="local_curr" VisibleIndex="6" Caption="local_curr" ReadOnly="True" Visible="false">
                                    <SettingsEditForm Visible="False" />
                                </dx:BootstrapGridViewTextColumn>
                                <dx:BootstrapGridViewDateColumn FieldName="date_" VisibleIndex="7" Caption="تاريخ السعر">
                                    <PropertiesDateEdit EditFormatString="yyyy-MM-dd" DisplayFormatString="yyyy-MM-dd" DisplayFormatInEditMode="True">
                                        <ValidationSettings>
                                            <RequiredField IsRequired="True" />
                                        </ValidationSettings>
                                    </PropertiesDateEdit>
                                </dx:BootstrapGridViewDateColumn>
                                <dx:BootstrapGridViewDataColumn Caption="الأسعار القديمة" VisibleIndex="12">
                                    <DataItemTemplate>
								<a href="javascript:void(0);" onclick="OnMoreInfoClick(this, '<%# Container.KeyValue %>')" style="text-decoration: underline">الأسعار القديمة</a>
							</DataItemTemplate>
                                    <SettingsEditForm Visible="False" />
                                    <Settings AllowHeaderFilter="False"></Settings>
                                </dx:BootstrapGridViewDataColumn>
                                <dx:BootstrapGridViewSpinEditColumn Caption="سعر البيع" FieldName="sls_u_price" VisibleIndex="4">
                                    <PropertiesSpinEdit DisplayFormatString="g">
                                    </PropertiesSpinEdit>
                                </dx:BootstrapGridViewSpinEditColumn>
                                <dx:BootstrapGridViewComboBoxColumn Caption="إسم الصنف" FieldName="item_id" VisibleIndex="2">
                                    <PropertiesComboBox DataSourceID="SqlDataSource_items" TextField="name" ValueField="item_id">
                                        <ValidationSettings>
                                            <RequiredField IsRequired="True" />
                                        </ValidationSettings>
                                        <ClientSideEvents SelectedIndexChanged="function(s, e) { OnCountryChanged(s); }"></ClientSideEvents>
                                    </PropertiesComboBox>
                                </dx:BootstrapGridViewComboBoxColumn>
                                <dx:BootstrapGridViewComboBoxColumn Caption="الوحدة" FieldName="unit_id" VisibleIndex="3">
                                    <PropertiesComboBox TextField="name" ValueField="unit_id" DataSourceID="SqlDataSource_units" EnableSynchronization="False" ValueType="System.Int32">
                                        <ClientSideEvents EndCallback="OnEndCallback2" />
                                        <ValidationSettings>
                                            <RequiredField IsRequired="True" />
                                        </ValidationSettings>
                                    </PropertiesComboBox>
                                </dx:BootstrapGridViewComboBoxColumn>
                                <dx:BootstrapGridViewComboBoxColumn Caption="العملة" FieldName="curr_id" VisibleIndex="5">
                                    <PropertiesComboBox DataSourceID="SqlDataSource_currency" TextField="name" ValueField="curr_id">
                                    </PropertiesComboBox>
                                </dx:BootstrapGridViewComboBoxColumn>
                                <dx:BootstrapGridViewTextColumn Caption="مجموعة الصنف" FieldName="type_" VisibleIndex="3">
                                    <PropertiesTextEdit>
                                        <ValidationSettings>
                                            <RequiredField IsRequired="True" />
                                        </ValidationSettings>
                                    </PropertiesTextEdit>
                                    <SettingsEditForm Visible="False" />
                                </dx:BootstrapGridViewTextColumn>
                            </Columns>
                        </dx:BootstrapGridViewBandColumn>
                    </Columns>
                    <SettingsSearchPanel CustomEditorID="tbToolbarSearch" />
                    <Toolbars>
                        <dx:BootstrapGridViewToolbar Name="toolbar" Position="Top" ShowInsidePanel="True">
                            <Items>
                                <dx:BootstrapGridViewToolbarItem Command="New" Visible="False" Name="New" Text="إضافة سعر جديد" BeginGroup="True"></dx:BootstrapGridViewToolbarItem>
                                <dx:BootstrapGridViewToolbarItem BeginGroup="True">
                                    <Template>
												<dx:BootstrapButtonEdit Runat="server" ID="tbToolbarSearch" NullText="بحث ..." ClientSideEvents-ButtonClick="function(s,e) { search(e); }">
                                                    <ClearButton DisplayMode="Always"></ClearButton>
                                                    <Buttons>
                                                        <dx:BootstrapEditButton Visible="false" IconCssClass="fa fa-search text-dark" ButtonCssClass="bg-light border-0 p-1" />
                                                    </Buttons>
                                                </dx:BootstrapButtonEdit>


											</Template>
                                </dx:BootstrapGridViewToolbarItem>

                                <dx:BootstrapGridViewToolbarItem Command="Custom" ToolTip="PDF" BeginGroup="True" IconCssClass="fa fa-file-pdf-o" Name="ExportToPDF" Text=""></dx:BootstrapGridViewToolbarItem>

                                <dx:BootstrapGridViewToolbarItem Command="Custom" ToolTip="Excel" BeginGroup="True" IconCssClass="fa fa-file-excel-o" CssClass="mx-1" Name="ExportToXLSX" Text=""></dx:BootstrapGridViewToolbarItem>
                            </Items>
                        </dx:BootstrapGridViewToolbar>
                    </Toolbars>
                    <Templates>
                        <EditForm>
							<table style="width: 100%">
								<tr>
									<td>
										<dx:BootstrapGridViewTemplateReplacement ID="ASPxGridViewTemplateReplacement3" ReplacementType="EditFormEditors" runat="server">
                                        </dx:BootstrapGridViewTemplateReplacement>
									</td>
								</tr>
								<tr align="left">
									<td>
										<hr />
										<table width="50%">
											<tr>
												<td width="70%" align="left">
													<dx:BootstrapGridViewTemplateReplacement ID="ASPxGridViewTemplateReplacement1" ReplacementType="EditFormUpdateButton" runat="server">
                                                    </dx:BootstrapGridViewTemplateReplacement>

												</td>
												<td width="30%" align="center">
													<dx:BootstrapGridViewTemplateReplacement ID="ASPxGridViewTemplateReplacement2" ReplacementType="EditFormCancelButton" runat="server">
                                                    </dx:BootstrapGridViewTemplateReplacement>

												</td>
											</tr>
										</table>
									</td>
								</tr>
							</table>
						</EditForm>
                    </Templates>
                </dx:BootstrapGridView>
						</div>

				</div>
				<asp:SqlDataSource runat="server" ID="SqlDataSource_items" ProviderName='<%$ ConnectionStrings:ConnectionString.ProviderName %>' SelectCommand="select id,name,id item_id from items where comp_id=@comp_id order by id">
                    <SelectParameters>
                        <asp:ControlParameter ControlID="ASPxComboBox1" DefaultValue="-1" Name="comp_id" PropertyName="Value" Type="Int32" />
                    </SelectParameters>
                </asp:SqlDataSource>


				<asp:SqlDataSource runat="server" ID="SqlDataSource1" ProviderName='<%$ ConnectionStrings:ConnectionString.ProviderName %>' SelectCommand="select a.id,a.id item_id,a.name,b.name type_,a.is_active
		,round(d.sls_u_price*(select u_val from unit_item where item_id=d.item_id and unit_id=d.unit_id),@round) sls_u_price
        ,d.date_,
					round((select n_u*(select u_val from unit_item where item_id=d.item_id and unit_id=d.unit_id)
         from items_cost_calc where item_id=a.id order by rowid desc limit 1),@round)
        
        cost_price,(select code_name from currency where id=0) local_curr,
        d.curr_id,e.name curr_name,(select name from units where id=d.unit_id) unit_id,d.unit_id unit_id_
        from items a,item_type b,item_price d,currency e
        where a.item_type_id=b.id and a.id=d.item_id and d.curr_id=e.id
		and a.is_active=1 and a.comp_id=@comp_id
         order by d.date_ desc,row_number() over() desc">
                    <SelectParameters>
                        <asp:ControlParameter ControlID="ASPxComboBox1" DefaultValue="-1" Name="comp_id" PropertyName="Value" Type="Int32" />
                        <asp:SessionParameter DefaultValue="5" Name="round" SessionField="round" Type="Int32" />
                    </SelectParameters>
                </asp:SqlDataSource>
			</dx:ContentControl>
    </ContentCollection>
</dx:BootstrapCallbackPanel>


</div>
<asp:SqlDataSource runat="server" ID="SqlDataSource_currency" ProviderName='<%$ ConnectionStrings:ConnectionString.ProviderName %>' SelectCommand="select id,name,id curr_id from currency
order by id">
</asp:SqlDataSource>
<asp:SqlDataSource runat="server" ID="SqlDataSource_units" ProviderName='<%$ ConnectionStrings:ConnectionString.ProviderName %>' SelectCommand="select b.id,b.name,b.id unit_id from unit_item a,units b 
        where a.unit_id=b.id and  a.item_id=@item_id   ">
    <SelectParameters>
        <asp:Parameter Name="item_id" Type="Int32" DefaultValue="0" />
    </SelectParameters>
</asp:SqlDataSource>
