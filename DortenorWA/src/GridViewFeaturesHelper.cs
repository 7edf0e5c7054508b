/*
 * Applies a shared look and behaviour to Bootstrap grid views. SetupGlobalGridViewBehavior
 * restyles the toolbar named "toolbar": it matches each item by caption, tooltip or name to give
 * it an icon, and gives Edit and Delete a built-in command. It then appends a Back item, and in
 * read-only mode it also turns on header filters through show_gv_filter_checkboxes.
 * SetupGlobalCommandText blanks the text of the grid's own command buttons. Every method only
 * changes settings on the grid passed in.
 */
using DevExpress.Web;
using DevExpress.Web.Bootstrap;
using System;
using System.Linq;
using System.Web;

public class GridViewFeaturesHelper {
    public static string header_css = "bg-light text-dark";
    public GridViewFeaturesHelper() {

    }

    public static void SetupGlobalGridViewBehavior(DevExpress.Web.Bootstrap.BootstrapGridView gridView, string title_ = "", bool read_only = false) {
        if (gridView == null) { return; }
        
        if (gridView.Toolbars.FindByName("toolbar") != null) 
        { 
            gridView.Toolbars.FindByName("toolbar").CssClass = "p-0 m-0";
            gridView.Toolbars.FindByName("toolbar").SettingsAdaptivity.EnableCollapseRootItemsToIcons = true;

            // Both CSS class strings come from web configuration under the keys toolbar_r and
            // toolbar_item. tool_bar_cls is added only to the icons of New, Edit, Delete, Print
            // and Back.
            string tool_bar_cls = new DB.fun().get_web_conf("toolbar_r");
            string toolbar_item = new DB.fun().get_web_conf("toolbar_item");

            foreach (BootstrapGridViewToolbarItem item in gridView.Toolbars.FindByName("toolbar").Items) 
            {
                item.CssClass = toolbar_item;

                // Matching by tooltip as well as text keeps PDF and Excel recognised after their
                // text has been cleared below.
                if (item.Text.Equals("PDF") || item.ToolTip.Equals("PDF"))
                {
                    item.IconCssClass = "fa fa-file-pdf-o px-1";
                    item.Text = "";
                    item.ToolTip = "PDF";
                }
                else if (item.Text.Equals("Excel") || item.ToolTip.Equals("Excel")) 
                {
                    item.IconCssClass = "fa fa-file-excel-o px-1";
                    item.Text = "";
                    item.ToolTip = "Excel";
                }
                else if (item.Name.Equals("New"))
                {
                    item.IconCssClass = "fa fa-plus " + tool_bar_cls;
                }
                else if (item.Name.Equals("Edit"))
                {
                    item.IconCssClass = "fa fa-edit " + tool_bar_cls;
                    item.Command = BootstrapGridViewToolbarCommand.Edit;
                }
                else if (item.Name.Equals("Delete"))
                {
                    item.IconCssClass = "fa fa-trash " + tool_bar_cls;
                    item.Command = BootstrapGridViewToolbarCommand.Delete;
                }
                else if (item.Name.ToLower().Equals("print"))
                {
                    item.IconCssClass = "fa fa-print " + tool_bar_cls;
                }
                else if (item.Name.Equals("Import"))
                {
                    item.IconCssClass = "fa fa-upload px-1";
                    item.Text = "إستيراد من إكسل";
                    item.ToolTip = "Import";
                }
            }

            if (gridView.Toolbars.FindByName("toolbar").Items.Count >= 0)
            {
                // The Back item is added after the loop, so it ends up last in the toolbar.
                // BeginGroup sets it apart, and its Custom command carries the name btn_back.
                BootstrapGridViewToolbarItem item = new BootstrapGridViewToolbarItem("رجوع", "btn_back");
                item.BeginGroup = true;
                item.Command = BootstrapGridViewToolbarCommand.Custom;
                item.ToolTip = "Back";
                item.CssClass = toolbar_item + " mx-1";
                item.IconCssClass = "fa fa-arrow-circle-o-left " + tool_bar_cls;
                gridView.Toolbars.FindByName("toolbar").Items.Add(item);
            }
        }
               
        gridView.SettingsEditing.BatchEditSettings.KeepChangesOnCallbacks = DevExpress.Utils.DefaultBoolean.False;

        // Read-only grids lose the context menu and get header filter buttons with checked-list
        // filters.
        if (read_only) {
            gridView.SettingsContextMenu.Enabled = false;
            gridView.Settings.ShowHeaderFilterButton = true;

            show_gv_filter_checkboxes(gridView, true);
        }        

        gridView.CssClasses.HeaderRow = header_css;
        gridView.Styles.Header.CssClass = header_css;
    }

    public static void show_gv_filter_checkboxes(DevExpress.Web.Bootstrap.BootstrapGridView ASPxGridView1, bool flag_) {
        if(!flag_) { return; }

        foreach (BootstrapGridViewDataColumn column1 in ASPxGridView1.Columns.OfType<BootstrapGridViewDataColumn>()) {
            column1.SettingsHeaderFilter.Mode = GridHeaderFilterMode.CheckedList;
        }

        // This loop sets every data column to CheckedList again and then switches date columns to
        // DateRangeCalendar, so date columns end with the calendar filter.
        for (int kk = 0; kk < ASPxGridView1.DataColumns.Count; kk++) {
            ASPxGridView1.DataColumns[kk].SettingsHeaderFilter.Mode = GridHeaderFilterMode.CheckedList;

            if (ASPxGridView1.DataColumns[kk] is BootstrapGridViewDateColumn) {
                ASPxGridView1.DataColumns[kk].SettingsHeaderFilter.Mode = GridHeaderFilterMode.DateRangeCalendar;
            }
        }
    }

    public static void SetupGlobalCommandText(DevExpress.Web.Bootstrap.BootstrapGridView gridView)
    {
        if (gridView == null) { return; }

        // A single space replaces each command caption, so the command buttons show no words.
        gridView.SettingsCommandButton.NewButton.Text = @" ";
        gridView.SettingsCommandButton.EditButton.Text = @" ";  
        gridView.SettingsCommandButton.DeleteButton.Text = @" ";
        gridView.SettingsCommandButton.NewButton.Text = @" ";
        gridView.SettingsText.CommandNew = @" ";
        gridView.SettingsText.CommandEdit = @" ";
        gridView.SettingsText.CommandDelete = @" ";
    }
}
