using System;

namespace DRALAVIA
{
    /// <summary>
    /// A data file that is not a readable zip archive (older data files are plain SOAP).
    /// </summary>
    [Serializable]
    public class DRALAVIAZipParseException : Exception
    {
        public DRALAVIAZipParseException(string message, Exception innerException)
            : base(message, innerException)
        {
        }
    }
}
