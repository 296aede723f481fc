// Stand-in for SoftwareKey Protection PLUS (PLUSManaged), com.softwarekey.Client.Licensing.LicenseError:
// the error numbers that the program tests, with an extended number for file and server failures.
using System;
using System.Collections.Generic;

namespace com.softwarekey.Client.Licensing
{
    public class LicenseError
    {
        public const int NO_ERROR = 0;
        internal const int ERROR_LICENSE_FILE = 9001;
        internal const int ERROR_WEBSERVICE_REFUSED = 9101;
        public const int ERROR_INSTALLIDREVOKED = 9102;
        public const int ERROR_CANNOT_WRITE_LICENSEFILE = 9201;
        internal const int ERROR_NOT_YET_VALID = 9202;
        internal const int ERROR_EXPIRED = 9203;
        internal const int ERROR_ALIAS_MISSING = 9204;
        internal const int ERROR_ALIAS_INVALID = 9205;
        internal const int ERROR_TIME_INVALID = 9301;
        public const int ERROR_NOMORERETRIES = 9302;
        public const int ERROR_MACHINE = 9400;

        internal const int EXT_FILE_NOT_FOUND = 5008;
        internal const int EXT_INVALID_FORMAT = 5009;
        internal const int EXT_CANNOT_WRITE = 5010;
        internal const int EXT_NOT_SIGNED = 5011;
        internal const int EXT_GENERAL = 5015;
        internal const int EXT_NO_SIGNATURE = 5019;
        internal const int EXT_INVALID_SIGNATURE = 5022;

        private static readonly Dictionary<int, string> Texts = new Dictionary<int, string>
        {
            { NO_ERROR, "No error." },
            { ERROR_LICENSE_FILE, "The licence file could not be loaded." },
            { ERROR_WEBSERVICE_REFUSED, "The licence server refused the request." },
            { ERROR_INSTALLIDREVOKED, "The installation was revoked." },
            { ERROR_CANNOT_WRITE_LICENSEFILE, "The licence file could not be written." },
            { ERROR_NOT_YET_VALID, "The licence is not valid yet." },
            { ERROR_EXPIRED, "The licence has expired or the system clock was set back." },
            { ERROR_ALIAS_MISSING, "A licence alias was not found." },
            { ERROR_ALIAS_INVALID, "A licence alias is invalid." },
            { ERROR_TIME_INVALID, "The system clock does not agree with the time server." },
            { ERROR_NOMORERETRIES, "No time server could be reached." },
            { ERROR_MACHINE, "The licence belongs to another computer." },
            { EXT_FILE_NOT_FOUND, "File not found." },
            { EXT_INVALID_FORMAT, "Invalid format." },
            { EXT_CANNOT_WRITE, "Cannot write the file." },
            { EXT_NOT_SIGNED, "Not signed by the licence server." },
            { EXT_GENERAL, "General licensing error." },
            { EXT_NO_SIGNATURE, "No signature." },
            { EXT_INVALID_SIGNATURE, "Invalid signature." },
        };

        private readonly Exception _exception;

        public LicenseError(int errorNumber) : this(errorNumber, 0, null)
        {
        }

        public LicenseError(int errorNumber, Exception exception) : this(errorNumber, 0, exception)
        {
        }

        internal LicenseError(int errorNumber, int extendedErrorNumber, Exception exception = null)
        {
            ErrorNumber = errorNumber;
            ExtendedErrorNumber = extendedErrorNumber;
            _exception = exception;
        }

        public int ErrorNumber { get; private set; }

        public int ExtendedErrorNumber { get; private set; }

        public string ErrorString
        {
            get
            {
                string text;
                if (!Texts.TryGetValue(ErrorNumber, out text)) text = "Licensing error.";
                if (ExtendedErrorNumber != 0 && Texts.ContainsKey(ExtendedErrorNumber)) text += " " + Texts[ExtendedErrorNumber];
                if (_exception != null) text += " " + _exception.Message;
                return text;
            }
        }

        public override string ToString()
        {
            return ExtendedErrorNumber == 0
                ? string.Format("{0} (error {1})", ErrorString, ErrorNumber)
                : string.Format("{0} (error {1}, {2})", ErrorString, ErrorNumber, ExtendedErrorNumber);
        }
    }
}
