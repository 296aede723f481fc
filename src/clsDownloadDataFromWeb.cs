using System;
using System.Net;

namespace DRALAVIA
{
    internal static class clsDownloadDataFromWeb
    {
        private const int TIMEOUT_MS = 5000;

        /// <summary>
        /// True when the server at the address answers, whatever its HTTP status. False when the
        /// name does not resolve, the connection fails or the request times out.
        /// </summary>
        internal static bool IsDestinationAvailable(string url)
        {
            try
            {
                var request = (HttpWebRequest)WebRequest.Create(url);
                request.Method = "HEAD";
                request.Timeout = TIMEOUT_MS;
                using (request.GetResponse())
                {
                    return true;
                }
            }
            catch (WebException ex)
            {
                if (ex.Response != null)
                {
                    ex.Response.Close();
                    return true;
                }
                return false;
            }
            catch (Exception)
            {
                return false;
            }
        }
    }
}
