/*
 * Registers the site's script and style bundles under fixed virtual paths, choosing between
 * CDN-backed and local-only bundles from one integer setting read once into x. When x is 1, each
 * third-party library bundle is built with a CDN address as well as a local file, and
 * bundles.UseCdn is switched on at the end so the CDN address is rendered. For any other value,
 * the same virtual paths map to local files only. The application's own page scripts are always
 * local, and optimizations are forced on last, so bundling and minification apply in every mode.
 */
using System.Web;
using System.Web.Optimization;

public class BundleConfig
{
    public static void RegisterBundles(BundleCollection bundles)
    {
    
	   // Read once and tested before each library bundle and again for UseCdn. Only the value 1
	   // selects CDN mode; 0, a negative or any other number takes the local branch everywhere.
	   int x = DB.fun.get_web_conf2("online");

		

	
		// Each of these maps one ~/bundles name to one page script. A render call must use exactly
		// this virtual path, so renaming one leaves any call that still uses the old name with
		// nothing to emit.
		bundles.Add(new ScriptBundle("~/bundles/js_add_bill").Include("~/pages/jsc/add_bill.js"));
		 bundles.Add(new ScriptBundle("~/bundles/js_bill_edit").Include("~/pages/jsc/bill_edit.js"));
		 bundles.Add(new ScriptBundle("~/bundles/js_doc_edit").Include("~/pages/jsc/doc_edit.js"));
		  bundles.Add(new ScriptBundle("~/bundles/js_add_adj").Include("~/pages/jsc/add_adj.js"));
		  
		  bundles.Add(new ScriptBundle("~/bundles/js_add_move").Include("~/pages/jsc/add_move.js"));
		   bundles.Add(new ScriptBundle("~/bundles/js_add_inv").Include("~/pages/jsc/add_inv.js"));
		  
		   bundles.Add(new ScriptBundle("~/bundles/js_global_js").Include("~/pages/jsc/global_js.js"));
		   bundles.Add(new ScriptBundle("~/bundles/js_fun").Include("~/pages/jsc/fun.js"));
		    bundles.Add(new ScriptBundle("~/bundles/js_gv_fab1").Include("~/pages/jsc/gv_fab1.js"));
		    bundles.Add(new ScriptBundle("~/bundles/js_jquery_min").Include("~/pages/jsc/jquery.min.js"));
		     // {version} is the bundling wildcard that matches whichever versioned jquery file is
		     // in that folder, so replacing the file with a newer one needs no change here.
		     bundles.Add(new ScriptBundle("~/bundles/scripts").Include("~/SwitcherResources/Scripts/jquery-{version}.js", "~/SwitcherResources/Scripts/bootstrap.min.js"));
            bundles.Add(new StyleBundle("~/bundles/styles").Include("~/SwitcherResources/Content/themes.css",
                "~/SwitcherResources/Content/pages.css"));

            // Carries no CDN path, so it stays local whatever x is.
            bundles.Add(new StyleBundle("~/bundles/styles_r").Include("~/Content/Site.css"));

		string online_font_awsome_css="https://cdnjs.cloudflare.com/ajax/libs/font-awesome/4.7.0/css/font-awesome.css";
		    // Both branches register the same virtual path, so a page renders it the same way in
		    // either mode. Only the second constructor argument, the CDN path, differs, and it is
		    // used only while UseCdn is true.
		    if(x==1)
			    {
				    bundles.Add(new StyleBundle("~/Content/vendors/font-awesome/css/styles_r",online_font_awsome_css).Include("~/Content/vendors/font-awesome/css/font-awesome.css"));
				  
				    
				    }
			    else
				    {
					    
					     bundles.Add(new StyleBundle("~/Content/vendors/font-awesome/css/styles_r").Include("~/Content/vendors/font-awesome/css/font-awesome.css"));
				    }
                    string online_bootstrap_icons_css="https://cdn.jsdelivr.net/npm/bootstrap-icons@1.10.5/font/bootstrap-icons.css";
			        if(x==1)
			            {
				          bundles.Add(new StyleBundle("~/Content/bootstrap-icons/font/styles_r",online_bootstrap_icons_css).Include("~/Content/bootstrap-icons/font/bootstrap-icons.css"));
				        
				        }
			        else
				        {
					        
					         bundles.Add(new StyleBundle("~/Content/bootstrap-icons/font/styles_r").Include("~/Content/bootstrap-icons/font/bootstrap-icons.css"));
				        }

			       string online_jquery_js="https://cdn.jsdelivr.net/npm/jquery@3.6.0/dist/jquery.min.js";
		    if(x==1)
			    {
				    bundles.Add(new ScriptBundle("~/bundles/js_jquery",online_jquery_js).Include("~/Scripts/jquery-3.5.1.min.js"));
				    
				    }
			    else
				    {
					    
					     bundles.Add(new ScriptBundle("~/bundles/js_jquery").Include("~/Scripts/jquery-3.5.1.min.js"));
				    }
    string online_bootstrap_js="https://cdn.usebootstrap.com/bootstrap/4.1.3/js/bootstrap.min.js";
		    if(x==1)
			    {
				    bundles.Add(new ScriptBundle("~/bundles/js_bootstrap",online_bootstrap_js).Include("~/Scripts/bootstrap.min.js"));
				    
				    }
			    else
				    {
					   
					     bundles.Add(new ScriptBundle("~/bundles/js_bootstrap").Include("~/Scripts/bootstrap.min.js"));
				    }

				    

				     string online_bootstrap_bundle_js="https://cdn.jsdelivr.net/npm/bootstrap@5.3.0/dist/js/bootstrap.bundle.min.js";
		            if(x==1)
			            {
				           bundles.Add(new ScriptBundle("~/bundles/js_bootstrap_bundle",online_bootstrap_bundle_js).Include("~/Scripts/bootstrap.js"));
				        
				        }
			        else
				        {
					        
					         bundles.Add(new ScriptBundle("~/bundles/js_bootstrap_bundle").Include("~/Scripts/bootstrap.js"));
				        }


						
string online_popper_js="https://cdn.jsdelivr.net/npm/@popperjs/core@2.11.8/dist/umd/popper.min.js";
		    if(x==1)
			    {
				    bundles.Add(new ScriptBundle("~/bundles/js_popper",online_popper_js).Include("~/Scripts/popper.min.js"));
				    
				    }
			    else
				    {
					    
					     bundles.Add(new ScriptBundle("~/bundles/js_popper").Include("~/Scripts/popper.min.js"));
				    }

				




string online_chartjs_js="https://cdnjs.cloudflare.com/ajax/libs/Chart.js/3.7.1/chart.js";
		    if(x==1)
			    {
				   bundles.Add(new ScriptBundle("~/bundles/js_chartjs",online_chartjs_js).Include("~/Scripts/chart.js"));
				    
				    }
			    else
				    {
					     bundles.Add(new ScriptBundle("~/bundles/js_chartjs").Include("~/Scripts/chart.js"));
				    }

				    // Built with a CDN path whatever x is. When x is not 1, UseCdn is set false
				    // below, so the local chart.min.js is served just as in the other local
				    // branches.
				    string online_chartjs_min_js="https://cdnjs.cloudflare.com/ajax/libs/Chart.js/3.7.1/chart.min.js";
				   bundles.Add(new ScriptBundle("~/bundles/js_chartjs_min",online_chartjs_min_js).Include("~/Scripts/chart.min.js"));
				   string online_chartjs_label_js="https://cdnjs.cloudflare.com/ajax/libs/chartjs-plugin-datalabels/2.0.0/chartjs-plugin-datalabels.min.js";
		    if(x==1)
			    {
				   bundles.Add(new ScriptBundle("~/bundles/js_chartjs_label",online_chartjs_label_js).Include("~/Scripts/chartjs-plugin-datalabels.min.js"));
				    
				    }
			    else
				    {
					     bundles.Add(new ScriptBundle("~/bundles/js_chartjs_label").Include("~/Scripts/chartjs-plugin-datalabels.min.js"));
				    }

				    string online_bootsrap_jss="https://cdn.jsdelivr.net/npm/bootstrap@5.3.0/dist/css/bootstrap.min.css";
		    if(x==1)
			    {
				    bundles.Add(new StyleBundle("~/bundles/styles_bootstrap",online_bootsrap_jss).Include("~/Content/bootstrap.min.css"));
				    }
			    else
				    {
					     bundles.Add(new StyleBundle("~/bundles/styles_bootstrap").Include("~/Content/bootstrap.min.css"));
				    }

            // styles_r, styles_r2 and styles_r3 all bundle the same Site.css under three virtual
            // paths. Any one of them serves that stylesheet.
            bundles.Add(new StyleBundle("~/bundles/styles_r2").Include("~/Content/Site.css"));
            bundles.Add(new StyleBundle("~/bundles/styles_r3").Include("~/Content/Site.css"));

              // Has no CDN path, unlike the styles_r bundle for the same file above, so it is
              // served locally in both modes.
              bundles.Add(new StyleBundle("~/Content/vendors/font-awesome/css/styles_r3").Include("~/Content/vendors/font-awesome/css/font-awesome.css"));          



        // Must follow the same x==1 test as the bundles above: a CDN path given to a bundle is
        // ignored while UseCdn is false.
        if (x==1)
            {
                bundles.UseCdn=true;
            }
		    else
		    {
		    bundles.UseCdn=false;
		    }

        // Forces bundling and minification even under debug compilation, where each file would
        // otherwise be emitted separately. CDN paths are also rendered only while optimizations
        // are on, so CDN mode depends on this line too.
        BundleTable.EnableOptimizations = true;

     }
}
