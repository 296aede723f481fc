/*
 * Collects a license's user-defined text, number, float and date fields, lets callers change them,
 * and sends them to the licensing web service as one XML update request. The constructor copies
 * the current values from the shared license singleton into settable properties. GetXMLNode builds
 * the request from those properties plus the stored license ID and password. Submit sends the
 * request and turns the server's result code into a yes/no answer, asking the user again for the
 * password when the server rejects it. Network and proxy failures are handled inside the send step
 * before Submit sees a code.
 */
using System;
using System.Net;
using System.Xml;
using System.Xml.Linq;
using DRALAVIA.SOLOXML;
using System.Windows.Forms;
using System.Globalization;

namespace DRALAVIA
{
    /// <summary>
    /// Meant to be built, adjusted through its properties, then sent with Submit; the properties
    /// are not re-read from the license after construction.
    /// </summary>
    public class clsLicenseUDFUpdate
    {
        #region Fields

        private readonly string _UdefChar10;

        #endregion

        #region Variables

        /// <summary>
        /// Shared singleton that supplies the license values, ID and password; a new password typed
        /// in Submit is written back here, so later requests use it.
        /// </summary>
        private readonly clsPlusManaged ppManaged = clsPlusManaged.GetSingleton();

        #endregion

        #region Constructors

        /// <summary>
        /// Takes a snapshot of the license's current user-defined values, so a caller only needs to
        /// set the fields it wants to change before submitting.
        /// </summary>
        public clsLicenseUDFUpdate()
        {
            UDefChar1 = ppManaged.License.UserDefinedString1;
            UDefChar2 = ppManaged.License.UserDefinedString2;
            UDefChar3 = ppManaged.License.UserDefinedString3;
            UDefChar4 = ppManaged.License.UserDefinedString4;
            UDefChar5 = ppManaged.License.UserDefinedString5;
            UDefChar6 = ppManaged.License.UserDefinedString6;
            UDefChar7 = ppManaged.License.UserDefinedString7;
            UDefChar8 = ppManaged.License.UserDefinedString8;
            UDefChar9 = ppManaged.License.UserDefinedString9;
            _UdefChar10 = ppManaged.License.UserDefinedString10;
            UDefNum1 = ppManaged.License.UserDefinedNumber1;
            UDefNum2 = ppManaged.License.UserDefinedNumber2;
            UDefNum3 = ppManaged.License.UserDefinedNumber3;
            UDefNum4 = ppManaged.License.UserDefinedNumber4;
            UDefNum5 = ppManaged.License.UserDefinedNumber5;
            UDefFloat1 = Convert.ToDouble(ppManaged.License.UserDefinedFloat1);
            UDefFloat2 = Convert.ToDouble(ppManaged.License.UserDefinedFloat2);
            UDefFloat3 = Convert.ToDouble(ppManaged.License.UserDefinedFloat3);
            UDefFloat4 = Convert.ToDouble(ppManaged.License.UserDefinedFloat4);
            UDefFloat5 = Convert.ToDouble(ppManaged.License.UserDefinedFloat5);
            UDefDate1 = ppManaged.License.UserDefinedDate1;
            UDefDate2 = ppManaged.License.UserDefinedDate2;
            UDefDate3 = ppManaged.License.UserDefinedDate3;
            UDefDate4 = ppManaged.License.UserDefinedDate4;
            UDefDate5 = ppManaged.License.UserDefinedDate5;
        }

        #endregion

        #region UDF to Update

        public string UDefChar1 { get; set; }
        public string UDefChar2 { get; set; }
        public string UDefChar3 { get; set; }
        public string UDefChar4 { get; set; }
        public string UDefChar5 { get; set; }
        public string UDefChar6 { get; set; }
        public string UDefChar7 { get; set; }
        public string UDefChar8 { get; set; }
        public string UDefChar9 { get; set; }
        /// <summary>
        /// Unlike the other fields this one cannot be set; it reads the license on each access, so
        /// the request always carries the license's current value.
        /// </summary>
        public string UDefChar10 { get { return ppManaged.License.UserDefinedString10; } }
        public int UDefNum1 { get; set; }
        public int UDefNum2 { get; set; }
        public int UDefNum3 { get; set; }
        public int UDefNum4 { get; set; }
        public int UDefNum5 { get; set; }
        public double UDefFloat1 { get; set; }
        public double UDefFloat2 { get; set; }
        public double UDefFloat3 { get; set; }
        public double UDefFloat4 { get; set; }
        public double UDefFloat5 { get; set; }
        public DateTime UDefDate1 { get; set; }
        public DateTime UDefDate2 { get; set; }
        public DateTime UDefDate3 { get; set; }
        public DateTime UDefDate4 { get; set; }
        public DateTime UDefDate5 { get; set; }

        #endregion

        /// <summary>
        /// Builds the request body by placing each value straight into an XML template, so a value
        /// containing markup characters such as '&lt;' or '&amp;' makes Parse throw; inside
        /// Submit_To_Server that exception is caught and becomes result -1.
        /// </summary>
        public XmlNode GetXMLNode
        {
            get
            {
                // Numbers, floats and dates are formatted with the invariant culture so the server
                // sees the same text on every machine, e.g. 1.5 stays "1.5" and is not written as
                // "1,5"; dates come out in the invariant month-first pattern.
                XElement newnode = XElement.Parse(
                    string.Format("<?xml version=\"1.0\" encoding=\"utf-8\"?>" +
                        "<UpdateUserDefinedFields xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\" xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\"><LicenseID>{0}</LicenseID><Password>{1}</Password>" +
                        "<UDefChar1>{2}</UDefChar1>" +
                        "<UDefChar2>{3}</UDefChar2>" +
                        "<UDefChar3>{4}</UDefChar3>" +
                        "<UDefChar4>{5}</UDefChar4>" +
                        "<UDefChar5>{6}</UDefChar5>" +
                        "<UDefChar6>{7}</UDefChar6>" +
                        "<UDefChar7>{8}</UDefChar7>" +
                        "<UDefChar8>{9}</UDefChar8>" +
                        "<UDefChar9>{10}</UDefChar9>" +
                        "<UDefChar10>{11}</UDefChar10>" +
                        "<UDefNum1>{12}</UDefNum1>" +
                        "<UDefNum2>{13}</UDefNum2>" +
                        "<UDefNum3>{14}</UDefNum3>" +
                        "<UDefNum4>{15}</UDefNum4>" +
                        "<UDefNum5>{16}</UDefNum5>" +
                        "<UDefFloat1>{17}</UDefFloat1>" +
                        "<UDefFloat2>{18}</UDefFloat2>" +
                        "<UDefFloat3>{19}</UDefFloat3>" +
                        "<UDefFloat4>{20}</UDefFloat4>" +
                        "<UDefFloat5>{21}</UDefFloat5>" +
                        "<UDefDate1>{22}</UDefDate1>" +
                        "<UDefDate2>{23}</UDefDate2>" +
                        "<UDefDate3>{24}</UDefDate3>" +
                        "<UDefDate4>{25}</UDefDate4>" +
                        "<UDefDate5>{26}</UDefDate5></UpdateUserDefinedFields>",
                        ppManaged.License_ID.ToString(CultureInfo.InvariantCulture),
                        ppManaged.License_Password,
                        UDefChar1 == ppManaged.License.Customer.FirstName ? string.Empty : UDefChar1,
                        UDefChar2 == ppManaged.License.Customer.LastName ? string.Empty : UDefChar2,
                        UDefChar3 == ppManaged.License.Customer.Email ? string.Empty : UDefChar3,
                        UDefChar4 == ppManaged.License.Customer.Phone ? string.Empty : UDefChar4,
                        UDefChar5 == ppManaged.License.Customer.Address1 ? string.Empty : UDefChar5,
                        UDefChar6 == string.Format("{0}, {1} {2}", ppManaged.License.Customer.City, ppManaged.License.Customer.StateProvince, ppManaged.License.Customer.PostalCode) ? string.Empty : UDefChar6,
                        UDefChar7,
                        UDefChar8,
                        UDefChar9,
                        UDefChar10,
                        UDefNum1.ToString(CultureInfo.InvariantCulture),
                        UDefNum2.ToString(CultureInfo.InvariantCulture),
                        UDefNum3.ToString(CultureInfo.InvariantCulture),
                        UDefNum4.ToString(CultureInfo.InvariantCulture),
                        UDefNum5.ToString(CultureInfo.InvariantCulture),
                        UDefFloat1.ToString(CultureInfo.InvariantCulture),
                        UDefFloat2.ToString(CultureInfo.InvariantCulture),
                        UDefFloat3.ToString(CultureInfo.InvariantCulture),
                        UDefFloat4.ToString(CultureInfo.InvariantCulture),
                        UDefFloat5.ToString(CultureInfo.InvariantCulture),
                        UDefDate1.ToString(CultureInfo.InvariantCulture),
                        UDefDate2.ToString(CultureInfo.InvariantCulture),
                        UDefDate3.ToString(CultureInfo.InvariantCulture),
                        UDefDate4.ToString(CultureInfo.InvariantCulture),
                        UDefDate5.ToString(CultureInfo.InvariantCulture)));

                // The XElement is serialized and reloaded as an XmlDocument because the service
                // call takes an XmlNode, which XmlDocument derives from.
                XmlDocument xmlDoc = new XmlDocument();
                xmlDoc.LoadXml(newnode.ToString());
                return xmlDoc;
            }
        }

        /// <summary>
        /// Maps the server result code to success: 0 is true, 100 (password rejected) prompts for a
        /// new password, -2 reports invalid XML, and every other code, including -1 from local
        /// failures, returns false with no extra message here.
        /// </summary>
        public bool Submit()
        {
            var result = Submit_To_Server();
            if (result == 0)
            {
                return true;
            }

            if(result == 100)
            {
                // The prompt is prefilled with the stored password, so a user who just presses OK
                // returns the same value and falls into the give-up branch below.
                var sPassword = Program.InputBox(Properties.Resources.ThePasswordWasRejected, string.Empty, ppManaged.License_Password);
                // A cancelled or empty prompt, or the unchanged password, clears the stored
                // password and stops; without this check the recursion below would resend the same
                // rejected password.
                if (string.IsNullOrEmpty(sPassword) || sPassword == ppManaged.License_Password)
                {
                    ppManaged.License_Password = string.Empty;
                    return false;
                }

                ppManaged.License_Password = sPassword;
                // Recursion retries with the new password and can repeat as long as the user keeps
                // typing different passwords that are also rejected.
                return Submit();
            }

            if(result == -2)
            {
                MessageBox.Show(@"Invalid XML was submitted to the Licensing Server.  Please remove any special characters from the input fields and try again.", Properties.Resources.AnErrorOccurred, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }

            return false;
        }

        /// <summary>
        /// Returns the server's ResultCode, or -1 when the request never gets a parsable answer;
        /// WebExceptions are handled separately so that a proxy login can be offered.
        /// </summary>
        private int Submit_To_Server()
        {
            // Stays -1 unless a server reply is parsed, so any failure path that does not set
            // result reports -1.
            var result = -1;
            using (var service = new XmlLicenseService())
            {
                if (service == null)
                {
                    return -1;
                }

                try
                {
                    // GetXMLNode is evaluated inside the try, so XML build errors and ResultCode
                    // parse errors both end up in the catch blocks.
                    result = pOutput(service.UpdateUserDefinedFields(GetXMLNode));
                }
                catch (WebException ex)
                {
                    // With no HTTP response the server was never reached, so the user is told why;
                    // other HTTP errors except 407 fall through and leave result at -1.
                    var response = (HttpWebResponse)ex.Response;
                    if (response == null)
                    {
                        string msg = ex.Status != WebExceptionStatus.Success
                         ? string.Format(Properties.Resources.httpDownloadFileServerNotReached, Environment.NewLine, ex.Message)
                         : string.Concat(Properties.Resources.httpDownloadFile, Environment.NewLine, ex.InnerException);

                        MessageBox.Show(msg,Properties.Resources.httpMsgboxTitle,MessageBoxButtons.OK,MessageBoxIcon.Error);
                    }
                    else if (response.StatusCode == HttpStatusCode.ProxyAuthenticationRequired)
                    {
                        // On a 407 proxy challenge the credentials dialog is shown, and its values
                        // are read back from the coordination singleton after OK.
                        NetworkCredential credentials = new NetworkCredential();

                        using (var form = new frmUserCredentials(string.Format("{0}{1}({2}) {3}",
                            Properties.Resources.httpCheckForUpdate, Environment.NewLine, response.StatusCode, response.StatusDescription)))
                        {
                            if (form.ShowDialog() == DialogResult.OK)
                            {
                                credentials.UserName = clsCoordination.GetSingleton().UserName;
                                credentials.Password = clsCoordination.GetSingleton().UserPassword;
                                credentials.Domain = clsCoordination.GetSingleton().UserDomain;
                                // Setting credentials on the default proxy affects every later
                                // WebRequest in the process, not just this retry.
                                WebRequest.DefaultWebProxy.Credentials = credentials;

                                try
                                {
                                    // Exactly one retry is made with the new proxy credentials; a
                                    // second failure shows a message and reports -1.
                                    result = pOutput(service.UpdateUserDefinedFields(GetXMLNode));
                                }
                                catch (Exception)
                                {
                                    MessageBox.Show(string.Concat(Properties.Resources.httpCheckForUpdate, Environment.NewLine, ex.Message),
                                      Properties.Resources.httpMsgboxTitle, MessageBoxButtons.OK, MessageBoxIcon.Error);
                                    result = -1;
                                }
                            }
                        }
                    }
                }
                catch (Exception)
                {
                    result = -1;
                }
            }

            return result;
        }

        /// <summary>
        /// Reads the ResultCode child element directly under the returned node and parses its text
        /// as a whole number with the invariant culture, e.g. "100" becomes 100; a missing element
        /// or non-numeric text throws, which Submit_To_Server turns into -1.
        /// </summary>
        private static int pOutput(XmlNode m_pXML)
        {
            var nerr = m_pXML.SelectSingleNode("ResultCode").InnerText;
            return nerr != null ? Convert.ToInt32(nerr, CultureInfo.InvariantCulture) : -1;
        }

    }
}
