// Stand-in for SoftwareKey Protection PLUS (PLUSManaged), com.softwarekey.Client.Licensing.License:
// a licence read from a file in this stand-in's own signed XML format. Only a licence server could
// issue a read-only licence, and every call to the server refuses, so a License loads no file.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Runtime.CompilerServices;
using System.Xml.Linq;
using com.softwarekey.Client.Utils;

namespace com.softwarekey.Client.Licensing
{
    public class License
    {
        private class TimeServer
        {
            internal string Host;
            internal int Port, SendTimeout, ReceiveTimeout;
        }

        internal readonly Dictionary<string, string> Values = new Dictionary<string, string>();
        internal readonly AuthorEncryptionKey Key;
        private readonly List<SystemIdentifierAlgorithm> _algorithms;
        private readonly List<TimeServer> _timeServers = new List<TimeServer>();

        public License(AuthorEncryptionKey key, bool allowTrial, bool timeCheck, int productId, string productVersion, List<SystemIdentifierAlgorithm> algorithms)
        {
            Key = key;
            _algorithms = algorithms ?? new List<SystemIdentifierAlgorithm>();
            Set(productId, "ProductID");
            ProductVersion = productVersion;
            LastError = new LicenseError(LicenseError.NO_ERROR);
            Customer = new LicenseCustomer(this);
        }

        #region Fields of the licence
        public LicenseError LastError { get; protected set; }
        public LicenseCustomer Customer { get; private set; }
        public string ProductVersion { get { return Get(); } protected set { Set(value); } }
        public int LicenseID { get { return Int(); } }
        public int TriggerCode { get { return Int(); } }
        public string InstallationID { get { return Get(); } protected set { Set(value); } }
        public string InstallationName { get { return Get(); } }
        public DateTime EffectiveStartDate { get { return Date(); } protected set { Set(value); } }
        public DateTime EffectiveEndDate { get { return Date(); } protected set { Set(value); } }
        public int UserDefinedNumber1 { get { return Int(); } protected set { Set(value); } }
        public int UserDefinedNumber2 { get { return Int(); } protected set { Set(value); } }
        public int UserDefinedNumber3 { get { return Int(); } protected set { Set(value); } }
        public int UserDefinedNumber4 { get { return Int(); } protected set { Set(value); } }
        public int UserDefinedNumber5 { get { return Int(); } protected set { Set(value); } }
        public string UserDefinedString1 { get { return Get(); } }
        public string UserDefinedString2 { get { return Get(); } }
        public string UserDefinedString3 { get { return Get(); } }
        public string UserDefinedString4 { get { return Get(); } }
        public string UserDefinedString5 { get { return Get(); } }
        public string UserDefinedString6 { get { return Get(); } }
        public string UserDefinedString7 { get { return Get(); } }
        public string UserDefinedString8 { get { return Get(); } }
        public string UserDefinedString9 { get { return Get(); } }
        public string UserDefinedString10 { get { return Get(); } }
        public double UserDefinedFloat1 { get { return Dbl(); } }
        public double UserDefinedFloat2 { get { return Dbl(); } }
        public double UserDefinedFloat3 { get { return Dbl(); } }
        public double UserDefinedFloat4 { get { return Dbl(); } }
        public double UserDefinedFloat5 { get { return Dbl(); } }
        public DateTime UserDefinedDate1 { get { return Date(); } }
        public DateTime UserDefinedDate2 { get { return Date(); } }
        public DateTime UserDefinedDate3 { get { return Date(); } }
        public DateTime UserDefinedDate4 { get { return Date(); } }
        public DateTime UserDefinedDate5 { get { return Date(); } }

        internal string Get([CallerMemberName] string name = null)
        {
            string value;
            return Values.TryGetValue(name, out value) ? value : string.Empty;
        }

        internal void Set(object value, [CallerMemberName] string name = null)
        {
            Values[name] = value is DateTime ? ((DateTime)value).ToString("o", CultureInfo.InvariantCulture)
                : value is double ? ((double)value).ToString("R", CultureInfo.InvariantCulture)
                : Convert.ToString(value, CultureInfo.InvariantCulture);
        }

        private int Int([CallerMemberName] string name = null)
        {
            var s = Get(name);
            return s.Length == 0 ? 0 : int.Parse(s, CultureInfo.InvariantCulture);
        }

        private double Dbl([CallerMemberName] string name = null)
        {
            var s = Get(name);
            return s.Length == 0 ? 0 : double.Parse(s, CultureInfo.InvariantCulture);
        }

        internal DateTime Date([CallerMemberName] string name = null)
        {
            var s = Get(name);
            return s.Length == 0 ? DateTime.MinValue : DateTime.Parse(s, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind);
        }
        #endregion

        #region File format
        /// <summary>Writes the values as a signed XML document.</summary>
        internal static string Serialize(Dictionary<string, string> values, AuthorEncryptionKey key)
        {
            var root = new XElement("License", values.OrderBy(v => v.Key, StringComparer.Ordinal)
                .Select(v => new XElement("Value", new XAttribute("Name", v.Key), v.Value)));
            root.Add(new XElement("Signature", key.Sign(Canonical(values))));
            return root.ToString();
        }

        /// <summary>Reads a signed document; null (and the extended error) when it is not one or was altered.</summary>
        internal static Dictionary<string, string> Parse(string text, AuthorEncryptionKey key, out int extendedError)
        {
            XElement root;
            try
            {
                root = XElement.Parse(text, LoadOptions.PreserveWhitespace);
            }
            catch (System.Xml.XmlException)
            {
                root = null;
            }
            extendedError = LicenseError.EXT_INVALID_FORMAT;
            if (root == null || root.Name != "License") return null;
            var values = new Dictionary<string, string>();
            foreach (var v in root.Elements("Value"))
                values[(string)v.Attribute("Name") ?? string.Empty] = v.Value;
            var signature = root.Element("Signature");
            extendedError = signature == null ? LicenseError.EXT_NO_SIGNATURE : LicenseError.EXT_INVALID_SIGNATURE;
            if (signature == null || signature.Value != key.Sign(Canonical(values))) return null;
            extendedError = 0;
            return values;
        }

        private static string Canonical(Dictionary<string, string> values)
        {
            return string.Concat(values.OrderBy(v => v.Key, StringComparer.Ordinal)
                .Select(v => string.Format(CultureInfo.InvariantCulture, "{0}:{1}{2}:{3}", v.Key.Length, v.Key, v.Value.Length, v.Value)));
        }

        internal void Load(Dictionary<string, string> values)
        {
            Values.Clear();
            foreach (var v in values) Values[v.Key] = v.Value;
        }

        public bool LoadFile(string path)
        {
            string text;
            try
            {
                text = File.ReadAllText(path);
            }
            catch (Exception ex) when (ex is IOException || ex is UnauthorizedAccessException || ex is ArgumentException || ex is NotSupportedException)
            {
                LastError = new LicenseError(LicenseError.ERROR_LICENSE_FILE, LicenseError.EXT_FILE_NOT_FOUND, ex);
                return false;
            }
            int extendedError;
            var values = Parse(text, Key, out extendedError);
            if (values == null)
            {
                LastError = new LicenseError(LicenseError.ERROR_LICENSE_FILE, extendedError);
                return false;
            }
            // A file written on this computer (by a WritableLicense) is no licence issued by the server.
            if (!(this is WritableLicense))
            {
                LastError = new LicenseError(LicenseError.ERROR_LICENSE_FILE, LicenseError.EXT_NOT_SIGNED);
                return false;
            }
            Load(values);
            LastError = new LicenseError(LicenseError.NO_ERROR);
            return true;
        }
        #endregion

        #region System identifiers
        internal void StoreIdentifiers()
        {
            foreach (var algorithm in _algorithms)
                Values["Identifier." + algorithm.GetType().Name] = string.Join(";", algorithm.GetIdentifiers());
        }

        /// <summary>How many identifiers stored in the licence this computer still has.</summary>
        public int NumberOfMatchingIdentifiers
        {
            get
            {
                return _algorithms.Sum(a => Get("Identifier." + a.GetType().Name).Split(';')
                    .Intersect(a.GetIdentifiers()).Count(id => id.Length > 0));
            }
        }
        #endregion

        #region Time check
        public void AddTimeServerCheck(string server)
        {
            AddTimeServerCheck(server, 123, 1000, 1000);
        }

        public void AddTimeServerCheck(string server, int port, int sendTimeout, int receiveTimeout)
        {
            _timeServers.Add(new TimeServer { Host = server, Port = port, SendTimeout = sendTimeout, ReceiveTimeout = receiveTimeout });
        }

        /// <summary>
        /// Asks the time servers (SNTP) for the time: 9301 when one answers with a time more than a day
        /// away from this clock, 9302 when none answers. PLUS_TIME_SERVER, when set, names the host to ask
        /// instead (so runs and tests ask this machine).
        /// </summary>
        public bool CheckTimeAgainstServers()
        {
            Exception failure = null;
            foreach (var server in _timeServers)
            {
                try
                {
                    var serverTime = QueryTime(Environment.GetEnvironmentVariable("PLUS_TIME_SERVER") ?? server.Host, server);
                    if (Math.Abs((serverTime - DateTime.UtcNow).TotalDays) > 1)
                    {
                        LastError = new LicenseError(LicenseError.ERROR_TIME_INVALID);
                        return false;
                    }
                    return true;
                }
                catch (Exception ex) when (ex is SocketException || ex is InvalidDataException)
                {
                    failure = ex;
                }
            }
            if (failure == null) return true;
            LastError = new LicenseError(LicenseError.ERROR_NOMORERETRIES, failure);
            return false;
        }

        private static DateTime QueryTime(string host, TimeServer server)
        {
            using (var udp = new UdpClient())
            {
                udp.Client.SendTimeout = server.SendTimeout;
                udp.Client.ReceiveTimeout = server.ReceiveTimeout;
                udp.Connect(host, server.Port);
                var request = new byte[48];
                request[0] = 0x1B; // version 3, client mode
                udp.Send(request, request.Length);
                var from = new IPEndPoint(IPAddress.Any, 0);
                var reply = udp.Receive(ref from);
                if (reply.Length < 48) throw new InvalidDataException("Short reply from the time server.");
                ulong seconds = (ulong)reply[40] << 24 | (ulong)reply[41] << 16 | (ulong)reply[42] << 8 | reply[43];
                ulong fraction = (ulong)reply[44] << 24 | (ulong)reply[45] << 16 | (ulong)reply[46] << 8 | reply[47];
                return new DateTime(1900, 1, 1, 0, 0, 0, DateTimeKind.Utc).AddSeconds(seconds + fraction / 4294967296.0);
            }
        }
        #endregion

        #region Licence server (refuses every call)
        /// <summary>
        /// Each licence server method below ends here with a refused web service error and returns
        /// false without any network request, unlike PLUSManaged, which sends these calls to the
        /// licence server.
        /// </summary>
        private bool Refuse()
        {
            LastError = new LicenseError(LicenseError.ERROR_WEBSERVICE_REFUSED, LicenseError.EXT_GENERAL);
            return false;
        }

        public bool ActivateInstallationLicenseFile(int licenseId, string password, string url, ref string licenseFile)
        {
            return Refuse();
        }

        public bool RefreshLicense(string url, ref string licenseFile)
        {
            return Refuse();
        }

        public bool CheckInstallationStatus()
        {
            return Refuse();
        }

        public bool DeactivateInstallation(string url)
        {
            return Refuse();
        }
        #endregion
    }

    /// <summary>The customer named in a licence.</summary>
    public class LicenseCustomer
    {
        private readonly License _license;

        internal LicenseCustomer(License license)
        {
            _license = license;
        }

        public string FirstName { get { return Get(); } }
        public string LastName { get { return Get(); } }
        public string CompanyName { get { return Get(); } }
        public string Email { get { return Get(); } }
        public string Phone { get { return Get(); } }
        public string Address1 { get { return Get(); } }
        public string City { get { return Get(); } }
        public string StateProvince { get { return Get(); } }
        public string PostalCode { get { return Get(); } }

        private string Get([CallerMemberName] string name = null)
        {
            return _license.Get("Customer." + name);
        }
    }
}
