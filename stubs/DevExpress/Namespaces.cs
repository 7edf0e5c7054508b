// Stand-in for DevExpress (commercial, not served): namespaces that the code only imports (C# using / VB Imports)
// and uses no type of. A namespace exists in a referenced assembly only if it holds a type, so each holds one
// internal marker type. (DevExpress.Web.ASPxMenu, imported only by VB, is the menu class here.)
namespace DevExpress.ClipboardSource.SpreadsheetML { internal static class NamespaceMarker { } }
namespace DevExpress.CodeParser { internal static class NamespaceMarker { } }
namespace DevExpress.Data.Browsing.Design { internal static class NamespaceMarker { } }
namespace DevExpress.Data.Linq { internal static class NamespaceMarker { } }
namespace DevExpress.Data.Linq.Helpers { internal static class NamespaceMarker { } }
namespace DevExpress.Data.TreeList { internal static class NamespaceMarker { } }
namespace DevExpress.Richedit.Export.Doc { internal static class NamespaceMarker { } }
namespace DevExpress.Utils.Serializing { internal static class NamespaceMarker { } }
namespace DevExpress.Web.Internal { internal static class NamespaceMarker { } }
namespace DevExpress.Web.Rendering { internal static class NamespaceMarker { } }
namespace DevExpress.Xpo.DB { internal static class NamespaceMarker { } }
namespace DevExpress.Xpo.DB.Helpers { internal static class NamespaceMarker { } }
namespace DevExpress.XtraPrinting { internal static class NamespaceMarker { } }
namespace DevExpress.XtraPrinting.Native.LayoutAdjustment { internal static class NamespaceMarker { } }
namespace DevExpress.XtraPrinting.Native.Navigation { internal static class NamespaceMarker { } }
namespace DevExpress.XtraReports { internal static class NamespaceMarker { } }
namespace DevExpress.XtraReports.UI { internal static class NamespaceMarker { } }
namespace DevExpress.XtraReports.Web.ReportDesigner { internal static class NamespaceMarker { } }
namespace DevExpress.XtraReports.Web.WebDocumentViewer { internal static class NamespaceMarker { } }
namespace DevExpress.XtraSpellChecker.Native { internal static class NamespaceMarker { } }
namespace DevExpress.XtraTreeList { internal static class NamespaceMarker { } }
namespace DevExpress.XtraTreeList.Nodes { internal static class NamespaceMarker { } }
namespace DevExpress.Web.ASPxEditors { internal static class NamespaceMarker { } }
namespace DevExpress.Web.ASPxRoundPanel { internal static class NamespaceMarker { } }
namespace DevExpress.Web.ASPxThemes { internal static class NamespaceMarker { } }
