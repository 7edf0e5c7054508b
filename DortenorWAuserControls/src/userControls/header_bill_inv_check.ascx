<%@ Control Language="VB" AutoEventWireup="true" CodeBehind="header_bill_inv_check.ascx.vb" Inherits="DortenorWA.userControls.header_bill_inv_check" %>

<%@ Register Namespace="DevExpress.Web.Bootstrap" Assembly="DevExpress.Web.Bootstrap.v22.2, Version=22.2.8.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a" TagPrefix="dx" %>

<%@ Register Src="~/userControls/header_bill_d.ascx" TagPrefix="uc1" TagName="header_bill_d" %>


<%@ Register Namespace="DevExpress.Web" Assembly="DevExpress.Web.v22.2, Version=22.2.8.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a" TagPrefix="dx" %>

<%@ Register Src="~/userControls/footer_bill.ascx" TagPrefix="uc1" TagName="footer_bill" %>


	<div class="row card-header p-0 m-0">
								<div class="col-5 d-flex justify-content-start p-0 m-0"  >
											
       <dx:BootstrapButton ID="btn_add" runat="server" AutoPostBack="false" SettingsBootstrap-RenderOption="Primary" CssClasses-Icon="fa fa-check" CssClasses-Control="px-1 mx-1" ClientInstanceName="btn_add" Text="ترحيل فوارق العجز والوفر" >
                                          <ClientSideEvents Click="function(s, e) {
                                                    
  
var r = confirm('تأكيد الترحيل');
if(r==false) return;

       ASPxCallbackPanel1.PerformCallback(1);	

}" />
                                            </dx:BootstrapButton>
                                         <dx:BootstrapButton ID="btn_print" runat="server" AutoPostBack="false" ClientInstanceName="btn_print" CssClasses-Icon="fa fa-print px-1" CssClasses-Control="px-1 mx-1" SettingsBootstrap-RenderOption="Dark" Text="طباعة" >
                                            <ClientSideEvents Click="function(s, e) {
      //  alert('print');
 if(ASPxClientEdit.ValidateGroup('entryGroup')) {
      //  ASPxClientEdit.ClearGroup('entryGroup');
ASPxCallbackPanel1.PerformCallback(5);//print	
        }
}" />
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
