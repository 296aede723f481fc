/*
 * Tests TV broadcast data against a local data folder. The constructor points
 * clsCoordination.FCC_Data_URL at that folder and lists the files a download writes to the common
 * application data path; Dispose deletes those files after every test. LoadedContainer downloads a
 * data set and waits for its asynchronous load. The tests cover the index, nearby searches, the
 * wizard's import into the coordination, contour hit tests, postal code lookup and reading an
 * older serialized record.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Runtime.Serialization.Formatters.Soap;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using System.Xml.Linq;
using Xunit;

namespace DRALAVIA.Tests
{
    /// <summary>
    /// TV data from the TV-data server stand-in in stubs/TVData (data set US_Colorado, postal code 80202 Denver).
    /// </summary>
    public class TvDataTests : IDisposable
    {
        private const string DataSet = "US_Colorado";
        private static readonly string[] DenverStations = { "K31DR-D", "KCSP-DT", "KDRA-DT", "KLVA-DT", "KMIC-TV" };
        private readonly string[] DownloadedFiles;

        public TvDataTests()
        {
            string Folder = AppDomain.CurrentDomain.BaseDirectory;
            // Walks up from the binaries folder until a folder holding stubs/TVData is found.
            while (!Directory.Exists(Path.Combine(Folder, "stubs", "TVData")))
            {
                Folder = Path.GetDirectoryName(Folder.TrimEnd(Path.DirectorySeparatorChar));
            }
            // The trailing separator makes the URI end in a slash, so relative names resolved
            // against it land inside the folder rather than replacing its last segment.
            clsCoordination.FCC_Data_URL = new Uri(Path.Combine(Folder, "stubs", "TVData") + Path.DirectorySeparatorChar).AbsoluteUri;
            // Index 0 is the index file, 1 the data set and 2 the postal code list;
            // LoadedContainer and DownloadIndex_ListsTheDataSets rely on these positions.
            DownloadedFiles = new[] { "TVDataIndex.xml", DataSet + clsCoordination.TVDataExtension, "ZipCodeList.csv" }
                .Select(Name => Path.Combine(clsCoordination.CommonAppDataPath, Name)).ToArray();
        }

        public void Dispose()
        {
            foreach (string File in DownloadedFiles)
            {
                // File.Delete does nothing when the file is missing, so tests that download only
                // some of these files still clean up.
                System.IO.File.Delete(File);
            }
        }

        private static void WaitFor(Func<bool> Condition)
        {
            // Pumps messages every 10 ms for up to 20 seconds so that work finishing through the
            // message loop can complete, then asserts once more so a condition that never held
            // fails the test.
            DateTime Until = DateTime.Now.AddSeconds(20);
            while (!Condition() && DateTime.Now < Until)
            {
                Application.DoEvents();
                Thread.Sleep(10);
            }
            Assert.True(Condition());
        }

        private clsBroadcastContainer LoadedContainer()
        {
            var Container = new clsBroadcastContainer();
            Container.DownloadTVDataFile(DataSet);
            Container.LoadFCCDataFromDisk_Async(DownloadedFiles[1]);
            WaitFor(() => Container.IsBroadcastDataAvailable);
            return Container;
        }

        private static IEnumerable<string> Stations(colBroadcastData Found)
        {
            // Base entries are left out and the call signs are sorted, so results compare to an
            // ordered array whatever order the search returns them in.
            return Found.ToList().Where(Station => Station.ServiceType != "Base").Select(Station => Station.Call_Sign).OrderBy(Name => Name);
        }

        [Fact]
        public void DownloadIndex_ListsTheDataSets()
        {
            clsBroadcastContainer.DownloadIndex();

            XElement Entry = XDocument.Load(DownloadedFiles[0]).Root.Elements().Single();
            Assert.Equal(DataSet + ".zip", (string)Entry.Attribute("name"));
            Assert.Equal("US", (string)Entry.Attribute("country"));
        }

        [Fact]
        public void DataFile_DownloadsAndLoads()
        {
            using (clsBroadcastContainer Container = LoadedContainer())
            {
                Assert.Equal(6, Container.BroadcastFacilities.Count);
                Assert.Equal(5, Container.BroadcastContours.Count);
                Assert.Equal(new DateTime(2024, 5, 1), Container.BroadcastFacilities.DateLastUpdated);
            }
        }

        [Fact]
        public void Search_ByZipCodeAndByCoordinates_FindsTheNearbyStations()
        {
            using (clsBroadcastContainer Container = LoadedContainer())
            {
                Container.LoadZipCodeData();
                clsZipLocation Denver = Container.ZipList.Item("80202");

                colBroadcastData Found = Container.BroadcastDataSearch((decimal)Denver.Latitude, (decimal)Denver.Longitude, "Denver", "5/1/2024");

                // Only the five nearby stations are found. KDRA-DT's contour contains the point
                // and KCSP-DT's does not. A search from far western coordinates finds one other
                // station.
                Assert.Equal(DenverStations, Stations(Found));
                Assert.Equal("Denver", Found.LocationString);
                Assert.True(Found.ToList().Single(Station => Station.Call_Sign == "KDRA-DT").ContainsCoordinContour);
                Assert.False(Found.ToList().Single(Station => Station.Call_Sign == "KCSP-DT").ContainsCoordinContour);
                Assert.Equal(new[] { "KGJT-DT" }, Stations(Container.BroadcastDataSearch(39.0639m, -108.5506m, "Grand Junction", "5/1/2024")));
            }
        }

        [Fact]
        public void Wizard_PickedStations_BecomeTVChannelsAndDenyZones()
        {
            clsCoordination Coord = clsCoordination.GetSingleton();
            Coord.NewCoordination();
            // The download puts the data set into the wizard's file grid, where the loop selects
            // only its row.
            Coord.BroadcastContainer.DownloadTVDataFile(DataSet);

            using (var Wizard = new frmTVWizard())
            {
                Wizard.Show();
                foreach (DataGridViewRow Row in Wizard.dgvTVFiles.Rows)
                {
                    Row.Selected = (string)Row.Cells["Name"].Value == DataSet;
                }
                // The OK button advances the wizard; its three clicks run read, search and import,
                // and each click waits on the state the step before it leaves.
                Wizard.OK_Button.PerformClick();        // Next: reads the data set
                WaitFor(() => Coord.BroadcastContainer.IsBroadcastDataAvailable);
                Wizard.txtZipCode.Text = "80202";
                WaitFor(() => Wizard.OK_Button.Enabled);
                Wizard.OK_Button.PerformClick();        // Search
                foreach (ListViewItem Item in Wizard.lvResults.Items)
                {
                    // Column 5 holds the call sign; three stations are checked.
                    Item.Checked = new[] { "KDRA-DT", "KMIC-TV", "K31DR-D" }.Contains(Item.SubItems[5].Text);
                }
                // What the wizard remembers for a later search follows the checks.
                Assert.All(Wizard.lvResults.Items.Cast<ListViewItem>(), Item => Assert.Equal(Item.Checked, Coord.BroadcastContainer.BroadcastFacilities[Item.Tag.ToString()].Selected));
                Wizard.OK_Button.PerformClick();        // Import
            }

            // The main window keeps this coordination after the wizard has closed.
            Assert.Same(Coord, clsCoordination.GetSingleton());
            Assert.NotNull(Coord.BroadcastContainer);
            // The expected result of the three checked stations is one DTV channel, 7, one NTSC
            // channel, 26, and a deny zone for channel 31. FCCDataCollection still holds all five
            // nearby stations.
            Assert.Equal(new short[] { 7 }, Coord.DTVCollection.ToList.Select(Channel => Channel.Channel));
            Assert.Equal(new short[] { 26 }, Coord.NTSCCollection.ToList.Select(Channel => Channel.Channel));
            Assert.Contains(Coord.Active_Zones.ToList, Zone => Zone.Name == "Ch 31 LM" && Zone.Deny);
            Assert.Equal(DenverStations, Stations(Coord.FCCDataCollection));
        }

        [Fact]
        public void Contour_PointInsideOrOutside()
        {
            var Contours = new colBroadcastContourData();
            // The four contour corners form a diamond around 40, -105, whose bounding box spans 39
            // to 41 latitude and -106 to -104 longitude.
            var Diamond = new clsBroadcastContour() { ApplicationID = 1, FacilityID = 2 };
            // The transmitter site, then the contour.
            foreach (double[] Point in new[] { new[] { 40.0, -105.0 }, new[] { 41.0, -105.0 }, new[] { 40.0, -104.0 }, new[] { 39.0, -105.0 }, new[] { 40.0, -106.0 } })
            {
                Diamond.ContourCoords.Add(new clsContourPoint(Point[0], Point[1]));
            }
            Contours.Add(Diamond);

            // Inside the diamond, the latitude and longitude offsets from the centre add up to at
            // most 1. 40.2, -105.1 sums to 0.3 and is inside; 40.8, -104.2 sums to 1.6 and is
            // outside; 42.0 is outside the box too.
            Assert.Single(Contours.ContoursContainingCoords(40.2, -105.1));
            Assert.Empty(Contours.ContoursContainingCoords(40.8, -104.2));     // inside the bounding box only
            Assert.Empty(Contours.ContoursContainingCoords(42.0, -105.0));
        }

        [Fact]
        public void ZipCode_Unknown_IsNotFound()
        {
            var Container = new clsBroadcastContainer();
            Container.LoadZipCodeData();

            // An unknown code gives false from Contains and null from Item, with no exception.
            Assert.True(Container.ZipList.Contains("80202"));
            Assert.False(Container.ZipList.Contains("99999"));
            Assert.Null(Container.ZipList.Item("99999"));
        }

        [Fact]
        public void OlderFile_FCCDataRecord_BecomesBroadcastData()
        {
            string Soap = "<SOAP-ENV:Envelope xmlns:SOAP-ENV=\"http://schemas.xmlsoap.org/soap/envelope/\"><SOAP-ENV:Body>"
                + "<a1:clsFCCData id=\"ref-1\" xmlns:a1=\"http://schemas.microsoft.com/clr/nsassem/DRALAVIA/DRALAVIA\">"
                + "<mvarKeyIndex>3</mvarKeyIndex><mvarCall_Sign>KOLD-TV</mvarCall_Sign><mvarChannel>9</mvarChannel>"
                + "<mvarServiceType>NTSC</mvarServiceType><mvarLatitude>39.5</mvarLatitude>"
                + "</a1:clsFCCData></SOAP-ENV:Body></SOAP-ENV:Envelope>";
            // The SOAP text holds a clsFCCData as older files store it, with one element per mvar
            // field.
            var FCCEntry = (clsFCCData)new SoapFormatter().Deserialize(new MemoryStream(Encoding.UTF8.GetBytes(Soap)));

            var Collection = new colBroadcastData();
            // Adding a clsFCCData converts it: the entry is keyed by its KeyIndex as the string
            // "3" and keeps call sign, channel, service type and latitude, the latitude now as a
            // decimal.
            Collection.Add(FCCEntry);

            clsBroadcastData Station = Collection["3"];
            Assert.Equal("KOLD-TV", Station.Call_Sign);
            Assert.Equal(9, Station.Channel);
            Assert.Equal("NTSC", Station.ServiceType);
            Assert.Equal(39.5m, Station.Latitude);
        }
    }
}
