/*
 * Drives the program's licensing through the shared clsPlusManaged singleton: trial state, expiry
 * with its reset prompt, a newer build's fresh trial, the Basic system limit, online and manual
 * activation, the update check, and registration through a proxy that demands credentials. The
 * constructor records the user's registry alias and whether the expired-trial file existed, then
 * clears trial files and aliases and reloads, so every test starts from a fresh trial. Dispose
 * clears again and puts back what was recorded. Answering lets tests call dialog-showing code
 * synchronously, and ExpireTrial prepares an expired state that the next ReloadLicense reads.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading.Tasks;
using System.Windows.Forms;
using com.softwarekey.Client.WebService;
using Microsoft.Win32;
using Xunit;

namespace DRALAVIA.Tests
{
    /// <summary>
    /// Each test starts from a fresh trial. The trial files lie beside the tests; the registry alias is
    /// the program's own, so the user's value is put back afterwards.
    /// </summary>
    public class LicensingTests : IDisposable
    {
        /// <summary>
        /// One singleton serves every test, so the constructor's reload is what resets its state
        /// between tests.
        /// </summary>
        readonly clsPlusManaged pp = clsPlusManaged.GetSingleton();
        /// <summary>
        /// Null when the key or value is absent, and then Dispose writes nothing back.
        /// </summary>
        readonly object savedAlias;
        /// <summary>
        /// Built from the common application data folder and TRIAL_LIC_FILE, which is a different
        /// path from TrialLicenseFilePath; Dispose deletes it only if it was absent before the
        /// test.
        /// </summary>
        readonly string expiredTrialFile = Path.Combine(clsCoordination.CommonAppDataPath, clsPlusManaged.TRIAL_LIC_FILE);
        readonly bool expiredTrialFileExisted;

        public LicensingTests()
        {
            // Set before the first reload, so any code in this process that reads PLUS_TIME_SERVER
            // sees the loopback address.
            Environment.SetEnvironmentVariable("PLUS_TIME_SERVER", "127.0.0.1");
            // Read before ClearTrial removes the aliases, otherwise there would be nothing to
            // restore.
            using (var key = Registry.CurrentUser.OpenSubKey(clsPlusManaged.TRIAL_ALIAS_REGKEY))
                savedAlias = key?.GetValue(clsPlusManaged.TrialAliasRegistryKey);
            // Recorded before the reload below and before the test body, either of which may
            // create the file.
            expiredTrialFileExisted = File.Exists(expiredTrialFile);
            ClearTrial();
            // Reloading with no licence file, trial file or alias must succeed; the tests treat
            // that state as a fresh 15-day trial.
            Assert.True(pp.ReloadLicense());
        }

        public void Dispose()
        {
            // ClearTrial removes the user's alias along with the test's, so the saved value is
            // written back after it.
            ClearTrial();
            if (savedAlias != null)
                using (var key = Registry.CurrentUser.CreateSubKey(clsPlusManaged.TRIAL_ALIAS_REGKEY))
                    key.SetValue(clsPlusManaged.TrialAliasRegistryKey, savedAlias);
            if (!expiredTrialFileExisted)
                File.Delete(expiredTrialFile);
        }

        /// <summary>
        /// File.Delete does not throw for a missing file, so this can run on whatever state a test
        /// left behind.
        /// </summary>
        static void ClearTrial()
        {
            clsPlusManaged.RemoveTrialAliases();
            File.Delete(clsPlusManaged.TrialLicenseFilePath);
            File.Delete(clsPlusManaged.LicenseFilePath);
        }

        /// <summary>Runs the action and gives each modal dialog it opens the answer; returns their captions.</summary>
        static List<string> Answering(DialogResult answer, Action action)
        {
            // Application.Idle is raised while a modal dialog's message loop waits for input, so
            // the handler runs while the action is still blocked inside ShowDialog.
            var captions = new List<string>();
            EventHandler idle = (s, e) =>
            {
                // The modal forms are copied with ToList first, because setting DialogResult
                // closes a form and changes OpenForms during the loop.
                foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.Modal).ToList())
                {
                    captions.Add(f.Text);
                    // Setting DialogResult on a modal form ends its ShowDialog, which then returns
                    // this value to the code under test.
                    f.DialogResult = answer;
                }
            };
            Application.Idle += idle;
            try
            {
                action();
            }
            finally
            {
                // Removed in finally so that a throwing action does not leave later tests
                // answering dialogs on their own.
                Application.Idle -= idle;
            }
            return captions;
        }

        /// <summary>Writes the trial's aliases as expired (as a deactivation does) and drops the trial file.</summary>
        static void ExpireTrial(int resets, bool olderBuild = false)
        {
            // UserDefinedNumber5 carries the reset count: with 0, the next reload offers a reset;
            // with 1, it refuses without asking.
            var trial = new TrialLicense(clsPlusManaged.LicenseFilePath, clsPlusManaged.TrialLicenseFilePath) { UserDefinedNumber5 = resets };
            if (olderBuild)
                trial.UserDefinedNumber1--;
            Assert.True(trial.CreateExpiredTrial());
            // Only the expired aliases remain, so the next ReloadLicense must decide from them
            // alone.
            File.Delete(clsPlusManaged.TrialLicenseFilePath);
        }

        [Fact]
        public void AFreshTrialRunsFifteenDaysWithTheBasicLimits()
        {
            Assert.True(pp.IsDemo && pp.IsLicenseValid);
            Assert.Equal(15, pp.Days_Left);
            Assert.False(pp.IsProfessional);
            Assert.Equal(clsPlusManaged.GENERIC_LICENSE_ID, pp.License_ID);
            // The Basic limit is 30 systems; TheThirtyFirstSystemIsRefusedInBasic relies on this
            // number.
            Assert.Equal(30, clsCoordination.BasicEditionSystemsLimit);
        }

        [Fact]
        public void OnExitTheTrialIsSavedToItsFileAndAliases()
        {
            // Clearing first means SaveLicense has to create the file and the alias itself, rather
            // than leaving copies the constructor's reload may have written.
            ClearTrial();
            pp.SaveLicense();

            Assert.True(File.Exists(clsPlusManaged.TrialLicenseFilePath));
            using (var key = Registry.CurrentUser.OpenSubKey(clsPlusManaged.TRIAL_ALIAS_REGKEY))
                Assert.NotNull(key?.GetValue(clsPlusManaged.TrialAliasRegistryKey));
        }

        [Fact]
        public void AnExpiredTrialIsRefusedAndTheResetOfferedOnce()
        {
            ExpireTrial(resets: 0);
            bool valid = true;
            // With no resets used, exactly one dialog appears; answering No declines the reset and
            // the reload fails.
            Assert.Equal(new[] { Properties.Resources.DemoPeriodExpiredTitle }, Answering(DialogResult.No, () => valid = pp.ReloadLicense()));
            Assert.False(valid);
            // The licence manager's Exit then answers Cancel, on which the program ends.
            var manager = frmLicenseManager.DefaultInstance;
            // Clicking Exit as soon as the manager is shown must end ShowDialog with Cancel.
            manager.Shown += (s, e) => ((Button)manager.Controls.Find("btnExit", true).Single()).PerformClick();
            Assert.Equal(DialogResult.Cancel, manager.ShowDialog());

            // Answering Yes to the same prompt restarts the trial, so the reload succeeds with the
            // full 15 days.
            Answering(DialogResult.Yes, () => valid = pp.ReloadLicense());
            Assert.True(valid);
            Assert.Equal(15, pp.Days_Left);

            // With one reset already recorded, no dialog appears and the reload fails.
            ExpireTrial(resets: 1);
            Assert.Empty(Answering(DialogResult.Yes, () => valid = pp.ReloadLicense()));
            Assert.False(valid);
        }

        [Fact]
        public void ANewerBuildGetsAFreshTrial()
        {
            ExpireTrial(resets: 1, olderBuild: true);

            // The reset count of 1 would refuse a trial from the same build; here no dialog opens
            // and the reload gives 15 days.
            Assert.Empty(Answering(DialogResult.No, () => Assert.True(pp.ReloadLicense())));
            Assert.Equal(15, pp.Days_Left);
        }

        [Fact]
        public void TheThirtyFirstSystemIsRefusedInBasic()
        {
            var frm = new FrmMain();
            var coord = clsCoordination.GetSingleton();
            coord.NewCoordination();
            // The loop runs for i = 0..30, giving 31 systems at 500–530 MHz; only i = 30 (530 MHz)
            // is a candidate, so 30 non-candidates already fill the Basic limit.
            for (int i = 0; i <= 30; i++)
                coord.RFSystemCollection.Add(new clsSystem { Freq = 500m + i, isCandidate = i == 30, Zone = "Zone 1", Assignment = "Assignment 1" });
            frm.Listview_Update();

            // Moving all candidates raises one dialog; the count stays at 30 and the list view
            // keeps a single item.
            Assert.Single(Answering(DialogResult.OK, () => frm.cmsiLVMoveAll.PerformClick()));
            Assert.Equal(30, coord.RFSystemCollection.NonCandidate_Count);
            Assert.Single(frm.lvListView.Items);
            frm.Dispose();
        }

        [Fact]
        public void OnlineActivationReportsTheServersRefusal()
        {
            using (var f = new frmActivateOnline(pp))
            {
                f.Show();
                f.txtLicenseID.Text = "123456";
                f.txtPassword.Text = "made-up";
                // The activation with an invented licence ID and password ends in one message box
                // with the activation title.
                Assert.Equal(new[] { Properties.Resources.frmActivateOnlineActivationDialogTitle }, Answering(DialogResult.OK, () => f.cmdActivate.PerformClick()));
            }
            // 9101 is the error number the licensing library's LastError holds after this refusal;
            // the trial stays in force.
            Assert.Equal(9101, pp.License.LastError.ErrorNumber);
            Assert.True(pp.IsDemo);
            // A refused activation must not write a licence file.
            Assert.False(File.Exists(clsPlusManaged.LicenseFilePath));
        }

        [Fact]
        public void ManualActivationRefusesAFileTheServerDidNotIssue()
        {
            // The marker text shows whether a refused activation overwrites the existing licence
            // file.
            File.WriteAllText(clsPlusManaged.LicenseFilePath, "kept");
            using (var f = new frmActivateManually(pp))
            {
                f.Show();
                // A licence body the server did not issue; after the refusal the marker file must
                // still read "kept".
                f.txtLicenseFile.Text = "<License><Value Name=\"TriggerCode\">29</Value></License>";
                Assert.Equal(new[] { Properties.Resources.frmActivateManuallyManualActivationDialogTitle }, Answering(DialogResult.OK, () => f.cmdActivate.PerformClick()));
            }
            Assert.True(pp.IsDemo);
            Assert.False(pp.IsProfessional);
            Assert.Equal("kept", File.ReadAllText(clsPlusManaged.LicenseFilePath));
        }

        [Fact]
        public void TheUpdateCheckReportsTheServersRefusal()
        {
            // Each of these is passed by ref; version stays null when the check fails.
            var action = UpdateCheck.UpdateAction.None;
            string version = null, url = null;
            DateTime released = DateTime.MinValue;

            // False: FrmMain then shows no balloon.
            Assert.False(pp.Check_For_Version_Update(ref action, ref version, ref released, ref url, false));
            Assert.Null(version);
        }

        /// <summary>A proxy for every address (WebProxy leaves out this machine's).</summary>
        class Proxy : IWebProxy
        {
            /// <summary>
            /// Returned for every destination, and IsBypassed always answers false, so even
            /// loopback requests go through this proxy.
            /// </summary>
            public Uri Address;
            public ICredentials Credentials { get; set; }
            public Uri GetProxy(Uri destination) => Address;
            public bool IsBypassed(Uri host) => false;
        }

        [Fact]
        public void RegistrationAsksForProxyCredentialsAndReportsTheRefusal()
        {
            // A proxy on this machine that asks for credentials (407) on every request.
            var proxy = new TcpListener(IPAddress.Loopback, 0);
            // Port 0 lets the system pick a free port, which is read back from LocalEndpoint when
            // the proxy address is built.
            proxy.Start();
            var requests = new List<string>();
            // A background loop accepts one connection at a time, reads the request head a byte at
            // a time up to the blank line, records it, and answers 407; Stop makes AcceptTcpClient
            // throw, and the empty catch ends the loop quietly.
            Task.Run(() =>
            {
                try
                {
                    while (true)
                        using (var client = proxy.AcceptTcpClient())
                        {
                            var stream = client.GetStream();
                            var head = new StringBuilder();
                            while (!head.ToString().EndsWith("\r\n\r\n"))
                                head.Append((char)stream.ReadByte());
                            // Locked because the list is written on a pool thread while the test
                            // thread waits.
                            lock (requests) requests.Add(head.ToString());
                            // A Basic challenge with an empty body; Connection: close makes the
                            // client open a new connection for its retry with credentials.
                            var reply = Encoding.ASCII.GetBytes("HTTP/1.1 407 Proxy Authentication Required\r\nProxy-Authenticate: Basic realm=\"test\"\r\nContent-Length: 0\r\nConnection: close\r\n\r\n");
                            stream.Write(reply, 0, reply.Length);
                        }
                }
                catch (Exception)
                {
                }
            });
            // The process-wide default proxy is saved and restored in finally so other tests make
            // direct requests.
            IWebProxy previous = WebRequest.DefaultWebProxy;
            WebRequest.DefaultWebProxy = new Proxy { Address = new Uri("http://127.0.0.1:" + ((IPEndPoint)proxy.LocalEndpoint).Port + "/") };
            List<string> dialogs;
            bool registered = true;
            try
            {
                // Subscribed before Answering adds its own handler; Idle handlers run in
                // subscription order, so the credentials are typed before OK closes the dialog.
                EventHandler fill = (s, e) =>
                {
                    foreach (var f in Application.OpenForms.OfType<frmUserCredentials>())
                    {
                        f.txtUserName.Text = "proxyuser";
                        f.txtPassword.Text = "secret";
                    }
                };
                Application.Idle += fill;
                // Submit returns whether the registration reached the server; it stays false here
                // because every request gets 407.
                dialogs = Answering(DialogResult.OK, () => registered = new clsLicenseUDFUpdate { UDefChar1 = "Ann" }.Submit());
                Application.Idle -= fill;
            }
            finally
            {
                WebRequest.DefaultWebProxy = previous;
                // Stopping the listener ends the background accept loop.
                proxy.Stop();
            }

            Assert.False(registered);
            // After the credential prompts, the last dialog is the HTTP error message box.
            Assert.Equal(Properties.Resources.httpMsgboxTitle, dialogs.Last());
            // A request carrying the Base64 of "proxyuser:secret" proves the typed credentials
            // were sent to the proxy.
            Assert.Contains(requests, r => r.Contains("Proxy-Authorization: Basic " + Convert.ToBase64String(Encoding.ASCII.GetBytes("proxyuser:secret"))));
        }
    }
}
