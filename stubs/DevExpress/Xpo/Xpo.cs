// Stand-in for DevExpress (commercial, not served): DevExpress.Xpo, only what OLD_App_Code/Config_xpo.cs uses
// (an object bound to a session whose property setters go through SetPropertyValue). No persistence.
using System.Collections.Generic;

namespace DevExpress.Xpo
{
    public class Session { }

    public class XPObject
    {
        public XPObject(Session session) { Session = session; }
        public Session Session { get; }
        /// <summary>Stores the new value; true when it changed.</summary>
        protected bool SetPropertyValue<T>(string propertyName, ref T propertyValueHolder, T newValue)
        {
            if (EqualityComparer<T>.Default.Equals(propertyValueHolder, newValue)) return false;
            propertyValueHolder = newValue;
            return true;
        }
    }
}
