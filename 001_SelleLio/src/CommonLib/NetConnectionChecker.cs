using System.Net.NetworkInformation;

namespace SmartClient.CommonLib
{
    /// <summary>
    /// The result of the last network check.
    /// </summary>
    public static class NetConnectionChecker
    {
        public static bool Connection { get; set; }
    }

    public static class CheckInternetConnection
    {
        /// <summary>
        /// True when a network connection is up.
        /// </summary>
        public static bool CheckNet()
        {
            return NetworkInterface.GetIsNetworkAvailable();
        }
    }
}
