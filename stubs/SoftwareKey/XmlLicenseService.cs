// Stand-in for the program's generated SOAP proxy (web reference SOLOXML) of the licence server's
// XmlLicenseService. The server refuses every call: each throws a WebException without a response,
// and nothing is sent.
using System;
using System.Net;
using System.Xml;

namespace DRALAVIA.SOLOXML
{
    public class XmlLicenseService : IDisposable
    {
        private static XmlNode Refuse(string operation)
        {
            throw new WebException(string.Format("The licence server refused the request ({0}).", operation), WebExceptionStatus.ConnectFailure);
        }

        public XmlNode UpdateUserDefinedFields(XmlNode request)
        {
            return Refuse("UpdateUserDefinedFields");
        }

        public XmlNode InfoCheck(XmlNode request)
        {
            return Refuse("InfoCheck");
        }

        public XmlNode UpdateCheck(XmlNode request)
        {
            return Refuse("UpdateCheck");
        }

        public void Dispose()
        {
        }
    }
}
