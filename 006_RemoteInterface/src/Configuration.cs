using System;

// Note: This project needs to be able to be referenced by the client and the server application.
// if one project is a web site and the other a windows service
// you would need to drop this file in the App_Code directory for the web site.

namespace RemoteInterface
{

        /// <summary>
        /// Callers get a proxy, so every call runs in the hosting domain.
        /// </summary>
        public class Configuration : MarshalByRefObject
        {
            private string sAppName = null;

            public Configuration()
            {
                // Captured once at construction, so it names the domain that created this object,
                // not the caller's.
                sAppName = System.AppDomain.CurrentDomain.FriendlyName; 
            }


            public string GetTypeOfSystemFromIPAddress(string ipaddress)
            {
                return sAppName;
            }

            public string GetParentApplication()
            {
                return sAppName;
            }
        }

}
