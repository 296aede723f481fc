/*
 * Starts the Windows Forms application and holds static helpers the forms share. Main first
 * migrates saved user settings; if the config file is corrupt, it deletes the file and relaunches
 * the executable. It then applies the configured culture before running the main form. That
 * culture governs number parsing and formatting across the whole application, while the resource
 * culture is copied from the current thread's culture. The helpers cover a keystroke filter for
 * numeric text boxes, a digit-to-color mapping, zip creation and extraction, filename character
 * replacement and a modal text prompt.
 */
using System;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Security.AccessControl;
using System.Security.Cryptography;
using System.Threading;
using System.Windows.Forms;
using System.Xml.Linq;
using System.Runtime.Serialization.Formatters.Soap;
using System.Globalization;
using System.Runtime.Serialization.Formatters.Binary;
using System.Configuration;
using ICSharpCode.SharpZipLib.Zip;
using DRALAVIA.Properties;


namespace DRALAVIA
{
    static class Program
    {
        /// <summary>
        /// A single shared instance, created when the class is first used and reachable from any
        /// form.
        /// </summary>
        public static colModel PresetModels = new colModel();
        public const string AuthorCompanyAddress = "100 Example Street STE 1";
        public const string AuthorCompanyCity = "Sampletown";
        public const string AuthorCompanyState = "ST";
        public const string AuthorCompanyZip = "00000-0000";
        public const string AuthorCompanyPhone = "(555) 555-0100";
        
        public const string DRALAVIA_REGISTRY_PATH = @"HKEY_CURRENT_USER\Software\VB and VBA Program Settings\Intermodulation Analysis System .Net\";

        public static string strHelpFileName;
        /// <summary>
        /// This custom numeric format always shows at least one integer digit and three to five
        /// decimals, so 1.5 formats as "1.500" and 0.1234567 as "0.12346".
        /// </summary>
        public const string DISPLAYFMT = "##0.000##";

        /// <summary>
        /// The two placeholders are filled with string.Format; the pipe keeps them as separate
        /// values in the query.
        /// </summary>
        public const string MAPURLSTRING = @"http://www.bing.com/maps/default.aspx?cp={0}|{1}&lvl=15&style=h";

        /// <summary>
        /// The main entry point for the application.
        /// </summary>
        [STAThread]
        static void Main()
        {
            #region Get user settings.
            // Upgrade settings if set to do so
            try
            {
                // Upgrade pulls values forward from the previous settings version. Clearing the
                // flag and saving afterwards stops the copy from repeating on later launches.
                if (Properties.Settings.Default.UpgradeRequired)
                {
                    Properties.Settings.Default.Upgrade();
                    Properties.Settings.Default.UpgradeRequired = false;
                    Properties.Settings.Default.Save();
                }
            }
            catch (ConfigurationException cEx)
            {
                // The path of the unreadable file is read from the inner exception rather than the
                // outer one.
                string strErrorFile = ((ConfigurationException)cEx.InnerException).Filename;

                MessageBox.Show(
                    string.Format("The configuration file for the application is corrupt." +
                    "{0}The file will be deleted and the application restarted." +
                    "{0}Please double check the user default values." +
                    "{0}{0}Config File: {1}",
                    Environment.NewLine, strErrorFile), "Configuration File Error",
                    MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1);

                // Recovery happens only when the file exists. A new process is started first, then
                // this one is killed so only the fresh instance, starting without the deleted
                // file, remains. If the file is missing, startup simply continues.
                if (File.Exists(strErrorFile))
                {
                    File.Delete(strErrorFile);
                    Process.Start(Application.ExecutablePath);
                    Process.GetCurrentProcess().Kill();
                }
            }

            // Dropping cached culture data makes later culture lookups reflect current system
            // settings before the application culture is replaced.
            Thread.CurrentThread.CurrentCulture.ClearCachedData();
            Thread.CurrentThread.CurrentUICulture.ClearCachedData();

            // Using CurrentCulture (first) sets what the entire running application uses for numeric formatting.
            // Previously only using CurrentUICulture the entire system would display using En-US, while edits/saves
            // would parse/format using the values in the registry (due to the if statements scattered throughout the
            // codebase to init parsing and formatting.
            Application.CurrentCulture = new System.Globalization.CultureInfo(Properties.Settings.Default.DefaultCulture.Trim());

            // This helps with converting strings to numbers for range/bounds/etc... while the global application
            // remains using the user selected format for the system.
            Resources.Culture = new System.Globalization.CultureInfo(Thread.CurrentThread.CurrentCulture.ToString().Trim());

            //Help file
            strHelpFileName = Path.Combine(Application.StartupPath, Resources.basmainHelpFilename);
            #endregion

            #region Run application.
            // Application.Run blocks until the main form closes, so Main returns only at shutdown.
            Thread.CurrentThread.Name = "Main UI Thread";
            Application.EnableVisualStyles();
            Application.Run(new FrmMain());
            #endregion

        }

        #region Utility
        /// <summary>
        /// Intended for KeyDown handlers: true means the key should be rejected, and the system
        /// beep has already played. Clipboard and select-all shortcuts, editing and arrow keys,
        /// digits, comma, minus, period and the keypad decimal all return false. For example, Q
        /// beeps and returns true, while 5 returns false. Shift is not examined, so a shifted digit
        /// key also passes.
        /// </summary>
        public static bool IsNotNumericOrControl(KeyEventArgs e)
        {
            if ((e.KeyCode == Keys.V) && e.Control ||
                (e.KeyCode == Keys.A) && e.Control ||
                (e.KeyCode == Keys.C) && e.Control ||
                (e.KeyCode == Keys.X) && e.Control ||
                e.KeyCode == Keys.Back ||
                e.KeyCode == Keys.Delete ||
                e.KeyCode == Keys.Tab ||
                e.KeyCode == Keys.ControlKey ||
                e.KeyCode == Keys.Left ||
                e.KeyCode == Keys.Right ||
                e.KeyCode == Keys.Escape)
            {
                return false;
            }

            if ((e.KeyCode >= Keys.D0 && e.KeyCode <= Keys.D9) ||
                (e.KeyCode >= Keys.NumPad0 && e.KeyCode <= Keys.NumPad9) ||
                e.KeyCode == Keys.Oemcomma ||
                e.KeyCode == Keys.OemMinus ||
                e.KeyCode == Keys.OemPeriod ||
                e.KeyCode == Keys.Decimal)
            {
                return false;
            }

            System.Media.SystemSounds.Beep.Play();
            return true;
        }

        /// <summary>
        /// Maps a digit to the standard resistor color code.
        /// </summary>
        public static Color ElectronicColorCode(int Value)
        {
            // Values 10 to 19 are reduced by 10, so 12 gives Red. A value of 20 or more, or any
            // negative value, misses every branch and yields an empty Color.
            if (Value >= 10)
                Value = Value - 10;

            if (Value == 0)
            {
                return Color.Black;
            }
            else if (Value == 1)
            {
                return Color.Brown;
            }
            else if (Value == 2)
            {
                return Color.Red;
            }
            else if (Value == 3)
            {
                return Color.Orange;
            }
            else if (Value == 4)
            {
                return Color.Yellow;
            }
            else if (Value == 5)
            {
                return Color.Green;
            }
            else if (Value == 6)
            {
                return Color.Blue;
            }
            else if (Value == 7)
            {
                return Color.Violet;
            }
            else if (Value == 8)
            {
                return Color.Gray;
            }
            else if (Value == 9)
            {
                return Color.Gainsboro;
            }

            // Should never be reached unless a number less than zero or greater
            // than 9 is passed in above.
            return new Color();
        }

        /// <summary>
        /// Recursion is off, so only files directly inside SourceDirectory are added. An empty
        /// Filter includes every one of them.
        /// </summary>
        public static void CreateZipFile(string ZipFileName, string SourceDirectory, string Filter = "")
        {
            FastZip fZip = new FastZip();
            fZip.CreateZip(ZipFileName, SourceDirectory, false, Filter);
        }

        /// <summary>
        /// Zip format errors are rethrown as DRALAVIAZipParseException with the original as the
        /// inner exception, so callers must catch that type. Any other exception is shown in a
        /// dialog unless suppressed and is then swallowed, so the caller sees a normal return.
        /// </summary>
        public static void ExtractZipFile(string ZipFileName, string DestinationFolderPath, string FileFilter = "", bool SupressErrorDialog = false)
        {
            try
            {
                FastZip fZip = new FastZip();
                fZip.ExtractZip(ZipFileName, DestinationFolderPath, FileFilter);
            }
            catch (ZipException zEx)
            {
                // Funnel all ZIP errors into an DRALAVIA specific exception
                throw new DRALAVIAZipParseException("1st Chance Exception, Could not open the ZIP file.", zEx);
            }
            catch (Exception ex)
            {
                if (SupressErrorDialog == false)
                {
                    MessageBox.Show(
                        string.Format(Resources.basPersistanceCompressedFileErrorWithReason,
                                        Environment.NewLine, ex.Message),
                        Resources.basPersistanceCompressedFileError,
                        MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
        }

        /// <summary>
        /// Each listed character becomes an underscore, so "a:b?.txt" becomes "a_b_.txt". The
        /// result is written back through ref and also returned.
        /// </summary>
        public static string Clean_Filename(ref string FileName)
        {

            // Windows cannot save the following " / \ : * ? < > | "
            FileName = FileName.Replace(@"\", "_");
            FileName = FileName.Replace("/", "_");
            FileName = FileName.Replace(":", "_");
            FileName = FileName.Replace("*", "_");
            FileName = FileName.Replace("?", "_");
            FileName = FileName.Replace("<", "_");
            FileName = FileName.Replace(">", "_");
            FileName = FileName.Replace("|", "_");
            return FileName;
        }

        public static string InputBox(string prompt, string title, string defaultValue)
        {
            string strTemp = string.Empty;


            // The using block disposes the dialog only after ReturnValue has been read.
            using (frmDialogInput dlgBox = new frmDialogInput(prompt, title, defaultValue))
            {
                // Cancelling and confirming with empty input both yield an empty string, so
                // callers cannot tell the two apart.
                if (dlgBox.ShowDialog() == DialogResult.OK)
                    strTemp = dlgBox.ReturnValue;
                else
                    strTemp = string.Empty;
            }
            
            return strTemp;
        }
        #endregion
    }
}
