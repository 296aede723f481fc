/*
 * Checks saved reports, the TV and model reports, the UHF graph, the options, TV station and
 * active spectrum zone forms, cellular blocks and channel lookup against the shared
 * clsCoordination singleton. The constructor sets NTSC and builds two Zone 1 systems (the one at
 * 509.5 MHz not coordinated), a candidate at 533.375 MHz, NTSC channel 20 and DTV channel 30.
 * Dispose reloads the settings, reapplies them to the coordination, turns off colour-carrier
 * testing, starts a new coordination and deletes every file registered through TempFile. Reports
 * are loaded with XDocument, so their HTML must be well-formed XML, and graph tests sample pixels
 * from a bitmap drawn by DrawUHF.
 */
using System;
using System.CodeDom.Compiler;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using DRALAVIA.Properties;
using System.Xml.Linq;
using Xunit;

namespace DRALAVIA.Tests
{
    /// <summary>
    /// Reports, the graph, options, TV stations and active spectrum zones on a small coordination:
    /// two systems in Zone 1, one of them not coordinated and inside picked TV channel 20, and a
    /// candidate.
    /// </summary>
    public class ReportsTests : IDisposable
    {
        /// <summary>
        /// The singleton is shared with every other test class, which is why Dispose puts its
        /// settings back.
        /// </summary>
        private readonly clsCoordination Coord = clsCoordination.GetSingleton();
        /// <summary>
        /// Every temporary or downloaded file added here is deleted in Dispose.
        /// </summary>
        private readonly List<string> Files = new List<string>();

        public ReportsTests()
        {
            Coord.AnalogBroadcastType = clsCoordination.Analog_Broadcast_Type.NTSC;
            Coord.NewCoordination();
            Coord.Customer.ShowName = "Spring Gala";
            // The last argument marks the candidate; only 533.375 MHz passes true, and the saved
            // report must leave it out.
            Coord.RFSystemCollection.Add(482.125m, "Lead vocal", "Generic", "Band", "Zone 1", false);
            Coord.RFSystemCollection.Add(509.5m, "Podium", "Generic", "Band", "Zone 1", false).Status = clsSystem.CoordStatus.NOT_COORDINATED;
            Coord.RFSystemCollection.Add(533.375m, string.Empty, "Generic", "Unassigned", "Zone 1", true);
            Coord.NTSCCollection.Add(20);
            Coord.DTVCollection.Add(30);
        }

        public void Dispose()
        {
            // Reload discards unsaved settings changes made by tests, such as graph bounds,
            // GraphIMD5 or the options form, before the coordination is initialised from them
            // again.
            Settings.Default.Reload();
            Coord.Initialize_Coordination_Settings_From_My_Settings();
            Coord.TestColorCarrier = false;
            Coord.NewCoordination();
            foreach (string File in Files)
            {
                System.IO.File.Delete(File);
            }
        }

        private string TempFile(string Extension)
        {
            // A GUID name keeps parallel or repeated runs from sharing a file.
            string File = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + Extension);
            Files.Add(File);
            return File;
        }

        /// <summary>
        /// Runs the action, answering each modal dialog it opens (here the shell's "no handler"
        /// message) with OK; returns the texts of those dialogs.
        /// </summary>
        private static List<string> Answering(Action Action, DialogResult Answer = DialogResult.OK)
        {
            var Seen = new List<string>();
            EventHandler Answer1 = (s, e) =>
            {
                foreach (Form Dialog in Application.OpenForms.Cast<Form>().Where(f => f.Modal).ToList())
                {
                    // Records the caption followed by the text of each top-level control, joined
                    // with "|", so a message box's body is kept as well.
                    Seen.Add(Dialog.Text + "|" + string.Join("|", Dialog.Controls.Cast<Control>().Select(c => c.Text)));
                    Dialog.DialogResult = Answer;
                }
            };
            Application.Idle += Answer1;
            try
            {
                Action();
            }
            finally
            {
                Application.Idle -= Answer1;
            }
            return Seen;
        }

        /// <summary>
        /// Leaf elements whose text contains the given text as a substring, so a cell holding
        /// "509.5 MHz" also matches.
        /// </summary>
        private static IEnumerable<XElement> Cells(XDocument Report, string Text)
        {
            return Report.Descendants().Where(Element => !Element.HasElements && Element.Value.Contains(Text));
        }

        [Theory]
        [InlineData(0)]
        [InlineData(1)]
        [InlineData(2)]
        [InlineData(3)]
        [InlineData(4)]
        [InlineData(5)]
        [InlineData(10)]
        public void SavedReport_HoldsTheSystemsAndTheirStatus(int Format)
        {
            // Each listed format number is passed as is to PreviewReport, and every one must
            // produce the same systems and statuses.
            string File = TempFile(".html");
            // A third system in its assignment, with an ampersand in its make.
            Coord.RFSystemCollection.Add(600.5m, "Solo", "Sound & Light", "Band", "Zone 1", false);

            Answering(() => Reports.PreviewReport(Coord, Format, false, File));

            // Load throws unless the report is well-formed XML; an unescaped ampersand in "Sound &
            // Light" would fail here.
            XDocument Report = XDocument.Load(File);
            Assert.Contains("Spring Gala", Report.Root.Value);
            Assert.Contains("NTSC: 20", Report.Root.Value);
            Assert.NotEmpty(Cells(Report, "482.125"));
            // For each cell holding 509.5, the class taken from the nearest element up the tree
            // (the cell itself first) must be "No-Coord".
            Assert.All(Cells(Report, "509.5"), Cell => Assert.Equal("No-Coord", (string)Cell.AncestorsAndSelf().Select(a => a.Attribute("class")).First(a => a != null)));
            // Assert.All passes on an empty sequence, so this check shows there was a cell to
            // test.
            Assert.NotEmpty(Cells(Report, "509.5"));
            Assert.NotEmpty(Cells(Report, "600.5"));
            Assert.Empty(Cells(Report, "533.375"));
        }
    
        /// <summary>
        /// The file that the list, chart and model reports write: the temporary collection's one
        /// name with ".html".
        /// </summary>
        private static XDocument LastReport()
        {
            // Reads the private static field tempFile of Reports by reflection; renaming that
            // field breaks these tests.
            var Temp = (TempFileCollection)typeof(Reports).GetField("tempFile", BindingFlags.NonPublic | BindingFlags.Static).GetValue(null);
            // The list, chart and model reports write to the collection's base path plus ".html".
            return XDocument.Load(Temp.BasePath + ".html");
        }

        private static List<string> Row(XDocument Report, string FirstCell)
        {
            // The first td whose whole text equals FirstCell; the row is its parent's children
            // with their text trimmed.
            XElement Cell = Report.Descendants().First(Element => Element.Name.LocalName == "td" && Element.Value == FirstCell);
            return Cell.Parent.Elements().Select(Element => Element.Value.Trim()).ToList();
        }

        private static void PresetModels()
        {
            Presets.Build();
        }

        [Fact]
        public void ListOfModels_HasARowForEachModel()
        {
            PresetModels();

            Answering(() => Reports.PreviewListOfModelsXML());

            XDocument Report = LastReport();
            // One tr is taken as the header row, so rows minus one must equal the number of
            // non-candidate preset models.
            int Rows = Report.Descendants().Count(Element => Element.Name.LocalName == "tr") - 1;
            Assert.Equal(Program.PresetModels.ToList().Count(Model => !Model.isCandidate), Rows);
            Assert.Contains("Generic", Row(Report, "Generic"));
        }

        [Fact]
        public void ModelDefinition_ListsThePresetsWithTheirTVChannel()
        {
            PresetModels();
            // The first UHF preset model with more than one preset, so preset 1 exists.
            clsSystem Model = Program.PresetModels.ToList().First(System => System.PresetCount > 1 && System.isUHF);

            Answering(() => Reports.PreviewModelDefinitionXML(Model, clsCoordination.Analog_Broadcast_Type.NTSC));

            XDocument Report = LastReport();
            Assert.Contains(Model.Model_and_Range_Text, Report.Root.Value);
            decimal Freq = Model.PresetFreq(1);
            // The row holds the frequency as "##0.000##" (482.125 stays "482.125", 500 becomes
            // "500.000"), the preset's channel or an empty cell, and the TV channel computed for
            // NTSC.
            Assert.Equal(new[] { Freq.ToString("##0.000##"), Model.PresetChannel(1) ?? string.Empty, clsCalculations.Channel(Freq, clsCoordination.Analog_Broadcast_Type.NTSC) }, Row(Report, Freq.ToString("##0.000##")));
        }

        private static CheckBox Channel(GroupBox Group, string Channel)
        {
            // Boxes are labelled "Ch " plus the channel text, so "09A" is matched as written.
            return Group.Controls.OfType<CheckBox>().Single(Box => Box.Text == "Ch " + Channel);
        }

        [Fact]
        public void TVStations_PickedChannelsReachTheCoordinationAndTheChart()
        {
            using (var Stations = new frmTVStations())
            {
                Stations.Show();
                // Channel 20 comes in checked because the constructor added it.
                Assert.True(Channel(Stations.NTSC_UHFGroup, "20").Checked);
                Channel(Stations.NTSC_UHFGroup, "20").Checked = false;
                Channel(Stations.NTSC_UHFGroup, "14").Checked = true;
                Channel(Stations.DTV_UHFGroup, "41").Checked = true;
                Stations.cmdOK.PerformClick();
            }

            // Unchecking 20 and checking 14 leaves only channel 14 in the NTSC string.
            Assert.Equal("NTSC: 14", Coord.NTSCCollection.Ch_String);
            // The DTV collection keeps channel 30 from the constructor and adds 41 after it.
            Assert.Equal(new short[] { 30, 41 }, Coord.DTVCollection.ToList.Select(Channel => Channel.Channel));

            Answering(() => Reports.Preview_TV_Channel_ChartXML());

            List<string> Cells = Row(LastReport(), "14");
            // Channel 14's row starts with its number and its 6 MHz range from 470 to 476 MHz.
            Assert.Equal(new[] { "14", "470-476" }, Cells.Take(2));

            // Australia's digital 9A is channel -2.
            Coord.AnalogBroadcastType = clsCoordination.Analog_Broadcast_Type.PAL_Aus;
            // The form is rebuilt after the broadcast type changes, so its boxes reflect the
            // PAL_Aus channel plan.
            using (var Stations = new frmTVStations())
            {
                Stations.Show();
                Channel(Stations.DTV_VHFGroup, "09A").Checked = true;
                Stations.cmdOK.PerformClick();
            }
            Assert.Contains((short)-2, Coord.DTVCollection.ToList.Select(Channel => Channel.Channel));
        }

        [Fact]
        public void Options_3rdOrderSpacing_IsUsedByTheNextTest()
        {
            // A fresh coordination with only A at 500 MHz and B at 501 MHz, so their third-order
            // product is the one that matters.
            Coord.NewCoordination();
            Coord.RFSystemCollection.Add(500m, "A", "Generic", "Band", "Zone 1", false);
            Coord.RFSystemCollection.Add(501m, "B", "Generic", "Band", "Zone 1", false);
            Func<bool> Test = () => Coord.Calculations.TestSingleFreq(new clsSystem { Freq = 502.08m, Zone = "Zone 1", Assignment = "Band" }, Coord, true);
            // 2 x 501 - 500 = 502, within the default 3rd-order spacing.
            Coord.UHFIMD3 = 0.099m;
            // 502.08 lies 0.08 MHz from the product at 502, inside a spacing of 0.099, so it is
            // refused.
            Assert.False(Test());

            using (var Options = new frmOptions())
            {
                Options.Show();
                // Focus moves from the 3rd-order box to the 5th-order box before OK, so the edited
                // text is taken in when focus leaves it.
                Options.txtUHFIMD3.Focus();
                Options.txtUHFIMD3.Text = "0.05";
                Options.txtUHFIMD5.Focus();
                Options.cmdOk.PerformClick();
            }

            Assert.Equal(0.05m, Coord.UHFIMD3);
            // With a spacing of 0.05, the gap of 0.08 is wide enough; after this passing call,
            // 502.08 is in the collection.
            Assert.True(Test());
            Assert.Contains(502.08m, Coord.RFSystemCollection.Select(System => System.Freq));
        }

        [Fact]
        public void ActiveSpectrumZone_AddedAsDenied_RefusesTheFrequenciesInIt()
        {
            // The form works on the coordination's own zone collection, so Add and OK change
            // Coord.Active_Zones.
            using (var Zones = new frmActiveSpectrumZones { ActiveZones = Coord.Active_Zones })
            {
                Zones.Show();
                Zones.txtName.Text = "In-ear pack";
                Zones.txtStart.Text = "540";
                Zones.txtEnd.Text = "542";
                ((CheckBox)Zones.Controls.Find("cbDeny", true).Single()).Checked = true;
                Zones.cmdAdd.PerformClick();
                Zones.cmdOK.PerformClick();
            }

            clsActiveSpectrumZone Zone = Coord.Active_Zones.ToList.Single(Item => Item.Name == "In-ear pack");
            Assert.Equal(new object[] { 540m, 542m, true }, new object[] { Zone.StartFreq, Zone.EndFreq, Zone.Deny });
            // Zones are checked only with TestActiveSpectrum on; 541 lies inside 540–542 and is
            // refused, while 543 lies outside and is accepted.
            Coord.TestActiveSpectrum = true;
            Assert.False(Coord.Calculations.TestSingleFreq(new clsSystem { Freq = 541m, Zone = "Zone 1" }, Coord, true));
            Assert.True(Coord.Calculations.TestSingleFreq(new clsSystem { Freq = 543m, Zone = "Zone 1" }, Coord, true));
        }

        /// <summary>
        /// Draws the UHF graph as Graph_Display does, at two pixels per MHz from 450 MHz.
        /// </summary>
        private Bitmap DrawUHF()
        {
            // 450 to 832 MHz spans 382 MHz; 764 pixels over that range gives 2 pixels per MHz,
            // with one spare column on each side of the 766-pixel bitmap.
            Settings.Default.UHFGraphLow = 450m;
            Settings.Default.UHFGraphHigh = 832m;
            var UHF = new Bitmap(766, 102);
            var VHF = new Bitmap(10, 10);
            // The vertical scale is 100 pixels for MaxHits, so the graph fills rows 0 to 100 of
            // the 102.
            int Top = Coord.IMD3hits.MaxHits;
            using (Graphics UHFGraph = Graphics.FromImage(UHF))
            using (Graphics VHFGraph = Graphics.FromImage(VHF))
            using (var Draw = new clsGraphDraw())
            {
                UHFGraph.Clear(Settings.Default.Graph_Background_Color);
                var Scale = new Matrix();
                Scale.Scale((float)(764 / clsCoordination.UHFGraphRange), 100f / Top);
                UHFGraph.Transform = Scale;
                // TranslateTransform prepends by default, so points are shifted before scaling: x
                // becomes (MHz − 450) × 2, and y from −Top to 0 maps to 0 to 100.
                UHFGraph.TranslateTransform(-450f, Top);
                Draw.DrawGraphElements(Top, VHFGraph, UHFGraph);
            }
            return UHF;
        }

        private static bool HasColour(Bitmap Graph, decimal Freq, Color Colour, int Y = 50)
        {
            // Uses the same mapping as DrawUHF: 482.125 MHz gives X = 64, and columns 63–65 are
            // checked to allow for rounding.
            int X = (int)((Freq - 450m) * 2m);
            return Enumerable.Range(X - 1, 3).Any(Column => Graph.GetPixel(Column, Y).ToArgb() == Colour.ToArgb());
        }

        [Fact]
        public void Graph_DrawsTheSystemsAndPickedChannels_AndTheColourCarrierOnlyWhenTested()
        {
            // The only NTSC channel is 20, whose picture and colour carrier frequencies are
            // checked.
            clsNTSC Ch20 = Coord.NTSCCollection.ToList.Single();
            Coord.TestColorCarrier = false;
            Bitmap Without = DrawUHF();
            Coord.TestColorCarrier = true;
            Bitmap With = DrawUHF();

            Assert.True(HasColour(With, 482.125m, Settings.Default.Freq_Color));
            // 569 MHz lies in DTV channel 30 (566–572 MHz), added by the constructor.
            Assert.True(HasColour(With, 569m, Settings.Default.DTV_Color));
            Assert.True(HasColour(With, Ch20.Picture, Settings.Default.NTSC_Color));
            Assert.True(HasColour(With, Ch20.Color, Settings.Default.NTSC_Color));
            // The colour carrier is drawn only while TestColorCarrier is on.
            Assert.False(HasColour(Without, Ch20.Color, Settings.Default.NTSC_Color));
        }

        [Fact]
        public void CellularBlocks_FillForTheCellularType_AndAToggledBlockIsDeniedAndDrawn()
        {
            // There are no blocks until the broadcast type is CELLULAR; then there are seven, and
            // 655 MHz falls in none of them.
            Assert.Equal(0, Coord.CellularBlocks.Count);
            Coord.AnalogBroadcastType = clsCoordination.Analog_Broadcast_Type.CELLULAR;
            Assert.Equal(7, Coord.CellularBlocks.Count);
            Assert.Null(Coord.CellularBlocks.Item(655m));

            clsCellularBlock Block = Coord.CellularBlocks.Item(619m);
            Block.Enabled = true;

            Assert.Equal('A', Block.ShortName);
            // Enabling block A adds its two ranges as denied zones, compared after sorting by
            // name.
            Assert.Equal(new[] { "Blk_A_High", "Blk_A_Low" }, Coord.Active_Zones.ToList.Where(Zone => Zone.Deny).Select(Zone => Zone.Name).OrderBy(Name => Name));
            Bitmap Graph = DrawUHF();
            // The block fills the top third of the band over its low and high ranges.
            Assert.True(HasColour(Graph, 619m, Block.Color, 10));
            Assert.True(HasColour(Graph, 665m, Block.Color, 10));
            // Row 80 is below the top third, so the block's colour must not appear there.
            Assert.False(HasColour(Graph, 619m, Block.Color, 80));
            Block.Enabled = false;
            // Disabling the block removes both of its zones again.
            Assert.Empty(Coord.Active_Zones.ToList);
        }
    
        [Fact]
        public void CompleteReport_ListsTheStationsNearTheVenue_StarringThoseInTheCoordination()
        {
            // Walks up from the test binaries until a folder holding stubs/TVData is found.
            string Folder = AppDomain.CurrentDomain.BaseDirectory;
            while (!Directory.Exists(Path.Combine(Folder, "stubs", "TVData")))
            {
                Folder = Path.GetDirectoryName(Folder.TrimEnd(Path.DirectorySeparatorChar));
            }
            // The trailing separator keeps the folder as the URI's last segment, so a file name is
            // added to it rather than replacing it.
            clsCoordination.FCC_Data_URL = new Uri(Path.Combine(Folder, "stubs", "TVData") + Path.DirectorySeparatorChar).AbsoluteUri;
            // The downloaded file is registered so Dispose deletes it.
            string DataFile = Path.Combine(clsCoordination.CommonAppDataPath, "US_Colorado" + clsCoordination.TVDataExtension);
            Files.Add(DataFile);
            using (var Container = new clsBroadcastContainer())
            {
                Container.DownloadTVDataFile("US_Colorado");
                Container.LoadFCCDataFromDisk_Async(DataFile);
                // Messages are pumped for up to 20 seconds while the load runs; the search then
                // runs whether or not the data arrived.
                DateTime Until = DateTime.Now.AddSeconds(20);
                while (!Container.IsBroadcastDataAvailable && DateTime.Now < Until)
                {
                    Application.DoEvents();
                }
                Coord.FCCDataCollection = Container.BroadcastDataSearch(39.7525m, -104.9995m, "Denver", "5/1/2024");
            }
            // Exactly one station, KDRA-DT, is selected, so its row alone should carry the star.
            Coord.FCCDataCollection.ToList().Single(Station => Station.Call_Sign == "KDRA-DT").Selected = true;
            string File = TempFile(".html");

            Answering(() => Reports.PreviewReport(Coord, (int)clsCoordination.PrintFormat_enum.MasterList_Complete, false, File));

            XDocument Report = XDocument.Load(File);
            Assert.Contains("Denver", Report.Root.Value);
            // Every station whose service type is not "Base" must have one row, starred when
            // selected, with its channel in the fourth cell.
            foreach (clsBroadcastData Station in Coord.FCCDataCollection.ToList().Where(Station => Station.ServiceType != "Base"))
            {
                List<string> Cells = Report.Descendants().Single(Element => Element.Name.LocalName == "td" && Element.Value == Station.Call_Sign).Parent.Elements().Select(Cell => Cell.Value).ToList();
                Assert.Equal(Station.Selected ? "*" : string.Empty, Cells[0]);
                Assert.Equal(Station.Channel.ToString(), Cells[3]);
            }
        }

        [Fact]
        public void ReportRows_AreStyledByStatus_AndOutOfRangeOverridesIt()
        {
            Coord.RFSystemCollection.Add(600m, "Changed", "Generic", "Band", "Zone 1", false).Status = clsSystem.CoordStatus.CHANGED;
            Coord.RFSystemCollection.Add(610m, "Accepted", "Generic", "Band", "Zone 1", false).Status = clsSystem.CoordStatus.MANUALLY_ACCEPTED;
            // Its range of 630–640 MHz excludes 620, so the out-of-range style must win over its
            // CHANGED status.
            clsSystem Outside = Coord.RFSystemCollection.Add(620m, "Outside", "Generic", "Band", "Zone 1", false);
            Outside.Status = clsSystem.CoordStatus.CHANGED;
            Outside.LowerRangeLimit = 630m;
            Outside.UpperRangeLimit = 640m;
            string File = TempFile(".html");

            Answering(() => Reports.PreviewReport(Coord, (int)clsCoordination.PrintFormat_enum.MasterList, false, File));

            XDocument Report = XDocument.Load(File);
            // Each name must sit in exactly one td, whose class is the row's style.
            Func<string, string> Style = Name => (string)Report.Descendants().Single(Element => Element.Name.LocalName == "td" && Element.Value == Name).Attribute("class");
            Assert.Equal(new[] { "nothing", "ChangedCoord", "manual", "OutOfRange" }, new[] { "Lead vocal", "Changed", "Accepted", "Outside" }.Select(Style));
        }

        [Fact]
        public void Report_OfAnEmptyCoordination_ListsNoFrequencies()
        {
            Coord.NewCoordination();
            string File = TempFile(".html");

            Answering(() => Reports.PreviewReport(Coord, (int)clsCoordination.PrintFormat_enum.MasterList_Combined, false, File));

            XDocument Report = XDocument.Load(File);
            // Compared ignoring case, so the report's capitalisation does not matter.
            Assert.Contains("0 frequencies listed", Report.Root.Value, StringComparison.OrdinalIgnoreCase);
            // An empty coordination has no assignment tables.
            Assert.DoesNotContain(Report.Descendants(), Element => Element.Name.LocalName == "table" && (string)Element.Attribute("class") == "Assignment");
        }

        [Fact]
        public void Graph_DrawsEachOrderOfIMDProducts_OnlyWhenItsOptionIsOn()
        {
            Coord.IMD3hits.Add(700m);
            Coord.IMD5hits.Add(720m);
            // IMD3 stays on while IMD5 is turned off; Dispose's reload restores the setting.
            Settings.Default.GraphIMD5 = false;

            Bitmap Graph = DrawUHF();

            // Row 90 lies near the bottom of the graph, where the hits are drawn.
            Assert.True(HasColour(Graph, 700m, Settings.Default.IMD3_Color, 90));
            Assert.False(HasColour(Graph, 720m, Settings.Default.IMD5_Color, 90));
        }

        [Theory]
        [InlineData(509.5, "20")]
        [InlineData(512.0, "20")]
        [InlineData(512.001, "21")]
        [InlineData(300.0, "-1")]
        public void HoverChannel_IsTheTVChannelHoldingTheFrequency(double Freq, string Channel)
        {
            Assert.Equal(Channel, clsCalculations.Channel((decimal)Freq, clsCoordination.Analog_Broadcast_Type.NTSC));
        }
}
}
