/*
 * Sorts ListView rows by one column and keeps a capped, most-recent-first list of file paths.
 * ListViewItemComparer compares the chosen column's text as a number, then as a date, then as an
 * ordinal string, and flips the result for descending order. MRU_Manager holds paths on a stack
 * whose top is the newest entry and raises MRUUpdated after it changes. It also formats entries as
 * short menu captions and saves to or loads from the application settings in an order that puts
 * the newest entry back on top.
 */
using DRALAVIA.Properties;
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Windows.Forms;
namespace DRALAVIA
{
    class ListViewItemComparer : System.Collections.IComparer
    {
        /// <summary>
        /// Index into SubItems, where 0 is the item's own text.
        /// </summary>
        public int Column { get; set; }
        public SortOrder SortOrder { get; set; }

        public ListViewItemComparer() { Column = 0; }
        public int Compare(object x, object y)
        {
            int returnVal = 0;
            var listviewX = (ListViewItem)x;
            var listviewY = (ListViewItem)y;
            //Handle null in case list is empty:
            if (listviewX == null && listviewY == null) { return 0; }
            if (listviewX == null) { returnVal = -1; }
            else if (listviewY == null) { returnVal = 1; }

            // Trim removes any of these characters from both ends, not whole words, so "100 Km"
            // becomes "100" and "25 miles" becomes "25". Both sides must parse for a numeric
            // compare, e.g. 100 against 25 gives 1.
            const string constTRIM = "Kw Miles miles km Km";
            char[] charArray = constTRIM.ToCharArray();
            // A row lacking the column sorts after the other whichever order is set, because this
            // return skips the negation at the end.
            if (listviewX.SubItems.Count <= Column || listviewY.SubItems.Count <= Column) { return 1; }
            if (decimal.TryParse(listviewX.SubItems[Column].Text.Trim(charArray), System.Globalization.NumberStyles.Number, CultureInfo.InvariantCulture, out decimal decX) &&
              decimal.TryParse(listviewY.SubItems[Column].Text.Trim(charArray), System.Globalization.NumberStyles.Number, CultureInfo.InvariantCulture, out decimal decY))
            { returnVal = decimal.Compare(decX, decY); }
            //DateObj, try to parse object as date values:
            else if (DateTime.TryParse(listviewX.SubItems[Column].Text, CultureInfo.InvariantCulture,
                     System.Globalization.DateTimeStyles.AllowWhiteSpaces, out DateTime dtX) &&
                     DateTime.TryParse(listviewY.SubItems[Column].Text, CultureInfo.InvariantCulture,
                     System.Globalization.DateTimeStyles.AllowWhiteSpaces, out DateTime dtY))
            { returnVal = DateTime.Compare(dtX, dtY); }
            else //String compare:
            {
                try
                {
                    string strX = string.Empty; string strY = string.Empty;
                    strX = listviewX.SubItems[Column].Text;
                    strY = listviewY.SubItems[Column].Text;
                    returnVal = string.CompareOrdinal(strX, strY);
                }
                catch (ArgumentOutOfRangeException) { return 1; }
            }
            // Descending order just negates the ascending result.
            if (SortOrder == SortOrder.Ascending) { return returnVal; }
            else { return -returnVal; }
        }
    }
    /// <summary>
    /// Recently used file list management
    /// </summary>
    class MRU_Manager
    {
        internal const short constMaxMRU = 12;
        /// <summary>
        /// Enumeration and ElementAt run from the top, so index 0 is the most recently added path.
        /// </summary>
        private readonly Stack<string> colMRU = new Stack<string>();
        private const int constMRUDISPLAYLENGTH = 35;
        public delegate void MRUUpdatedEventHandler();
        public event MRUUpdatedEventHandler MRUUpdated;
        //Public Properties and helpers:
        public string Item(int index)
        {
            if (colMRU.Count > index) return colMRU.ElementAt(index);
            else return string.Empty;
        }
        public List<string> ToList { get { return colMRU.ToList<string>(); } }
        //Public Methods:
        public void Add(ref string FilePath)
        {
            // Paths match by exact, case-sensitive equality, so re-adding an existing path leaves
            // its position unchanged and raises no event.
            if (!colMRU.Contains(FilePath) && !string.IsNullOrWhiteSpace(FilePath))
            {
                colMRU.Push(FilePath);
                // Pushing into x reverses the stack so the oldest path sits on top. Popping drops
                // it, and pushing back reverses again, leaving the newest 12 in their original
                // order.
                if (colMRU.Count > constMaxMRU)
                {
                    Stack<string> x = new Stack<string>();
                    foreach (string xStr in colMRU) { x.Push(xStr); }
                    x.Pop();
                    colMRU.Clear();
                    foreach (string xStr in x) { colMRU.Push(xStr); }
                }
                if (MRUUpdated != null) { MRUUpdated(); }
            }
        }
        public void Remove(string FilePath)
        {
            // The stack is rebuilt oldest first, so the remaining paths keep their order.
            List<string> Kept = colMRU.Where(xStr => xStr != FilePath).Reverse().ToList();
            colMRU.Clear();
            foreach (string xStr in Kept) { colMRU.Push(xStr); }
            if (MRUUpdated != null) { MRUUpdated(); }
        }
        /// <summary>
        /// Custom string for MRU list
        /// Display MRU file name as string list with file paths removed.
        /// </summary>
        /// <param name="iIndex">MRU item number</param>
        /// <returns>MRU string name</returns>
        internal string MRUString(int iIndex)
        {
            string strRet = string.Empty;
            if (colMRU.ElementAt(iIndex)?.Length > constMRUDISPLAYLENGTH)
            {
                char[] chrArray = { '\\' };
                string[] strArray = colMRU.ElementAt(iIndex).Split(chrArray);
                int iChar = strArray.GetUpperBound(0);
                string strAppend = string.Empty;
                do
                {
                    // Segments are prepended from the last one backwards, each with a trailing
                    // backslash, until one more would reach 35 characters. E.g.
                    // C:\Data\Archive\Flights\Summer\Northern\route.csv (49 characters) keeps
                    // Flights\Summer\Northern\route.csv\ (34) and stops at Archive.
                    if (string.Format("{0}\\{1}", strArray[iChar], strAppend).Length >= constMRUDISPLAYLENGTH) break;
                    strAppend = string.Format("{0}\\{1}", strArray[iChar], strAppend);
                    iChar--;
                    if (iChar == -1) break;
                } while (strAppend?.Length < constMRUDISPLAYLENGTH);
                // For the example this gives C:\...\Flights\Summer\Northern\route.csv once the
                // trailing backslash is trimmed.
                if (iChar != -1) { strRet = string.Format("{0}\\...\\{1}", strArray[0], strAppend); }
                // When the last segment alone reaches 35 characters nothing is appended and only
                // the first segment and ellipsis remain, so the whole last segment is shown
                // instead.
                if (strRet?.Length < 8) { strRet = string.Format("{0}\\...\\{1}", strArray[0], strArray[strArray.GetUpperBound(0)]); }
            }
            else { strRet = colMRU.ElementAt(iIndex); }
            strRet = strRet.TrimEnd(new char[] { '\\' });
            // The ampersand makes the 1-based number the menu access key, e.g. "&1)  ..." for
            // index 0.
            return string.Format("&{0})  {1}", iIndex + 1, strRet);
        }
        internal static bool CheckMRUFile(string FileName)
        {
            // A missing file shows an information message and returns false.
            if (File.Exists(FileName)) return true;
            MessageBox.Show(Resources.basmainCheckMRUFileMsgboxValue, Resources.basmainCheckMRUFileMsgboxTitle,
                  MessageBoxButtons.OK, MessageBoxIcon.Information); return false;
        }
        internal void Write_MRU_List_To_My_Settings()
        {
            if (Settings.Default.MRU == null) { Settings.Default.MRU = new StringCollection(); }
            else { Settings.Default.MRU.Clear(); }
            // Paths are saved oldest first so that reading them back by pushing in stored order
            // restores the newest on top.
            foreach (string strMRU in colMRU.Reverse<string>()) { Settings.Default.MRU.Add(strMRU); }
        }
        public void Read_MRU_List_From_My_Settings()
        {
            if (Settings.Default.MRU == null) { return; }
            int iChar = 0;
            foreach (string strMRU in Settings.Default.MRU)
            {
                // Null entries in the settings are skipped.
                if (iChar <= constMaxMRU) { if (strMRU != null) { colMRU.Push(strMRU); } }
                iChar++;
            }
            if (MRUUpdated != null) { MRUUpdated(); }
        }
    }
}
