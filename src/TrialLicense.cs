using System;
using System.Collections.Generic;
using System.Linq;
using Microsoft.Win32;
using com.softwarekey.Client.Licensing;
using System.IO;

namespace DRALAVIA
{
    /// <summary>
    /// Trial licence for this product, written to and read from its own file. A full licence is
    /// only ever saved as raw server text to a separate path.
    /// </summary>
    public class TrialLicense : WritableLicense, IClientLicense
    {
        #region Fields
   
        /// <summary>
        /// Trial file path; used by LoadFile, IsValid and CreateFreshTrial.
        /// </summary>
        private string m_trialLicenseFilePath = string.Empty;
        private string m_licenseFilePath = string.Empty;
        
        #endregion

        #region Constructors
        
        /// <summary>
        /// Constructor for the TrialLicense class.
        /// </summary>
	    public TrialLicense(string licenseFilePath, string trialLicenseFilePath)
            // Set license properties
            : base(clsPlusManaged.ServerKey, // Server key
            true, // Allow trial
            true, // Time check file
            162496, // Module Code
            clsPlusManaged.AssemblyVersion.ToString(4), // Product Version
            // List of system identifier algorithms
            new List<SystemIdentifierAlgorithm>(new SystemIdentifierAlgorithm[]{
                new NicIdentifierAlgorithm(),
                new HardDiskVolumeSerialIdentifierAlgorithm()
            })
            )
        {


            // Add alias to use if license file is overwritten or moved
            AddAlias(new LicenseFileSystemAlias(clsPlusManaged.TrialAliasFileLocation, clsPlusManaged.ServerKey, true));
            // Both aliases live outside the trial file, so a deleted or replaced file can be
            // rebuilt from the newest alias.
            AddAlias(new LicenseWindowsRegistryAlias(clsPlusManaged.TRIAL_ALIAS_REGKEY, clsPlusManaged.ServerKey, true, RegistryHive.CurrentUser, clsPlusManaged.TrialAliasRegistryKey));
            // Add time servers to validate against
            AddTimeServerCheck("time.windows.com", 123, 750, 750);
            // Each server is queried on port 123 with the same two 750 values; how a failure is
            // handled is decided in IsValid.
            AddTimeServerCheck("time.nist.gov", 123, 750, 750);
            
            // Set product version 
            ProductVersion = clsPlusManaged.AssemblyVersion.ToString(4);

            //Set aversion number
            UserDefinedNumber1 = clsPlusManaged.AssemblyVersion.Major;
            // The four parts of the running assembly version are stored in the licence so it
            // records which build wrote it.
            UserDefinedNumber2 = clsPlusManaged.AssemblyVersion.Minor;
            UserDefinedNumber3 = clsPlusManaged.AssemblyVersion.Build;
            // MinorRevision is the low 16 bits of Revision, not the whole Revision value.
            UserDefinedNumber4 = clsPlusManaged.AssemblyVersion.MinorRevision;

            // Store the license file paths
            m_licenseFilePath = licenseFilePath;
            // Kept separate from the trial path so saving a full licence never overwrites the
            // trial file.
            m_trialLicenseFilePath = trialLicenseFilePath;
        }
	
        #endregion
        
        #region Public Methods

        /// <summary>
        /// Always loads the trial file, never the full licence path.
        /// </summary>
        public bool LoadFile()
        {
            return LoadFile(m_trialLicenseFilePath);
        }

        /// <summary>
        /// Fixed at true; this class describes only the trial, whatever file it has loaded.
        /// </summary>
        public bool IsTrial
        {
            get
            {
                return true;
            }
        }

        public DateTime EffectiveStartDate
        {
            get
            {
                return base.EffectiveStartDate;
            }
        }

        public DateTime EffectiveEndDate
        {
            get
            {
                return base.EffectiveEndDate;
            }
        }

        /// <summary>
        /// This method validates the license to ensure that it is valid. 
        /// It assumes that you have already loaded the license file.
        /// </summary>
        /// <returns>True only if the license file contains a valid license.</returns>
        public bool IsValid()
        {
            // Aliases
            int validAliases;
            int successfulAliases;
            var isValidAlias = this.CheckAliases(out validAliases, out successfulAliases);
            // Captured now because the checks below overwrite LastError, and the alias outcome is
            // reported only after the tamper check.
            var licenseError = LastError;

            // Tampering
            try
            {
                // A last-updated time in the future means the clock was moved back after the
                // licence was written.
                if (this.LastUpdated > DateTime.UtcNow)
                {
                    LastError = new LicenseError(9203);
                    return false;
                }
            }
            catch (System.Exception ex)
            {
                LastError = new LicenseError(9205, ex);
                return false;
            }

            //Upate trial expiration if needed
            var curTrialAlias = LicenseAlias.GetMostCurrentAlias(this.Aliases);
            // Only a newer alias replaces the file contents, so a copied-back older file cannot
            // extend the trial.
            if (curTrialAlias.LastUpdated > this.LastUpdated)
            {
                // Push the newest alias into the file and then to every alias, so all stored
                // copies agree again.
                WriteAliasToLicenseFile(curTrialAlias, m_trialLicenseFilePath);
                int validAliases1;
                int successfulAliases1;
                this.WriteAliases(out validAliases1, out successfulAliases1);
            }

            // Check alias data
            if (!isValidAlias)
            {
                // Bad aliases are tolerated while at least one alias was read, unless the saved
                // error number is 9205.
                if (successfulAliases < 1 || licenseError.ErrorNumber == 9205)
                {
                    LastError = licenseError;
                    return false;
                }
            }

            // Effective Start Date
            try
            {
                // Whole dates are compared in local time, so the time of day never changes the
                // result.
                if (DateTime.Now.Date < this.EffectiveStartDate.Date)
                {
                    LastError = new LicenseError(9202);
                    return false;
                }
            }
            catch (System.Exception ex)
            {
                LastError = new LicenseError(9001, ex);
                return false;
            }

            // Effectve End Date
            try
            {
                // The end day itself still passes. A trial created with a 15-day span runs from
                // day 0 through day 15, which is 16 calendar days.
                if (DateTime.Now.Date > this.EffectiveEndDate.Date)
                {
                    LastError = new LicenseError(9203);
                    return false;
                }
            }
            catch (System.Exception ex)
            {
                LastError = new LicenseError(9001, ex);
                return false;
            }

            // Time
            if (!this.CheckTimeAgainstServers())
            {
                // Note that for this product we have not chosen to allow invalid time
                // to hide other more restrictive states.
                if (LastError.ErrorNumber == 9301)
                {
                    // A failed time check only stops validation for error 9301; any other outcome
                    // falls through to the identity check.
                    return false;
                }
            }

            // Number of matching system identifiers
            if (this.NumberOfMatchingIdentifiers < 1)
            {
                // At least one network card or volume serial must still match this machine, or the
                // licence is treated as moved.
                LastError = new LicenseError(9400);
                return false;
            }

            return true;
        }

        /// <summary>
        /// Reuses an existing alias if there is one, so reinstalling cannot restart the trial
        /// period.
        /// </summary>
        public bool CreateFreshTrial()
        {
            int validAliases;
            int successfulAliases;

            //Reload alias in case it changed since it was set
            this.CheckAliases(out validAliases, out successfulAliases);

            // Deal with alias
            var trialAlias = LicenseAlias.GetMostCurrentAlias(this.Aliases);

            // Deal with dates
            int validDates;
            int successfulDates;
            // A non-minimum time means an earlier trial left an alias; its stored dates are
            // restored instead of new ones.
            if (trialAlias.LastUpdated != DateTime.MinValue)
            {
                // If this is a FRESH install, then we don't want to re-generate the startDate/endDate strings
                WriteAliasToLicenseFile(trialAlias, m_trialLicenseFilePath);
                WriteAliases(out validAliases, out successfulAliases);
                return true;
            }
            else
            {
                // Cleared so the new trial is tied to this machine only through the system
                // identifiers.
                this.InstallationID = string.Empty;
                base.EffectiveStartDate = DateTime.Now.Date;
                // Fifteen days after today, for example a start of day 0 and an end of day 15.
                base.EffectiveEndDate = DateTime.Now.Date.AddDays(15);
                WriteAliases(out validDates, out successfulDates);
                // The file is written only once at least one alias took the dates; otherwise a
                // deleted file could later be recreated fresh.
                if (successfulDates < 1) return false;
            }

            // Write to file
            return this.WriteLicenseFile(m_trialLicenseFilePath);
        }

        public bool CreateExpiredTrial()
        {
            // IMPORTANT!
            // This just deals with the case when the user has already used up all 15 days, so it only
            // creates an expired trial. 
            // In this case, the original trial file will not be overwritten,
            // because we don't need to put a new alias in there. The user has aleady stepped outside
            // the trial anyway, so there is no point. This way we can re-use the original registry
            // keys though (technically they should be identical anyway).
            // Also, a separate file and registry key store the important data which is NOT currently
            // checked at all in the software (i.e. Aliases, Effective Start/End Date) so that
            // if the user re-installs the software and gets a fresh trial, it won't cause any problems.

            string trialFile = clsPlusManaged.TRIAL_LIC_FILE;
            // Builds its own path under the program data folder instead of using the path passed
            // to the constructor.
            string trialFilePath = System.IO.Path.Combine(clsIO.subGetProgramDataDir(), trialFile);

            this.InstallationID = string.Empty;
            base.EffectiveStartDate = DateTime.Now.Date.AddDays(-1); // Yesterday, to force it to be expired
            base.EffectiveEndDate = DateTime.Now.Date.AddDays(-1); // Yesterday, to force it to be expired

            // Write to registry
            int validDates;
            int successfulDates;
            WriteAliases(out validDates, out successfulDates);
            // Aliases go first, so the expired dates survive even if the file write fails.
            if (successfulDates < 1) return false;

            // Write to file
            return this.WriteLicenseFile(trialFilePath);
        }

        /// <summary>
        /// This method is used to activate the license online.
        /// </summary>
        public bool ActivateOnline(int licenseId, string password)
        {
            // Get license file from server
            string licenseFileContents = string.Empty;
            // On failure the base class has set LastError, and nothing is written to disk.
            if (!this.ActivateInstallationLicenseFile(
                licenseId,
                password,
                Properties.Settings.Default.XmlActivationServiceUrl,
                ref licenseFileContents))
            {
                return false;
            }

            // Save license file
            return SaveLicenseFile(licenseFileContents);
        }

        /// <summary>
        /// This method is used to refresh the license online.
        /// </summary>
        public bool RefreshLicense()
        {
            // Get license file from server
            string licenseFileContents = string.Empty;
            // Calls the base overload with a service URL; this parameterless method is the public
            // entry point.
            if (!this.RefreshLicense(
                Properties.Settings.Default.XmlLicenseFileServiceUrl,
                ref licenseFileContents))
            {
                return false;
            }

            // Save license file
            if(!SaveLicenseFile(licenseFileContents))
            {
                return false;
            }

            return true;
        }

        /// <summary>
        /// Overwrites the full licence path with the server text as is; any IO exception becomes
        /// error 9201 and false.
        /// </summary>
        public bool SaveLicenseFile(string lfContent)
        {
            // Save the license file
            try
            {
                System.IO.File.WriteAllText(m_licenseFilePath, lfContent);
            }
            catch(Exception ex)
            {
                LastError = new LicenseError(9201, ex);
                return false;
            }
            return true;
        }

        #endregion Public methods
    }
}
