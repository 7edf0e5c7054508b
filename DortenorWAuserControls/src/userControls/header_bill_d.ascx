<%@ Control Language="VB" AutoEventWireup="true" CodeBehind="header_bill_d.ascx.vb" Inherits="DortenorWA.userControls.header_bill_d" %>

<%@ Register Namespace="DevExpress.Web.Bootstrap" Assembly="DevExpress.Web.Bootstrap.v22.2, Version=22.2.8.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a" TagPrefix="dx" %>

<%@ Register Namespace="DevExpress.Web" Assembly="DevExpress.Web.v22.2, Version=22.2.8.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a" TagPrefix="dx" %>

<%@ Register Src="~/userControls/footer_bill.ascx" TagPrefix="uc1" TagName="footer_bill" %>

	<div class="row card-header p-0 m-0">
								<div class="col-5 d-flex justify-content-start p-0 m-0"  >
											
									
									<dx:BootstrapButton ID="btn_add" runat="server" AutoPostBack="false" UseSubmitBehavior="false"
                                       SettingsBootstrap-RenderOption="Primary"
                                      
                                        CssClasses-Icon="fa fa-save ps-1"  CssClasses-Control="px-1 mx-1"
                                        ClientInstanceName="btn_add"
                                        Text="حفظ">
                                        <ClientSideEvents Click=" function(s, e) { 
//alert(ASPxGridView1.batchEditApi.HasChanges()+':'+ASPxClientEdit.ValidateGroup('entryGroup'));
bill_save();
}
" />
                                            </dx:BootstrapButton>



											<dx:BootstrapButton ID="btn_delete" runat="server" AutoPostBack="false" UseSubmitBehavior="false"
										        SettingsBootstrap-RenderOption="Link"
										       
										        CssClasses-Icon="fa fa-trash ps-1" CssClasses-Control="px-1" Text="حذف" ClientInstanceName="btn_delete">
										        <ClientSideEvents Click="function(s, e) {

var r = confirm('تأكيد الجذف');
if(r==false) return;

      //  alert('delete');
 if(ASPxClientEdit.ValidateGroup('entryGroup')) {
      //  ASPxClientEdit.ClearGroup('entryGroup');
ASPxCallbackPanel1.PerformCallback(-1);	
        }
}" />
									        </dx:BootstrapButton>

									

											<dx:BootstrapButton ID="btn_print" runat="server" AutoPostBack="false" UseSubmitBehavior="false"
                                         CssClasses-Icon="fa fa-print ps-1"
                                        Text="طباعة"  CssClasses-Control="px-1 mx-1" ClientInstanceName="btn_print" SettingsBootstrap-RenderOption="Dark">
                                        <ClientSideEvents Click="function(s, e) {
      //  alert('print');
 print_bill();
}" />
                                            </dx:BootstrapButton>
									
									<dx:BootstrapButton ID="btn_add_m" runat="server"  UseSubmitBehavior="false" CssClasses-Control="px-1 mx-1" CssClasses-Icon="" Text="إضافة أمر إنتاج" Badge-CssClass="bg-info rounded-pill" ClientInstanceName="btn_add_m" AutoPostBack="false" >
						  <ClientSideEvents Click="function(s, e) { ASPxCallbackPanel1.PerformCallback(-600);}" />
                        </dx:BootstrapButton>
	


									</div>
									<div class="col-2 d-flex justify-content-center p-0 m-0"
										
										>
										<span class="align-middle">
										<dx:ASPxLabel ID="bill_title" ClientInstanceName="bill_title" CssClass="display-6 fs-5 card-title align-middle p-0 m-0" runat="server" Text="فاتورة بيع">
                            </dx:ASPxLabel>
										</span>
									</div>
										<div class="col-5">

												<uc1:footer_bill runat="server" id="footer_bill" />
										</div>
									</div>
