/*
 * Persisted XPO object holding a first-name string and an integer ID; both setters go through
 * SetPropertyValue so the session sees each change.
 */
using DevExpress.Xpo;

namespace DortenorWA.OLD_App_Code
{
    public class Config_xpo : XPObject
    {

        public Config_xpo(Session session) : base(session) { }
        string fName;
        int fID;
        public string FirstName
        {
            get { return fName; }
            set { SetPropertyValue("FirstName", ref fName, value); }
        }
        public int ID
        {
            get { return fID; }
            set { SetPropertyValue("ID", ref fID, value); }
        }
    }
}
