using System.Configuration;

namespace SelleLio.BusinessAcessLayer
{
    /// <summary>
    /// The web API's base address, from the setting BaseURIString in App.config.
    /// </summary>
    public class ConnectionAccess
    {
        public string BaseURIString
        {
            get { return ConfigurationManager.AppSettings["BaseURIString"]; }
        }
    }
}
