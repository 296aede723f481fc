// Stand-in for the program's generated SOAP proxy (web reference SOLOXML) of the licence server's
// XmlLicenseService. Each call posts its request to Url (this machine) through the default web proxy,
// which may answer 407 for credentials; the server refuses every call: each ends in a WebException.
using System;
using System.IO;
using System.Net;
using System.Xml;

namespace DRALAVIA.SOLOXML
{
    public class XmlLicenseService : IDisposable
    {
        public string Url { get; set; } = "http://localhost/solo/webservices/XmlLicenseService.asmx";

        private XmlNode Refuse(string operation, XmlNode request)
        {
            var web = WebRequest.Create(Url);
            web.Method = "POST";
            web.ContentType = "text/xml; charset=utf-8";
            using (var writer = new StreamWriter(web.GetRequestStream()))
                writer.Write(request.OuterXml);
            web.GetResponse().Close();
            throw new WebException(string.Format("The licence server refused the request ({0}).", operation), WebExceptionStatus.ConnectFailure);
        }

        public XmlNode UpdateUserDefinedFields(XmlNode request)
        {
            return Refuse("UpdateUserDefinedFields", request);
        }

        public XmlNode InfoCheck(XmlNode request)
        {
            return Refuse("InfoCheck", request);
        }

        public XmlNode UpdateCheck(XmlNode request)
        {
            return Refuse("UpdateCheck", request);
        }

        public void Dispose()
        {
        }
    }
}
