/*
 * Tests sweep-data import and exchange. The Import helper writes text to a temporary file and runs
 * the importer on it under the invariant culture. It also closes each modal dialog the import
 * opens and records its caption, so tests can check both the sets kept and the messages shown.
 * Points prints a set as frequency:amplitude pairs, which lets every test compare sets as strings.
 * Further tests round-trip sets through a saved coordination file, and through upload, nearby
 * search and download.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace DRALAVIA.Tests
{
    public class SweepTests
    {
        const string PSAv2Head = "Model Type: PSA2702\nSerial No: 1\nReference Level: -20dBm,\n";
        const string PSAv2Tail = "Trace: A\nUnits: dBm\n\n\n\n\n\n\n\n\n\n\n470.000,-75.5,\n470.025,-76.1,\n";

        /// <summary>
        /// Imports the text as a file, into the given sets or new ones, and answers OK to each
        /// dialog the import opens; returns the sets kept and the captions of the dialogs.
        /// </summary>
        static (colSweepDataSets sets, List<string> dialogs) Import(string text, string extension = ".csv", colSweepDataSets sets = null)
        {
            // A GUID name keeps each call's file apart; the extension is a parameter because one
            // test imports as .xml.
            string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + extension);
            // The test texts use \n, so it is replaced with the platform line ending a real saved
            // file would have.
            File.WriteAllText(file, text.Replace("\n", Environment.NewLine));
            sets = sets ?? new colSweepDataSets();
            var dialogs = new List<string>();
            // The importer's dialogs are modal and block the call, but Idle still fires inside the
            // modal loop. There the handler records each modal form's caption and closes it by
            // setting DialogResult to OK.
            EventHandler answer = (s, e) =>
            {
                // The forms are copied to a list first, because closing one changes
                // Application.OpenForms while it is being enumerated.
                foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.Modal).ToList())
                {
                    dialogs.Add(f.Text);
                    f.DialogResult = DialogResult.OK;
                }
            };
            // With the invariant culture, decimal points in the texts parse the same on any
            // machine; the caller's culture is restored in finally.
            CultureInfo culture = Thread.CurrentThread.CurrentCulture;
            Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture;
            Application.Idle += answer;
            try
            {
                clsSweepDataImport.ImportSweepDataFromFiles(new[] { file }, sets);
            }
            finally
            {
                // The handler is unhooked, the culture restored and the file deleted even when the
                // import throws, so later tests on this thread start clean.
                Application.Idle -= answer;
                Thread.CurrentThread.CurrentCulture = culture;
                File.Delete(file);
            }
            return (sets, dialogs);
        }

        static string Points(clsSweepDataSet set)
        {
            // The 0.### format rounds to three decimals and drops trailing zeros, so 470.000
            // prints as 470 and -95.50000 as -95.5; every format can then share one expected
            // string.
            return string.Join(" ", set.ToList.Select(p => string.Format(CultureInfo.InvariantCulture, "{0:0.###}:{1:0.###}", p.Frequency, p.Amplitude)));
        }

        [Theory]
        [InlineData("470.000,-95.5\n470.025,-96.1\n", "TTI PSA Series")]
        [InlineData(PSAv2Head + PSAv2Tail, "TTI PSA v2 Series")]
        [InlineData("470.000, -95.5\n470.025, -96.1\n", "Signal Hound")]
        [InlineData("470.000,-95.50000\n470.025,-96.10000\n", "Rohde & Schwarz")]
        [InlineData("Trace Name,Analyzer\nDate,2024-05-01\nTime,14:30:00\n470000000,-95.5\n470025000,-96.1\n", "Keysight")]
        [InlineData("<ANRITSU>\nMODEL=MS2721B/1\nDATE=2024-05-01    14-30-00\nP_0=-95.5 , 470.000\nP_1=-96.1 , 470.025\n", "Anritsu MS2721B")]
        [InlineData("<?xml version=\"1.0\"?>\n<scan_data_source>\n<data_sets><data_set date=\"2024-05-01\" time=\"14:30:00\" start_freq=\"470000\" stop_freq=\"470025\" step_freq=\"25\"><v>-95.5</v><v>-96.1</v></data_set></data_sets>\n</scan_data_source>\n", "Wireless Workbench")]
        [InlineData("Date (Unit: dBm);Label;470.000 MHz;470.025 MHz\n2024.05.01 14:30:00;x;-95.5;-96.1\n", "Spectran")]
        [InlineData("Date (Unit: dBm);470.000 MHz;470.025 MHz\n2024.05.01 14:30:00;-95.5;-96.1\n", "Spectran")]
        public void EachFormatImportsIntoOneSet(string text, string device)
        {
            // Whatever layout or units a format uses, the result must be the same two points, 470
            // at -95.5 and 470.025 at -96.1. Rows written in hertz, such as 470000000, also become
            // 470. The device name must match the format that was detected.
            var (sets, _) = Import(text);

            clsSweepDataSet set = Assert.Single(sets.ToList);
            Assert.Equal(device, set.DeviceName);
            Assert.Equal("470:-95.5 470.025:-96.1", Points(set));
        }

        [Fact]
        public void AHeaderLineMakesAFileUnrecognised()
        {
            // A text header line fits none of the recognised layouts, so nothing is kept and
            // exactly one dialog shows the not-recognised message.
            var (sets, dialogs) = Import("Frequency,Amplitude\n470.000,-95.5\n");

            Assert.Equal(0, sets.Count);
            Assert.Equal(new[] { Properties.Resources.FileFormatNotRecognized }, dialogs);
        }

        [Theory]
        [InlineData("<?xml version=\"1.0\"?>\n<scan_data_source>\n<data_sets>\n", 1, 1)]
        [InlineData("Date (Unit: dBm);470.000 MHz;470.025 MHz\n2024.05.01 14:30:00;-95.5;-96.1\n2024.05.01 14:31:00;-95.5;-96.1;-97.0\n", 1, 1)]
        [InlineData("<?xml version=\"1.0\"?>\n", 1, 0)]
        [InlineData("<?xml version=\"1.0\"?>\n<scan_data_source>\n<data_sets><data_set date=\"2024-05-01\" start_freq=\"470000\" stop_freq=\"470025\" step_freq=\"25\"><v>-95.5</v></data_set></data_sets>\n</scan_data_source>\n", 2, 0)]
        public void AFileThatFailsOrLacksPartsKeepsTheSetsAlreadyLoaded(string text, int setsAfter, int dialogCount)
        {
            // A malformed scan, a Spectran row wider than its header, XML with only its
            // declaration, and a scan whose data set has no time.
            var loaded = new colSweepDataSets();
            // A set is already loaded before the import, so the test can check that a failed or
            // partial import neither drops nor replaces it.
            var set = new clsSweepDataSet { DeviceName = "Loaded" };
            set.Add(600f, -80f);
            loaded.Add(set);

            // A setsAfter of 1 means nothing new was kept. The first two cases show one dialog
            // each and the declaration-only XML shows none. The last case adds a second set, with
            // no dialog, even though its data set has no time.
            var (sets, dialogs) = Import(text, ".csv", loaded);

            Assert.Equal(setsAfter, sets.Count);
            Assert.Contains(set, sets.ToList);
            Assert.Equal(dialogCount, dialogs.Count);
        }

        [Fact]
        public void AnAbsoluteTraceGetsNoReferenceLevelOffset()
        {
            // Without this line, the v2 case above turns -75.5 into -95.5 by adding the -20 dBm
            // reference level; with it, the readings stay as written.
            var (sets, _) = Import(PSAv2Head + "Prefs Trace CSV: absolute,\n" + PSAv2Tail);

            Assert.Equal("470:-75.5 470.025:-76.1", Points(sets.ToList.Single()));
        }

        [Fact]
        public void SkippedValuesKeepTheirFrequencyStep()
        {
            // Wireless Workbench readings at -140 dBm or below, and lines that are no number pair.
            var (wwb, _) = Import("<?xml version=\"1.0\"?>\n<scan_data_source>\n<data_sets><data_set date=\"2024-05-01\" time=\"14:30:00\" start_freq=\"470000\" stop_freq=\"470075\" step_freq=\"25\"><v>-95.5</v><v>-140</v><v>-139.9</v><v>-150</v></data_set></data_sets>\n</scan_data_source>\n", ".xml");
            var (tti, _) = Import("470.000,-95.5\nno,number\n470.025,-96.1\n");

            // The span 470000 to 470075 in steps of 25 gives four slots. -95.5 at 470 is kept,
            // -140 at 470.025 is dropped, -139.9 at 470.05 is kept and -150 at 470.075 is dropped.
            // Because dropped values still take their step, -139.9 lands at 470.05.
            Assert.Equal("470:-95.5 470.05:-139.9", Points(wwb.ToList.Single()));
            // In the plain text format each line carries its own frequency, so skipping the line
            // with no numbers leaves the next reading at 470.025.
            Assert.Equal("470:-95.5 470.025:-96.1", Points(tti.ToList.Single()));
        }

        [Fact]
        public void ASavedCoordinationKeepsItsSweepSets()
        {
            clsCoordination Coord = clsCoordination.GetSingleton();
            Coord.NewCoordination();
            // Each property set here must survive the file round trip; Longitude is never set, so
            // it must come back as null.
            var set = new clsSweepDataSet { LocationName = "Hall", Latitude = 51.5m, AntennaType = 2, IsHidden = true };
            set.Add(470f, -95.5f);
            Coord.SweepDataCollection.Add(set);
            string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".dralavia");
            try
            {
                Coord.Write_Data(file);
                // Clearing before Read_Data makes sure the set checked below comes from the file
                // and not from memory.
                Coord.NewCoordination();
                Assert.True(Coord.Read_Data(file, true));
            }
            finally
            {
                File.Delete(file);
            }

            clsSweepDataSet back = Assert.Single(Coord.SweepDataCollection.ToList);
            Assert.Equal(("Hall", 51.5m, (decimal?)null, 2, true), (back.LocationName, back.Latitude, back.Longitude, back.AntennaType, back.IsHidden));
            Assert.Equal("470:-95.5", Points(back));
        }

        [Fact]
        public void AnUploadedSetIsFoundNearItsPlaceAndDownloads()
        {
            string name = "Test hall " + Guid.NewGuid();
            var set = new clsSweepDataSet { LocationName = name, Latitude = 51.5m, Longitude = -0.12m, DeviceName = "Test" };
            // 7000 points 0.005 apart run from 470 to 504.995, with amplitudes cycling from -90
            // down to -96 through i % 7, so upload and download must keep a long, varied set.
            for (int i = 0; i < 7000; i++)
            {
                set.Add(470f + i * 0.005f, -90f - i % 7);
            }
            var import = new clsSweepDataImport();
            Assert.True(import.SubmitSweepData(set, new clsDRALAVIAUser { LicenseID = 1, FirstName = "A" }));

            // The reachability test is pointed at a listener on this machine.
            var listener = new HttpListener();
            // A random port from 49152 to 59151, in the dynamic range, makes a clash with another
            // listener less likely.
            int port = 49152 + new Random().Next(10000);
            listener.Prefixes.Add("http://localhost:" + port + "/");
            listener.Start();
            AsyncCallback answer = null;
            // Each callback closes its response and calls BeginGetContext again, so repeated
            // checks get answers. Once the listener is closed, EndGetContext throws and the catch
            // ends the chain.
            answer = r => { try { listener.EndGetContext(r).Response.Close(); listener.BeginGetContext(answer, null); } catch (Exception) { } };
            listener.BeginGetContext(answer, null);
            Properties.Settings.Default["SweepServiceURL"] = "http://localhost:" + port + "/";
            colSweepDataSets found = null;
            import.SweepDataAvailable += (s, e) => found = e;
            try
            {
                import.CheckForSweepData_Async(51.51m, -0.12m);
                // The result arrives through SweepDataAvailable, so messages are pumped with
                // DoEvents between 100 ms sleeps, waiting at most 300 times, about 30 seconds.
                for (int wait = 0; found == null && wait < 300; wait++)
                {
                    Application.DoEvents();
                    Thread.Sleep(100);
                }
            }
            finally
            {
                listener.Close();
            }

            Assert.NotNull(found);
            clsSweepDataSet head = found.ToList.Single(s => s.LocationName == name);
            // The search point is 0.01 degree of latitude north of the set, roughly 1.11 km, so
            // the distance must fall between 1.0 and 1.2.
            Assert.InRange(head.DistanceFromReference.Value, 1.0m, 1.2m);
            // Comparing the printed points shows the download returns all 7000 readings at the
            // same rounded values.
            Assert.Equal(Points(set), Points(import.DownloadSweepData(head)));
        }
    }
}
