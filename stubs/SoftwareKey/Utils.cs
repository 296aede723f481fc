// Stand-in for SoftwareKey Protection PLUS (PLUSManaged), com.softwarekey.Client.Utils:
// the author key.
using System;
using System.Security.Cryptography;
using System.Text;

namespace com.softwarekey.Client.Utils
{
    /// <summary>The author's key values; licence and alias data are signed (HMAC) with them.</summary>
    public class AuthorEncryptionKey
    {
        private readonly string _keyId;
        private readonly string _key;

        public AuthorEncryptionKey(string keyId, string key, bool useEnvelope)
        {
            _keyId = keyId;
            _key = key;
        }

        internal string Sign(string data)
        {
            using (var hmac = new HMACSHA256(Encoding.UTF8.GetBytes(_keyId + "\n" + _key)))
                return Convert.ToBase64String(hmac.ComputeHash(Encoding.UTF8.GetBytes(data)));
        }
    }
}
