// Stand-in for SoftwareKey Protection PLUS (PLUSManaged), com.softwarekey.Client.Licensing aliases:
// copies of a writable licence kept in a file or in a registry value.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Globalization;
using com.softwarekey.Client.Utils;
using Microsoft.Win32;

namespace com.softwarekey.Client.Licensing
{
    public abstract class LicenseAlias
    {
        internal readonly AuthorEncryptionKey Key;

        /// <summary>The verified values last read by CheckAliases; null when none.</summary>
        internal Dictionary<string, string> Contents;

        protected LicenseAlias(AuthorEncryptionKey key)
        {
            Key = key;
        }

        internal abstract string Read();

        internal abstract void Write(string text);

        public DateTime LastUpdated
        {
            get
            {
                string value;
                return Contents != null && Contents.TryGetValue("LastUpdated", out value)
                    ? DateTime.Parse(value, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind) : DateTime.MinValue;
            }
        }

        /// <summary>The alias written last (the first one when none was read).</summary>
        public static LicenseAlias GetMostCurrentAlias(List<LicenseAlias> aliases)
        {
            return aliases.OrderByDescending(a => a.LastUpdated).FirstOrDefault();
        }
    }

    public class LicenseFileSystemAlias : LicenseAlias
    {
        private readonly string _path;

        public LicenseFileSystemAlias(string path, AuthorEncryptionKey key, bool hidden) : base(key)
        {
            // This stub ignores hidden and writes a plain file; in PLUSManaged it makes the alias
            // file hidden.
            _path = path;
        }

        internal override string Read()
        {
            return File.Exists(_path) ? File.ReadAllText(_path) : null;
        }

        internal override void Write(string text)
        {
            File.WriteAllText(_path, text);
        }
    }

    public class LicenseWindowsRegistryAlias : LicenseAlias
    {
        private readonly string _subKey;
        private readonly RegistryHive _hive;
        private readonly string _valueName;

        public LicenseWindowsRegistryAlias(string subKey, AuthorEncryptionKey key, bool hidden, RegistryHive hive, string valueName) : base(key)
        {
            _subKey = subKey;
            _hive = hive;
            _valueName = valueName;
        }

        internal override string Read()
        {
            using (var root = RegistryKey.OpenBaseKey(_hive, RegistryView.Default))
            using (var key = root.OpenSubKey(_subKey))
                return key == null ? null : key.GetValue(_valueName) as string;
        }

        internal override void Write(string text)
        {
            using (var root = RegistryKey.OpenBaseKey(_hive, RegistryView.Default))
            using (var key = root.CreateSubKey(_subKey))
                key.SetValue(_valueName, text);
        }
    }
}
