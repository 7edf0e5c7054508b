// Types and namespaces named by using / using static directives, from which nothing is used.
namespace dortenor.reports { public static class report_mangers { } }
namespace Dortenor.classes { static class NamespaceAnchor { } }
namespace DortenorWA.Account { static class NamespaceAnchor { } }
namespace DortenorWA.WebSite.Default { static class NamespaceAnchor { } }
namespace DortenorWA.Resources { static class NamespaceAnchor { } }
public partial class pages_account_details { }
public partial class pages_add_account { }
