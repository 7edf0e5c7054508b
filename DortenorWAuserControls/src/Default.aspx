<%@ Page Language="VB" MasterPageFile="~/Main.master" AutoEventWireup="true" CodeFile="default.aspx.vb" Inherits="_Default" %>
<asp:Content runat="server" ID="Content1" ContentPlaceHolderID="MainContent">
    
    <!-- Functionality -->   
    <script>
    $(function () {
        loadApp();
        setup();
    });

    var Items = [];
    function escapeHtml(s) {
        return String(s).replace(/&/g, '&amp;').replace(/</g, '&lt;').replace(/>/g, '&gt;').replace(/"/g, '&quot;').replace(/'/g, '&#39;');
    }
    function LoadItems(snitms) {
        var UL = document.getElementById("UL1");
        var result = Items.filter(O => O.Text.toLowerCase().indexOf(snitms.toLowerCase()) > -1);
        UL['innerHTML'] = result.map(O => `<a class="list-group-item a1" onclick="ItemDetails(` + escapeHtml(O.Value.toString()) + `)" text="` + escapeHtml(O.Text) + `" href="#list-` + escapeHtml(O.Text.replace(' ','-')) + `">` + escapeHtml(O.Text) + `</a>`).join('');
    }

    function loadApp() {
        $.ajax({
            type: "POST",
            url: "Default.aspx/LoadApp",
            contentType: "application/json;charset=utf-8",
            dataType: "json",
            success: function (data) {
                Items = JSON.parse(data.d);
                let L1 = Items.length;
                if (L1 > 0) {
                    LoadItems(document.getElementById('txtItem').value);
                    $("#txtItem").keyup(function () {
                        $('#txtItem').autocomplete({
                            source: (function (rs, ad) {
                                var data = ad.content[0].innerText.length > 0 ? ad.content[0].innerText : '';
                                return ad.content.length > 0 ? $.map(Items, function (item) {
                                    return {
                                        label: item.Text,
                                        value: item.Value
                                    }
                                }) : [];
                            })
                        }).on('blur', function (ev) {
                        });
                    })
                }
            },
            failure: function (response) {
                alert('There was an error in loading the app.');
            }
        });
    }
    function ItemDetails(ItmId) {
        $.ajax({
            type: "POST",
            async: false,
            url: "Default.aspx/ItemDetails",
            data: JSON.stringify({ ItmId: ItmId }),
            contentType: "application/json;charset=utf-8",
            dataType: "json",
            success: function (data) {
                callback(data);        
            },
            failure: function (response) {
                alert('There was an error in item details.');
            }
        });
    }
    function callback(Stream) {
        var div1 = document.getElementById("div1");
        div1['innerHTML'] = JSON.parse(Stream.d);
    }
    </script>

<a href="#">


    <style>
        .kiss {
    }
    </style>
    <div class="row">
        <div class="col-md-12 paddingall">
            <div class="col-md-4 paddingall">
               
                <div style="border: 1px solid black;height:100%; width:100%; overflow:auto;">
                    <input type="search" id="txtItem" class="form-control" placeholder="Search ..." onkeyup="return LoadItems(this.value.trim());" />
                    <div class="list-group" id="UL1" style="height: auto; max-height: 600px; overflow:auto;">
                    </div>     
                </div>   
                
            </div>

            <div class="col-md-8 paddingall">
                <div class="tab-content kiss" style="max-height: 805px; overflow:auto;" >
                    <div id="div1" class="">
                        <div class="row ">
                
                            <aside class="col-md-8">
                                <div class="card" >
                                    <article class="gallery-wrap ">
                                        <div class="img-big-wrap">
                                            <div class="col-md-12 rounded">
                                            </div>
                                        </div>

                                        <div class="thumbs-wrap">
                                        </div>

                                    </article>
                                </div>
                            </aside>

                            <main class="col-xs-12">
                                <div class="col-md-12 flex-box">
                                    <div class="details-tools">
                                        <div class="btn-group" role="group">
                                            <a class="details-tool btn btn-slick btn-add-to-cart"
                                                data-toggle="modal" data-target=".bs-example-modal-lg">
                                                <i aria-hidden="true" class="fa fa-shopping-cart"></i>
                                                Order
                                            </a>
                                        </div>
                                        <div class="btn-group" role="group">
                                            <button id="btnwhishlist" type="button" class="details-tool btn btn-slick btn-add-to-wishlist" data-toggle="tooltip" data-placement="top" title="Add to Wishlist">
                                                <i aria-hidden="true" class="fa fa-heart"></i>
                                            </button>
                                            <button id="btncomparelist" type="button" class="details-tool btn btn-slick btn-add-to-comparelist" data-toggle="tooltip" data-placement="top" title="Compare">
                                                <i aria-hidden="true" class="fa fa fa-retweet"></i>
                                            </button>
                                        </div>
                                        <div class="btn-group" role="group">
                                            <button id="btnmail" type="button" class="details-tool btn btn-slick btn-add-to-email" data-toggle="tooltip" data-placement="top" title="Email">
                                                <i aria-hidden="true" class="fa fa-envelope"></i>
                                            </button>
                                            <button id="btnprint" type="button" class="details-tool btn btn-slick btn-add-to-print" data-toggle="tooltip" data-placement="top" title="Print">
                                                <i aria-hidden="true" class="fa fa-print"></i>
                                            </button>
                                            <button id="btnpdf" type="button" class="details-tool btn btn-slick btn-add-to-pdf" data-toggle="tooltip" data-placement="top" title="PDF">
                                                <i aria-hidden="true" class="fa fa-file-pdf-o"></i>
                                            </button>
                                        </div>
                                    </div>
                                </div>
                                <div class="tab-content">
                                    <div id="tab-description" class="tab-pane active" role="tabpanel">
                                        <p>
                                            <div class="col-md-12">
                                            </div>
                                        </p>
                                        <br />
                                        <div class="row row-grid-8 row-items">
                                            <div class="col-md-4 img_container">
                                                <div class="thumb thumb-tr">
                                                    <i class="fa  fa-calendar-check-o thumb-icon" aria-hidden="true"></i>
                                                    <p class="uppercase">Last Update</p>
                                                </div>
                                            </div>
                                            <div class="col-md-4 img_container">
                                                <div class="thumb thumb-tr">
                                                    <i class="fa fa-cubes thumb-icon" aria-hidden="true"></i>
                                                    <p class="uppercase">Stock Qty</p>
                                                </div>
                                            </div>
                                            <div class="col-md-4 img_container">
                                                <div class="thumb thumb-tr">
                                                    <i class="fa fa-building thumb-icon" aria-hidden="true"></i>
                                                    <p class="uppercase">Stores</p>
                                                </div>
                                            </div>
                                        </div>
                                    </div>
                                </div>
                            </main>

                        </div>
                    </div>
                </div>

                <div class="col-sm-12 paddingall">
                
                    <div class="text-center tabcleaners">
                        <a href="#divCleanThumbsBar" class="collapsed" data-toggle="collapse" aria-expanded="false">
                            <div class="col-lg-12 group-button2-thumbs" panel2="true" code3="A26">
                                <button type="button" class="btn btn-xs btn-group-xs">Other Units</button>
                            </div>
                        </a>
                    </div>
                </div>

            <div class="bottom-30"></div>

            <div id="divCleanThumbsBar" class="collapse in" aria-expanded="true">           
             <div class="text-center">
                        <div class="btn-filter-thumbs text-center">
                        </div>

                    </div>
            </div>

            </div>
        </div>
    </div>
    
</a>
</asp:Content>
