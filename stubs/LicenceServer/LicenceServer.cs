// Stand-in for the maker's licence / block-list / update server.
// The real server cannot be reached or had, so this stand-in refuses every request: no activation,
// no subscription, no block-list clearance, no update notice. It makes and accepts no key.
// DB.fun.check_lisence(), check_black_list_mac() and check_app_notify() ask it.
namespace Stubs.LicenceServer
{
    public sealed class LicenceReply
    {
        // Only the server creates replies, and it creates refusals only.
        private LicenceReply(string message) { Message = message; }

        public bool Granted { get { return false; } }
        public string Message { get; private set; }

        internal static LicenceReply Refuse(string request)
        {
            return new LicenceReply(request + ": refused (licence server not available)");
        }
    }

    public static class LicenceServer
    {
        public static LicenceReply Activate(string machine_id, string db_name)
        {
            return LicenceReply.Refuse("activation");
        }

        public static LicenceReply RequestSubscription(string machine_id, string contact)
        {
            return LicenceReply.Refuse("subscription request");
        }

        public static LicenceReply CheckBlockList(string machine_id)
        {
            return LicenceReply.Refuse("block-list check");
        }

        public static LicenceReply CheckUpdate(string app_ver)
        {
            return LicenceReply.Refuse("update notice");
        }
    }
}
