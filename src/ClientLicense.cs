/*
 * Wraps a hardware-bound license that is read from and written to one path fixed at construction.
 * The base license is set up with the server key, product ID and four-part assembly version, and
 * with network adapter and disk volume serial identifiers that the machine must match. Callers
 * load the file with LoadFile and check it with IsValid. ActivateOnline and RefreshLicense fetch
 * new file content from a web service and pass it to SaveLicenseFile, so the next LoadFile reads
 * the updated license.
 */
namespace DRALAVIA
{
    using System;
    using System.Collections.Generic;
    using System.IO;
    using com.softwarekey.Client.Licensing;
    using com.softwarekey.Client.Utils;
    using com.softwarekey.Client.WebService;
    using com.softwarekey.Client.WebService.XmlLicenseService;

    public class ClientLicense : License, IClientLicense
    {
        /// <summary>
        /// Set once by the constructor; every load and save in this class uses this path.
        /// </summary>
        private readonly string m_licenseFilePath = string.Empty;

        public ClientLicense(string licenseFilePath)
            : base(clsPlusManaged.ServerKey
                , true
                , true
                , clsPlusManaged.PRODUCTID
                , clsPlusManaged.AssemblyVersion.ToString(4)
                , new List<SystemIdentifierAlgorithm>(new SystemIdentifierAlgorithm[] { new NicIdentifierAlgorithm(), new HardDiskVolumeSerialIdentifierAlgorithm() }))
        {
            // Must have a Matching hardware identifier Count > 0

            this.AddTimeServerCheck("time.windows.com");
            this.AddTimeServerCheck("time.nist.gov");

            this.ProductVersion = clsPlusManaged.AssemblyVersion.ToString(4);
            m_licenseFilePath = licenseFilePath;
        }

        public bool LoadFile()
        {
            return base.LoadFile(m_licenseFilePath);
        }
        public System.DateTime EffectiveStartDate
        {
            get { return base.EffectiveStartDate; }
        }

        public System.DateTime EffectiveEndDate
        {
            get { return base.EffectiveEndDate; }
        }

        /// <summary>
        /// This class always reports a full license; the manager's SetLicenseOptions reads this
        /// flag to choose trial or edition options.
        /// </summary>
        public bool IsTrial
        {
            get
            {
                return false;
            }
        }

        public bool IsValid()
        {
            LicenseError Error;
            // check the license file
            Error = new com.softwarekey.Client.Licensing.LicenseError(LicenseError.NO_ERROR);
            // The server check runs only when the activation service URL can be reached, so an
            // offline machine skips it. A failed check blocks the license only when the error is a
            // revoked installation ID; any other failure falls through to the hardware test.
            if (clsDownloadDataFromWeb.IsDestinationAvailable(Properties.Settings.Default.XmlActivationServiceUrl))
            {
              if (!CheckInstallationStatus())
                 if (this.LastError.ErrorNumber == LicenseError.ERROR_INSTALLIDREVOKED)
                    return false;
            }
             
            // At least one configured hardware identifier must match this machine; otherwise
            // LastError is set to a machine error for the caller to report.
            if (this.NumberOfMatchingIdentifiers < 1)
            {
                LastError = new LicenseError(LicenseError.ERROR_MACHINE);
                return false; 
            }
             
            return true;
            
        }

        public bool ActivateOnline(int licenseId, string password)
        {
            string licenseFile = string.Empty;
            // Activation fills licenseFile with the downloaded content. If activation fails,
            // nothing is written and the existing file is left as it was.
            if (!this.ActivateInstallationLicenseFile(licenseId, password, Properties.Settings.Default.XmlActivationServiceUrl, ref licenseFile))
                return false;

            if (!SaveLicenseFile(licenseFile))
                return false;

            return true;
        }

        public bool RefreshLicense()
        {
            string licenseFileContent = string.Empty;
            // Same flow as ActivateOnline, but against the license file service URL, and the
            // refreshed content overwrites the file.
            if (!base.RefreshLicense(Properties.Settings.Default.XmlLicenseFileServiceUrl, ref licenseFileContent))
                return false;

            if (!SaveLicenseFile(licenseFileContent))
                return false;
            
            return true;
        }

        public bool SaveLicenseFile(string lfContent)
        {
            // Any existing file at the path is replaced. Any exception is stored in LastError as a
            // cannot-write error with the exception attached, and false is returned instead of
            // throwing.
            try
            {
                File.WriteAllText(m_licenseFilePath, lfContent);
            }
            catch (Exception e)
            {
                LastError = new LicenseError(LicenseError.ERROR_CANNOT_WRITE_LICENSEFILE, e);
                return false;
            }

            return true;
        }
    }
}
