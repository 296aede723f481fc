/*
 * Describes one TV data file for display. It shows the file name without the data extension, a
 * localized yes or no for whether the server copy is newer than the download, and either the
 * download date or "No" when the file is absent.
 */
using System;

namespace DRALAVIA
{
    class clsTVFile
    {
        public string Country { get; set; }
        internal DateTime DownloadDate { get; set; }
        internal DateTime Updated_File { get; set; }
        internal bool FileExists { get; set; }

        private string _Name;

        public string Name
        {
            get
            {
                // The extension test ignores case, so "Name" plus the extension in any case shows
                // as "Name". A null _Name throws here.
                if (_Name.EndsWith(TVDataFileExtension, StringComparison.OrdinalIgnoreCase))
                {
                    return _Name.Remove(_Name.Length - TVDataFileExtension.Length, TVDataFileExtension.Length);
                }
                return _Name;
            }

            set
            {
                _Name = value;
            }
        }

        public string UpdateAvailable
        {
            get
            {
                // An update counts as available only when the server file time is strictly later
                // than the download time.
                if (Updated_File > DownloadDate)
                {
                    return Properties.Resources.Yes;
                }
                return Properties.Resources.No;
            }
        }

        public string Downloaded
        {
            get
            {
                if (!FileExists)
                {
                    return "No";
                }
                return DownloadDate.ToShortDateString();
            }

        }

        private readonly string TVDataFileExtension = clsCoordination.TVDataExtension;

    }
}
