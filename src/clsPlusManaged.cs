/*
 * Tracks the application's license state and chooses between a full license loaded from disk and a
 * trial license that is created, renewed or reset when no full license loads. ReloadLicense is the
 * central step: it sets the current license, the demo flag and validity, applies edition options
 * and raises LicenseStatusChanged. SaveLicense, DeactivateLicense, Days_Left and License_ID read
 * the state it leaves. License files, the trial alias file and the alias registry value use
 * different names on a virtual machine, so virtual and physical installs keep separate records.
 * Error messages and update checks against a web service are also built here.
 */
using System;
using System.IO;
using System.Net.NetworkInformation;
using System.Reflection;
using System.Windows.Forms;
using com.softwarekey.Client.Licensing;
using com.softwarekey.Client.Utils;
using com.softwarekey.Client.Utils.SystemComponent;
using com.softwarekey.Client.WebService;
using com.softwarekey.Client.WebService.XmlLicenseService;

using Microsoft.Win32;

namespace DRALAVIA
{
    public class clsPlusManaged
    {
        #region Constants
        internal const int PRODUCTID = 0;
        const string PRODUCTNAME = "Intermodulation Analysis System";
        /// <summary>
        /// Trial length in days, inserted into the expiry message that offers a reset.
        /// </summary>
        internal const int TRIAL_DAYS = 15;
        internal const string TRIAL_LIC_FILE = "TrialLicenseFile.xml";
        /// <summary>
        /// Number of trial resets allowed after a trial ends. It is compared in ReloadLicense with
        /// UserDefinedNumber5 on the trial license, where a reset stores it.
        /// </summary>
        internal const int MAX_DEMO_RESETS = 1;
        internal const int ALIASESREQUIRED = 1;
        internal const int IDENTIFIERMATCHES = 1;
        /// <summary>
        /// Reported by License_ID whenever the app is in demo mode or no valid license is loaded.
        /// </summary>
        internal const int GENERIC_LICENSE_ID = 61646735;
        #endregion

        #region Global Vars, Local Vars, Private Vars
        /// <summary>
        /// Per-user registry path built from the application's company and product names, such as
        /// Software\Company\Product; RemoveTrialAliases deletes the alias value under it.
        /// </summary>
        internal static readonly string TRIAL_ALIAS_REGKEY = string.Format("Software\\{0}\\{1}", Application.CompanyName, Application.ProductName);
        internal static AuthorEncryptionKey ServerKey
        {
            get
            {
                // A new key object is built on every read; it is passed to ClientLicense's base
                // constructor.
                return   new AuthorEncryptionKey(
                    "YOUR_ENCRYPTION_KEY_ID", // Pub. Key Exponent
                    "YOUR_ENCRYPTION_KEY", // Pub. Key 
                    false);
            }
        }
        public delegate void LicenseStatusChangedEventHandler(com.softwarekey.Client.Licensing.License License);

        /// <summary>
        /// Raised at the end of ReloadLicense with the license that became current.
        /// </summary>
        public event LicenseStatusChangedEventHandler LicenseStatusChanged;

        public static clsPlusManaged GetSingleton()
        {
            // The shared instance is created on the first call and returned on later calls; the
            // public constructor can still create separate instances.
            if (_thisInstance == null)
                _thisInstance = new clsPlusManaged();

            return _thisInstance;
        }

        private static clsPlusManaged _thisInstance;
        /// <summary>
        /// Assigned only on the trial path of ReloadLicense or in DeactivateLicense; SaveLicense
        /// reaches it only when _isDemo is true, which is set only on that trial path.
        /// </summary>
        private TrialLicense _trialLicense;
        /// <summary>
        /// Created once, using the path LicenseFilePath gives at construction time.
        /// </summary>
        private readonly ClientLicense _license;
        private bool _isLicenseValid;
        private bool _isDemo;
        private bool _IsProfessional;
        /// <summary>
        /// Refers to either _license or _trialLicense; it starts as the full license.
        /// </summary>
        private IClientLicense _currentLicense;
        /// <summary>
        /// Cached password; reading License_Password fills it by prompting the user while it is
        /// empty.
        /// </summary>
        private string _License_Password;

        public clsPlusManaged()
        {
            // Reading LicenseFilePath here runs a virtual machine check to pick the file name.
            _license = new ClientLicense(LicenseFilePath);
            _currentLicense = _license;
        }

        #endregion

        #region Public Vars
        public string Reg_First_Name
        {
            get
            {
                // Each Reg_ property prefers a user-defined string stored on the license and falls
                // back to the customer record when that string is null or empty. First name uses
                // string 1, and last name, email, phone, address and city line use strings 2 to 6
                // in that order.
                if (string.IsNullOrEmpty(_license.UserDefinedString1))
                    return _license.Customer.FirstName;

                return _license.UserDefinedString1;
            }
        }

        public string Reg_Last_Name
        {
            get
            {
                if (string.IsNullOrEmpty(_license.UserDefinedString2))
                    return _license.Customer.LastName;

                return _license.UserDefinedString2;
            }
        }

        public string Reg_Name
        {
            get
            {
                // First and last name joined by a space; when both are empty, the result is a
                // single space.
                return string.Format("{0} {1}", Reg_First_Name, Reg_Last_Name);
            }
        }

        public string Reg_Email
        {
            get
            {
                if (string.IsNullOrEmpty(_license.UserDefinedString3))
                    return _license.Customer.Email;

                return _license.UserDefinedString3;
            }
        }

        public string Reg_Phone
        {
            get
            {
                if (string.IsNullOrEmpty(_license.UserDefinedString4))
                    return _license.Customer.Phone;

                return _license.UserDefinedString4;
            }
        }

        public string Reg_Address1
        {
            get
            {
                if (string.IsNullOrEmpty(_license.UserDefinedString5))
                    return _license.Customer.Address1;

                return _license.UserDefinedString5;
            }
        }

        public string Reg_Address3
        {
            get
            {
                // The fallback builds a city line from three customer fields, for example
                // "Springfield, IL 62701".
                if (string.IsNullOrEmpty(_license.UserDefinedString6))
                    return String.Format("{0}, {1} {2}", _license.Customer.City, _license.Customer.StateProvince, _license.Customer.PostalCode);

                return _license.UserDefinedString6;
            }
        }

        public string Reg_Company
        {
            get
            {
                // No user-defined override exists for the company; it always comes from the
                // customer record.
                return _license.Customer.CompanyName;
            }
        }

        public static string LicenseFilePath
        {
            get
            {
                // The check runs again on every read. A virtual machine gets
                // VirtualLicenseFile.xml and a physical one gets LicenseFile.xml, both in the
                // application's base directory.
                VirtualMachineValidation vmv = new VirtualMachineValidation();
                if (vmv.IsVirtual)
                    return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "VirtualLicenseFile.xml");

                return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LicenseFile.xml");

            }
        }

        public static string TrialLicenseFilePath
        {
            get
            {
                // Same split as LicenseFilePath, for the trial file.
                VirtualMachineValidation vmv = new VirtualMachineValidation(new SystemComponentInformation());
                if (vmv.IsVirtual)
                    return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "VirtualTrialLicenseFile.xml");
                return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TrialLicenseFile.xml");
            }
        }

        public static string TrialAliasRegistryKey
        {
            get
            {
                // Name of the registry value under TRIAL_ALIAS_REGKEY; it differs on a virtual
                // machine so each keeps its own trial record.
                var vmv = new VirtualMachineValidation(new SystemComponentInformation());
                if (vmv.IsVirtual)
                    return "VirtualTrialLicenseAlias";
                return "TrialLicenseAlias";
            }
        }

        public static string TrialAliasFileLocation
        {
            get
            {
                // The alias file sits in the Windows system directory, with a distinct name on a
                // virtual machine.
                VirtualMachineValidation vmv = new VirtualMachineValidation(new SystemComponentInformation());
                if (vmv.IsVirtual)
                    return Path.Combine(Environment.SystemDirectory, "J4ID7HRR_V.xml");
                return Path.Combine(Environment.SystemDirectory, "J4ID7HRR.xml");

            }
        }

        internal static int RuntimeBackdateThresholdSeconds
        {
            // 60 times 5, that is 300 seconds.
            get { return ((60 * 5)); /*Five minutes */ }
        }

        public int License_ID
        {
            get
            {
                // The real license ID is returned only when a full license is loaded and valid;
                // demo mode or an invalid license gives GENERIC_LICENSE_ID.
                return (this._isDemo || !this._isLicenseValid) ? GENERIC_LICENSE_ID : this._license.LicenseID;
            }
        }

        public string License_Password
        {
            get
            {
                // When nothing is cached, the user is prompted through an input box. The answer is
                // cached even if it is empty, and an empty answer causes another prompt on the
                // next read.
                if (string.IsNullOrEmpty(_License_Password) || string.IsNullOrEmpty(_License_Password))
                    _License_Password = Program.InputBox(Properties.Resources.PleaseEnterLicensePassword, "Password", string.Empty);
                
                return _License_Password;
            }
            set
            {
                _License_Password = value;
            }
        }

        public int Days_Left
        {
           
            get
            {
                // Only demo mode counts days. For example, an end date five days after today gives
                // 5, and an end date in the past gives a negative number; full licenses report 0.
                if (_isDemo)
                {
                    TimeSpan TimeLeft = CurrentLicense.EffectiveEndDate - DateTime.Now.Date;
                    return (int)Math.Round(TimeLeft.TotalDays, 0);
                }
                return 0;
            }
        }

        public ClientLicense License
        {
            get { return _license; }
        }

        public bool IsLicenseValid
        {
            get { return _isLicenseValid; }
        }

        public bool IsDemo
        {
            get { return _isDemo; }
        }

        public IClientLicense CurrentLicense
        {
            get { return _currentLicense; }
        }

        public bool IsProfessional
        {
            get
            {
                // Recomputed from the full license's trigger code on every read, overwriting the
                // value SetLicenseOptions stored; 29 means professional, and whether a trial is
                // active is not considered here.
                _IsProfessional = _license.TriggerCode == 29; // Professional Version
                   return _IsProfessional;
            }
        }

        public static Version AssemblyVersion
        {
            // Version of the assembly holding this class; ClientLicense uses it as the product
            // version, and CurrentVersionNewer compares it with the version stored on the trial.
            get { return typeof(clsPlusManaged).Assembly.GetName().Version; }
        }

        #endregion

        #region Class Methods

        public void SaveLicense()
        {
            // Only a valid demo is saved: first the trial aliases and then the trial license file.
            // The alias save counts are discarded, and in every other state nothing is written.
            if (_isDemo && _isLicenseValid)
            {
                int Startdatesavecount;
                int Enddatesavecount;
                _trialLicense.WriteAliases(out Startdatesavecount, out Enddatesavecount);
                _trialLicense.WriteLicenseFile(TrialLicenseFilePath);
                return;
            }
        }

        /// <summary>
        /// This methods loads license file. If the license file
        /// is not valid, then a trial license is created or loaded.
        /// </summary>
        /// <returns></returns>
        public bool ReloadLicense()
        {
            // A full license that loads from its file wins, and the trial is not touched.
            if (_license.LoadFile())
            {
                _currentLicense = _license;
                _isDemo = false;
            }
            else
            {
                #region Trial License Check
                // The trial license is given both the full and the trial file paths.
                _trialLicense = new TrialLicense(LicenseFilePath, TrialLicenseFilePath);
                // When no trial file loads, a fresh trial is created and loaded. Failure to create
                // or to load it throws with _isLicenseValid left false, and the error text comes
                // from the full license's LastError.
                if (!_trialLicense.LoadFile())
                {
                    if (_trialLicense.CreateFreshTrial())
                    {
                        if (!_trialLicense.LoadFile())
                        {
                            _isLicenseValid = false;
                            throw new ApplicationException(string.Format(Properties.Resources.clsPlusManagedCannotLoadTrialLicenseX0, _license.LastError.ErrorString));
                        }
                    }
                    else
                    {
                        _isLicenseValid = false;
                        throw new ApplicationException(string.Format(Properties.Resources.clsPlusManagedCannotCreateTrialLicenseX0, _license.LastError.ErrorString));
                    }
                }

                // An invalid current license leads either to a fresh trial, when the running
                // version is newer than the one stored on the trial, or to an offer to reset an
                // expired trial.
                if (!_currentLicense.IsValid())
                {
                    #region CurrentVersionNewer
                    // If the current version of the product is "newer" than the version of the product that was last run
                    // by the customer, delete the trial aliases and recreate the trial to give your customer a new clean trial.
                    // This way, they will be able to evaluate your latest product
                    // with your latest trial period.  If you do not want to enable this functionality, simply remove this "if" code. 
                    if (CurrentVersionNewer(_trialLicense))
                    {
                        // Stored aliases are cleared before a fresh trial is created and loaded;
                        // failure throws as in the first trial creation.
                        RemoveTrialAliases();

                        _trialLicense = new TrialLicense(LicenseFilePath, TrialLicenseFilePath);

                        // Create a new trial
                        if (_trialLicense.CreateFreshTrial())
                        {
                            if (!_trialLicense.LoadFile())
                            {
                                _isLicenseValid = false;
                                throw new ApplicationException(string.Format(Properties.Resources.clsPlusManagedCannotLoadTrialLicenseX0, _license.LastError.ErrorString));
                            }

                        }
                        else
                        {
                            _isLicenseValid = false;
                            throw new ApplicationException(string.Format(Properties.Resources.clsPlusManagedCannotCreateTrialLicenseX0, _license.LastError.ErrorString));
                        }
                    }
                    #endregion
                    #region Trial Reset
                    else
                    {
                        // Check to see if end date has passed
                        if (DateTime.Now > _trialLicense.EffectiveEndDate)
                        {
                            // If trial end date has passed, ask customer if they want to
                            // "purchase the product" and replace the trial aliases with a new
                            // trial period
                            if (((com.softwarekey.Client.Licensing.License)_trialLicense).UserDefinedNumber5 < MAX_DEMO_RESETS
                                && MessageBox.Show(string.Format(Properties.Resources.DemoPeriodExpiredMessage, Environment.NewLine,
                                 Application.ProductName, Application.ProductVersion, TRIAL_DAYS, _trialLicense.EffectiveEndDate.ToShortDateString(), 1 - _license.UserDefinedNumber5),
                                 Properties.Resources.DemoPeriodExpiredTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Information) == DialogResult.Yes)
                            {
                                // A reset requires the trial's stored reset count to be below
                                // MAX_DEMO_RESETS and the user to answer Yes. For example, at the
                                // first expiry the count is 0 and a reset is offered; the reset
                                // stores 1, so the next expiry is not offered a reset.
                                RemoveTrialAliases();

                                // The new trial records the reset count so the limit holds for
                                // later reloads.
                                _trialLicense = new TrialLicense(LicenseFilePath, TrialLicenseFilePath)
                                {
                                    UserDefinedNumber5 = MAX_DEMO_RESETS
                                }; // this remembers how many times the 30 (15+15) day trial resets have happened on this machine

                                // Create a new trial
                                if (_trialLicense.CreateFreshTrial())
                                {
                                    if (!_trialLicense.LoadFile())
                                    {
                                        _isLicenseValid = false;
                                        throw new ApplicationException(string.Format(Properties.Resources.clsPlusManagedCannotLoadTrialLicenseX0, _license.LastError.ErrorString));
                                    }
                                }
                                else
                                {
                                    _isLicenseValid = false;
                                    throw new ApplicationException(string.Format(Properties.Resources.clsPlusManagedCannotCreateTrialLicenseX0, _license.LastError.ErrorString));
                                }
                            }
                        }
                    }
                    #endregion
                }

                // Whichever trial came out of the steps above becomes current, and demo mode is
                // set.
                _currentLicense = _trialLicense;
                _isDemo = true;
                _IsProfessional = false;
                #endregion
            }

            // Validity is recomputed from the current license, then edition options are applied
            // and listeners are notified in that order, so handlers see the updated flags.
            _isLicenseValid = _currentLicense.IsValid();
            SetLicenseOptions();
            if (LicenseStatusChanged != null) LicenseStatusChanged((com.softwarekey.Client.Licensing.License)_currentLicense);
            return _isLicenseValid;
        }

        public bool DeactivateLicense()
        {
            // Only a full license can be deactivated.
            if (_isDemo) // we are in a demo/trial mode
            {
                return false;
            }

            // Deactivate Client License File
            if (_license.DeactivateInstallation(Properties.Settings.Default.XmlActivationServiceUrl))
            {
                // force a demo mode, delete license file
                _trialLicense = new TrialLicense(LicenseFilePath, TrialLicenseFilePath);
                // After the server accepts the deactivation, the license file is deleted and an
                // expired trial is created so the app falls back to demo; File.Delete does not
                // throw when the file is absent.
                File.Delete(LicenseFilePath);

                if (_trialLicense.CreateExpiredTrial())
                {
                    _currentLicense = _trialLicense;

                    MessageBox.Show(Properties.Resources.clsPlusManagedDeactivationSuccessfully,
                        Properties.Resources.clsPlusManagedDeactivationDialogTitle, MessageBoxButtons.OK, MessageBoxIcon.Information);
                    return true;
                }
                // Reached when the server deactivated the license but the expired trial could not
                // be created; the file is already deleted by this point.
                MessageBox.Show(string.Format(Properties.Resources.clsPlusManagedDeactivationErrorWithReason, Environment.NewLine, ErrorMsgString(_license.LastError)),
                    Properties.Resources.clsPlusManagedDeactivationDialogTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return false;
            }
            else
            {
                // When the server refuses, the license is reloaded to restore the state before the
                // warning is shown.
                ReloadLicense();
                
                MessageBox.Show(string.Format(Properties.Resources.clsPlusManagedDeactivationErrorWithReason, Environment.NewLine, ErrorMsgString(_license.LastError)),
                    Properties.Resources.clsPlusManagedDeactivationDialogTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return false;
            }

        }

        public bool Check_For_Version_Update(
           ref UpdateCheck.UpdateAction ActionToTake,
           ref string LatestVersion,
           ref DateTime ReleaseDate,
           ref string URLInfo,
           bool Supress_Confirmation)
        {
            // The product ID is set, so the product name is ignored by the service.
            UpdateCheck updateCheck1 = new UpdateCheck
            {
                ProductID = PRODUCTID,
                CurrentVersion = Application.ProductVersion,
                // Ignored if product id is specified..
                ProductUpdateName = PRODUCTNAME,
            };

            // Returns false only when the web service call fails.
            if (!updateCheck1.CallWebService())
                return false;

            #region Action to take
            // The ref outputs change only when an action other than None is reported, so callers
            // should set them before the call.
            if (updateCheck1.ActionToTake != UpdateCheck.UpdateAction.None)
            {
                ActionToTake = updateCheck1.ActionToTake;
                LatestVersion = updateCheck1.LatestVersion;
                ReleaseDate = updateCheck1.ReleaseDate;
                URLInfo = updateCheck1.InformationUrl;
                return true;
            }
            #endregion

            return true;
        }

        /// <summary>
        /// This method wipes out the trial period aliases saved on this computer.
        /// </summary>
        public static void RemoveTrialAliases()
        {
            // The alias file is emptied rather than deleted, and then the registry value is
            // removed. If the key is missing, OpenSubKey returns null and the next line throws
            // into the catch. Any exception is swallowed, and a failure on the file step leaves
            // the registry untouched; the key is closed in finally whenever it was opened.
            RegistryKey k = null;
        
            try 
            {
                // remove trial aliases from user file (LockedEntropyByte)
                if (File.Exists(TrialAliasFileLocation))
                    File.WriteAllText(TrialAliasFileLocation, string.Empty);

                // remove trial aliases from the user's registry
                k = Registry.CurrentUser.OpenSubKey(TRIAL_ALIAS_REGKEY, true);
                k.DeleteValue(TrialAliasRegistryKey);
            }
            catch 
            {
             
            }
            finally
            {
                if (k != null)
                    k.Close();
            }
        }

        /// <summary>
        /// Returns a user friendly message for the error contained in the specified
        /// <param name="LastError">License Error</param>.
        /// </summary>
        /// <returns></returns>
        public string ErrorMsgString(LicenseError LastError)
        {
            var str1 = string.Empty;
            string str2;

            string contactsupport = Properties.Resources.clsPlusManagedContactSupport;

            #region License Activation/Refreshing Errors

            // Only main error numbers 9100 to 9101, a revoked installation ID and no more retries
            // get the two-line message; any other number returns the full license's own error
            // text. For example, 9100 with extended 5009 gives the 9100 message, a line break and
            // then the invalid-format message with support contact.
            if (LastError.ErrorNumber >= 9100 && LastError.ErrorNumber <= 9101)
            {
                str1 = string.Format(Properties.Resources.clsPlusManagedError9100to9101, Environment.NewLine, LastError.ErrorNumber);
            }
            else if (LastError.ErrorNumber == LicenseError.ERROR_INSTALLIDREVOKED)
            {
                str1 = Properties.Resources.clsPlusManagedError9102;
            }
            else if (LastError.ErrorNumber == LicenseError.ERROR_NOMORERETRIES)
            {
                str1 = Properties.Resources.clsPlusManagedError9302;
            }
            else
            {
                return _license.LastError.ToString();
            }
            #endregion
            #region other
            // Extended numbers 5000 to 5007 share one message that includes the number. Numbers
            // 5012, 5020, 5021 and any outside 5000 to 5022 fall to the generic message.
            if (LastError.ExtendedErrorNumber >= 5000 && LastError.ExtendedErrorNumber <= 5007)
            {
                // CommunicationError:
                str2 = string.Format(Properties.Resources.clsPlusManagedErrorStringCommunicationOrCryptography, Environment.NewLine, contactsupport, LastError.ExtendedErrorNumber);
            }
            else if (LastError.ExtendedErrorNumber == 5008)
            {
                // FileNotFound:
                str2 = string.Format(Properties.Resources.clsPlusManagedError5008, Environment.NewLine, contactsupport);
            }
            else if (LastError.ExtendedErrorNumber == 5009)
            {
                // InvalidFormat:
                str2 = string.Format(Properties.Resources.clsPlusManagedError5009, Environment.NewLine, contactsupport);
            }
            else if (LastError.ExtendedErrorNumber == 5010)
            {
                // CannotWriteLicenseFile:
                str2 = string.Format(Properties.Resources.clsPlusManagedError5010, Environment.NewLine, contactsupport);
            }
            else if (LastError.ExtendedErrorNumber == 5011)
            {
                // LicenseNotSigned:
                str2 = string.Format(Properties.Resources.clsPlusManagedError5011, Environment.NewLine, contactsupport);
            }
            else if (LastError.ExtendedErrorNumber == 5013)
            {
                // InternalInterfaceError:
                str2 = string.Format(Properties.Resources.clsPlusManagedError5013, Environment.NewLine, contactsupport);
            }
            else if (LastError.ExtendedErrorNumber == 5014)
            {
                // InternalError:
                str2 = string.Format(Properties.Resources.clsPlusManagedError5014, Environment.NewLine, contactsupport);
            }
            else if (LastError.ExtendedErrorNumber == 5015)
            {
                // GeneralLicensingError:
                str2 = string.Format(Properties.Resources.clsPlusManagedError5015, Environment.NewLine, contactsupport);
            }
            else if (LastError.ExtendedErrorNumber == 5016)
            {
                // InvalidElement:
                str2 = string.Format(Properties.Resources.clsPlusManagedError5016, Environment.NewLine, contactsupport);
            }
            else if (LastError.ExtendedErrorNumber == 5017)
            {
                // InsufficientBuffer:
                str2 = string.Format(Properties.Resources.clsPlusManagedError5017, Environment.NewLine, contactsupport);
            }
            else if (LastError.ExtendedErrorNumber == 5018)
            {
                // RequiresMessage:
                str2 = string.Format(Properties.Resources.clsPlusManagedError5018, Environment.NewLine, contactsupport);
            }
            else if (LastError.ExtendedErrorNumber == 5019)
            {
                // NoXmlSignature:
                str2 = string.Format(Properties.Resources.clsPlusManagedError5019, Environment.NewLine, contactsupport);
            }
            else if (LastError.ExtendedErrorNumber == 5022)
            {
                // InvalidXmlSignature:
                str2 = string.Format(Properties.Resources.clsPlusManagedError5022, Environment.NewLine, contactsupport);
            }
            else
            {
                str2 = string.Format(Properties.Resources.clsPlusManagedErrorExtendedOther, LastError.ExtendedErrorNumber);
            }

            #endregion

            // Index 0 is the line break, so the main message comes first and the extended message
            // follows on the next line.
            return string.Format("{1}{0}{2}", Environment.NewLine, str1, str2);
        }

        #endregion

        #region Private Methods
        private void SetLicenseOptions()
        {
            // A trial is never professional. A full license uses trigger code 28 for standard and
            // 29 for professional, and any other code leaves the flag unchanged.
            if (_currentLicense.IsTrial)
            {
                // IsTrial = true                    
                _IsProfessional = false;
            }
            else
                // Const: DRALAVIA_Standard_Version = 28  & DRALAVIA_Professional = 29 
                switch (License.TriggerCode)
                {
                    case 28:
                        {
                            _IsProfessional = false; // Standard Version
                            break;
                        }
                    case 29:
                        {
                            _IsProfessional = true; // Professoinal Version
                            break;
                        }
                }
        }

        /// <summary>
        /// This method used to either compare the trial aliases and determine it a trial
        /// reset should be performed or to determine the date that the trial was reset.
        /// date.
        /// </summary>
        /// <param name="_TrialLicense"></param>
        /// <returns></returns>
        private static bool CurrentVersionNewer(TrialLicense _TrialLicense)
        {
            var license = (com.softwarekey.Client.Licensing.License)_TrialLicense;
            return AssemblyVersion > new Version(license.UserDefinedNumber1, license.UserDefinedNumber2, license.UserDefinedNumber3, license.UserDefinedNumber4);
        }
        #endregion
    }
}
