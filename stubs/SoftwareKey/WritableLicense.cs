// Stand-in for SoftwareKey Protection PLUS (PLUSManaged), com.softwarekey.Client.Licensing.WritableLicense:
// a licence that this computer writes itself (a trial), kept in a file and in aliases.
using System;
using System.Collections.Generic;
using System.IO;
using com.softwarekey.Client.Utils;

namespace com.softwarekey.Client.Licensing
{
    public class WritableLicense : License
    {
        private readonly List<LicenseAlias> _aliases = new List<LicenseAlias>();

        public WritableLicense(AuthorEncryptionKey key, bool allowTrial, bool timeCheck, int productId, string productVersion, List<SystemIdentifierAlgorithm> algorithms)
            : base(key, allowTrial, timeCheck, productId, productVersion, algorithms)
        {
        }

        public new int UserDefinedNumber1 { get { return base.UserDefinedNumber1; } set { base.UserDefinedNumber1 = value; } }
        public new int UserDefinedNumber2 { get { return base.UserDefinedNumber2; } set { base.UserDefinedNumber2 = value; } }
        public new int UserDefinedNumber3 { get { return base.UserDefinedNumber3; } set { base.UserDefinedNumber3 = value; } }
        public new int UserDefinedNumber4 { get { return base.UserDefinedNumber4; } set { base.UserDefinedNumber4 = value; } }
        public new int UserDefinedNumber5 { get { return base.UserDefinedNumber5; } set { base.UserDefinedNumber5 = value; } }

        /// <summary>UTC time of the last write of the file or the aliases.</summary>
        public DateTime LastUpdated { get { return Date(); } set { Set(value); } }

        public List<LicenseAlias> Aliases
        {
            get { return _aliases; }
        }

        public void AddAlias(LicenseAlias alias)
        {
            _aliases.Add(alias);
        }

        private void Stamp()
        {
            LastUpdated = DateTime.UtcNow;
            StoreIdentifiers();
        }

        public bool WriteLicenseFile(string path)
        {
            Stamp();
            return WriteFile(path);
        }

        private bool WriteFile(string path)
        {
            try
            {
                File.WriteAllText(path, Serialize(Values, Key));
                return true;
            }
            catch (Exception ex) when (ex is IOException || ex is UnauthorizedAccessException || ex is ArgumentException || ex is NotSupportedException)
            {
                LastError = new LicenseError(LicenseError.ERROR_CANNOT_WRITE_LICENSEFILE, LicenseError.EXT_CANNOT_WRITE, ex);
                return false;
            }
        }

        /// <summary>Writes this licence to every alias; counts the aliases and those written.</summary>
        public bool WriteAliases(out int aliasCount, out int writtenAliases)
        {
            Stamp();
            aliasCount = _aliases.Count;
            writtenAliases = 0;
            foreach (var alias in _aliases)
            {
                try
                {
                    alias.Write(Serialize(Values, alias.Key));
                    writtenAliases++;
                }
                catch (Exception ex)
                {
                    LastError = new LicenseError(LicenseError.ERROR_CANNOT_WRITE_LICENSEFILE, LicenseError.EXT_CANNOT_WRITE, ex);
                }
            }
            return writtenAliases == aliasCount;
        }

        /// <summary>
        /// Reads every alias: counts those verified and those found. False when any is missing (9204)
        /// or found but not verified (9205, which wins).
        /// </summary>
        public bool CheckAliases(out int validAliases, out int foundAliases)
        {
            validAliases = 0;
            foundAliases = 0;
            LastError = new LicenseError(LicenseError.NO_ERROR);
            foreach (var alias in _aliases)
            {
                alias.Contents = null;
                string text;
                try
                {
                    text = alias.Read();
                }
                catch (Exception)
                {
                    text = null;
                }
                if (string.IsNullOrWhiteSpace(text))
                {
                    if (LastError.ErrorNumber == LicenseError.NO_ERROR)
                        LastError = new LicenseError(LicenseError.ERROR_ALIAS_MISSING);
                    continue;
                }
                foundAliases++;
                int extendedError;
                alias.Contents = Parse(text, alias.Key, out extendedError);
                if (alias.Contents == null)
                {
                    LastError = new LicenseError(LicenseError.ERROR_ALIAS_INVALID, extendedError);
                    continue;
                }
                validAliases++;
            }
            return validAliases == _aliases.Count;
        }

        /// <summary>Makes the alias's contents this licence's and writes them to the licence file.</summary>
        public bool WriteAliasToLicenseFile(LicenseAlias alias, string path)
        {
            if (alias == null || alias.Contents == null)
            {
                LastError = new LicenseError(LicenseError.ERROR_ALIAS_MISSING);
                return false;
            }
            Load(alias.Contents);
            return WriteFile(path);
        }
    }
}
