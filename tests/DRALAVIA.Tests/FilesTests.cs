/*
 * Exercises the file side of the program against the shared clsCoordination singleton. It covers
 * saving and reopening coordinations in the current and version 4 formats, reading a hand-built
 * SOAP file, exporting and importing zones, importing a CSV list, saving user models as .def
 * files, the recent-files list and the prompts to save unsaved work. The constructor resets that
 * singleton and gives each test its own temporary folder, which Dispose deletes afterwards. Calls
 * that open modal dialogs run through Answering, which answers each dialog from the
 * Application.Idle event and returns their captions so a test can check which dialogs appeared and
 * in what order.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace DRALAVIA.Tests
{
    /// <summary>
    /// Coordination files, zone export and import, the CSV list import and user-defined models.
    /// </summary>
    public class FilesTests : IDisposable
    {
        /// <summary>
        /// A new folder name for each test instance, so files written by one test are never seen by
        /// another.
        /// </summary>
        private readonly string Folder = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString());
        /// <summary>
        /// GetSingleton hands back the same instance every time, so state left by one test carries
        /// into the next unless the constructor clears it.
        /// </summary>
        private readonly clsCoordination Coord = clsCoordination.GetSingleton();

        public FilesTests()
        {
            Directory.CreateDirectory(Folder);
            // The broadcast type is set before NewCoordination so every test starts with NTSC,
            // whatever an earlier test chose.
            Coord.AnalogBroadcastType = clsCoordination.Analog_Broadcast_Type.NTSC;
            Coord.NewCoordination();
        }

        public void Dispose()
        {
            // Deletes the folder with everything in it, including the files the tests saved.
            Directory.Delete(Folder, true);
        }

        /// <summary>
        /// Runs Call and answers each dialog it opens: a file dialog takes File with the filter at
        /// FilterIndex (no File cancels it), an input box takes Input (none cancels it), any other
        /// dialog Answer. Returns their captions.
        /// </summary>
        private static List<string> Answering(Action Call, string File = null, int FilterIndex = 1, string Input = null, DialogResult Answer = DialogResult.OK)
        {
            // Captions are collected in the order the dialogs were met, and the tests compare them
            // with expected sequences.
            var Captions = new List<string>();
            // A modal dialog runs its own message loop, which raises Application.Idle, so this
            // handler gets control while Call is still blocked inside ShowDialog.
            EventHandler OnIdle = (s, e) =>
            {
                // Only visible modal forms are answered, and they are copied with ToList before
                // any of them is answered.
                foreach (Form Dialog in Application.OpenForms.Cast<Form>().Where(f => f.Modal && f.Visible).ToList())
                {
                    Captions.Add(Dialog.Text);
                    // A dialog counts as a file dialog when it has a button labelled Save or Open.
                    Button Accept = Dialog.Controls.OfType<Button>().FirstOrDefault(b => b.Text == "Save" || b.Text == "Open");
                    if (Accept != null && File == null)
                    {
                        Dialog.Controls.OfType<Button>().Single(b => b.Text == "Cancel").PerformClick();
                    }
                    else if (Accept != null)
                    {
                        // The exact-type match leaves out controls derived from ComboBox. The
                        // first remaining box is taken as the filter list and the second as the
                        // file name.
                        List<ComboBox> Boxes = Dialog.Controls.OfType<ComboBox>().Where(b => b.GetType() == typeof(ComboBox)).ToList();
                        // FilterIndex counts from 1, like a file dialog's filter index, so
                        // FilterIndex 2 selects item 1.
                        Boxes[0].SelectedIndex = FilterIndex - 1;
                        Boxes[1].Text = File;
                        Accept.PerformClick();
                    }
                    else if (Dialog is frmDialogInput)
                    {
                        // Find searches nested controls too, so the text box is found even inside
                        // a container.
                        Dialog.Controls.Find("txtInput", true)[0].Text = Input;
                        // Setting DialogResult on a modal form closes it and makes ShowDialog
                        // return that value.
                        Dialog.DialogResult = Input == null ? DialogResult.Cancel : DialogResult.OK;
                    }
                    else
                    {
                        Dialog.DialogResult = Answer;
                    }
                }
            };
            Application.Idle += OnIdle;
            try
            {
                Call();
            }
            finally
            {
                // The handler is removed in finally so that a failing assertion inside Call does
                // not leave it answering dialogs for later tests.
                Application.Idle -= OnIdle;
            }
            return Captions;
        }

        private string Write(string Name, string Text)
        {
            string File = Path.Combine(Folder, Name);
            // Test text uses "\n", which is turned into the platform line ending before writing.
            // The full path is returned.
            System.IO.File.WriteAllText(File, Text.Replace("\n", Environment.NewLine));
            return File;
        }

        [Fact]
        public void SaveAndOpen_KeepsSystemsZonesCustomerAndTVChannels()
        {
            // The two systems differ in zone, status and lock state, so the reopened file must
            // keep each field per system.
            Coord.RFSystemCollection.Add(542.5m, "Lead vocal", "Generic", "Band", "Zone 1", false).Status = clsSystem.CoordStatus.NOT_COORDINATED;
            Coord.RFSystemCollection.Add(560.125m, "Guitar", "Generic", "Unassigned", "Stage Left", false).LockStatus = LockStatus.LOCKED;
            Coord.RFSystemCollection["542.5"].Range = " ";      // the Generic model's range
            Coord.Customer.ShowName = "Spring Show";
            Coord.NTSCCollection.Add(14);
            Coord.DTVCollection.Add(30);
            Coord.UHFIMD3 = 0.35m;
            Coord.TestActiveSpectrum = false;
            Coord.RangeUHFStart = 460m;
            string File = Path.Combine(Folder, "show.dralavia");

            // Given a file name, Write_Data saves there without being run through Answering.
            Coord.Write_Data(File);
            Coord.NewCoordination();
            // Both settings are set after the reset to values other than the saved ones, so the
            // asserts below show that Read_Data restored them.
            Coord.TestActiveSpectrum = true;
            Coord.RangeUHFStart = 475m;
            Assert.True(Coord.Read_Data(File, true));

            // Systems are looked up by their frequency string, such as "542.5" or "560.125".
            Assert.Equal(new[] { 542.5m, 560.125m }, Coord.RFSystemCollection.Select(s => s.Freq));
            Assert.Equal(new[] { "Zone 1", "Stage Left" }, Coord.RFSystemCollection.Select(s => s.Zone));
            Assert.Equal(clsSystem.CoordStatus.NOT_COORDINATED, Coord.RFSystemCollection["542.5"].Status);
            Assert.Equal(" ", Coord.RFSystemCollection["542.5"].Range);
            Assert.Equal(LockStatus.LOCKED, Coord.RFSystemCollection["560.125"].LockStatus);
            Assert.Equal("Spring Show", Coord.Customer.ShowName);
            Assert.Equal(0.35m, Coord.UHFIMD3);
            Assert.False(Coord.TestActiveSpectrum);
            Assert.Equal(460m, Coord.RangeUHFStart);
            Assert.Equal((short)14, Coord.NTSCCollection.ToList.Single().Channel);
            Assert.Equal((short)30, Coord.DTVCollection.ToList.Single().Channel);
            // A successful read takes the file's name and leaves the coordination marked as
            // unchanged.
            Assert.Equal(File, Coord.DataFileName);
            Assert.False(Coord.IsDirty);
        }

        [Fact]
        public void SaveAsVersion4_TheOlderFormatOpensAgain()
        {
            Coord.RFSystemCollection.Add(542.5m, "Lead vocal", "Generic", "Band", "Zone 1", false).Status = clsSystem.CoordStatus.NOT_COORDINATED;
            Coord.ContactCollection.Add("A. Person");
            Coord.AnalogBroadcastType = clsCoordination.Analog_Broadcast_Type.PAL_BG;
            string File = Path.Combine(Folder, "v4.dralavia");

            // Write_Data with no name opens Save As. FilterIndex 2 picks the second filter, and
            // the confirmation that follows is answered OK.
            List<string> Dialogs = Answering(() => Coord.Write_Data(), File, FilterIndex: 2);
            Coord.NewCoordination();
            Coord.Read_Data(File, true);

            Assert.Equal(new[] { "Save As", "Confirm Save as Version 4" }, Dialogs);
            // The version 4 choice is not kept once the file is reopened.
            Assert.False(Coord.SaveAsVer4);
            clsSystem System = Coord.RFSystemCollection.Single();
            Assert.Equal(542.5m, System.Freq);
            Assert.Equal("Lead vocal", System.Name);
            Assert.Equal(clsSystem.CoordStatus.NOT_COORDINATED, System.Status);
            Assert.Equal(clsCoordination.Analog_Broadcast_Type.PAL_BG, Coord.AnalogBroadcastType);
            Assert.Equal(0, Coord.ContactCollection.Count);     // contacts are newer than version 4
        }

        [Fact]
        public void UnzippedFileWrittenOnWindows_Opens()
        {
            const string Assembly = "http://schemas.microsoft.com/clr/nsassem/DRALAVIA/DRALAVIA%2C%20Version%3D5.2.0.0%2C%20Culture%3Dneutral%2C%20PublicKeyToken%3Dnull";
            // An older clsSystem keeps its colour as a System.Drawing.Color: by its ARGB value or as a known colour.
            Func<string, string, string, string> SystemXml = (Id, Freq, Colour) =>
                    "<a2:clsSystem id=\"" + Id + "\" xmlns:a2=\"" + Assembly + "\"><_Make>Generic</_Make><_Model>Generic</_Model><_Range/><_Freq xsi:type=\"xsd:decimal\">" + Freq + "</_Freq>" +
                    "<_Bandwidth xsi:type=\"xsd:decimal\">0.2</_Bandwidth><_Name>Lead vocal</_Name><_Zone href=\"#ref-6\"/><_Assignment>Unassigned</_Assignment><_Channel/>" +
                    "<_IM3 xsi:type=\"xsd:decimal\">0.3</_IM3><_IM3tx3 xsi:type=\"xsd:decimal\">0.1</_IM3tx3><_IM5 xsi:type=\"xsd:decimal\">0.1</_IM5><_IM7 xsi:type=\"xsd:decimal\">-1</_IM7>" +
                    "<_UpperRangeLimit xsi:type=\"xsd:decimal\">0</_UpperRangeLimit><_LowerRangeLimit xsi:type=\"xsd:decimal\">0</_LowerRangeLimit><_FreqStep xsi:type=\"xsd:decimal\">0.025</_FreqStep>" +
                    "<_BasicEdition>true</_BasicEdition><_Status xsi:type=\"a2:clsSystem+CoordStatus\">MANUALLY_ACCEPTED</_Status><_LockStatus xsi:type=\"a2:LockStatus\">UNLOCKED</_LockStatus>" + Colour + "</a2:clsSystem>\n";
            // The SOAP file is built by hand: an ArrayList whose three items point at the
            // clsCoordination (ref-3) and at two clsSystem records (ref-4, ref-5). Each system's
            // _Zone refers by href to ref-6, the coordination's _ActiveZone string, so both
            // systems share that one zone value.
            string File = Write("old.dralavia",
                "<SOAP-ENV:Envelope xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\" xmlns:SOAP-ENC=\"http://schemas.xmlsoap.org/soap/encoding/\" xmlns:SOAP-ENV=\"http://schemas.xmlsoap.org/soap/envelope/\" xmlns:clr=\"http://schemas.microsoft.com/clr/\" SOAP-ENV:encodingStyle=\"http://schemas.xmlsoap.org/soap/encoding/\">\n<SOAP-ENV:Body>\n" +
                "<a1:ArrayList id=\"ref-1\" xmlns:a1=\"http://schemas.microsoft.com/clr/ns/System.Collections\"><_items href=\"#ref-2\"/><_size>3</_size><_version>3</_version></a1:ArrayList>\n" +
                "<SOAP-ENC:Array id=\"ref-2\" SOAP-ENC:arrayType=\"xsd:anyType[3]\"><item href=\"#ref-3\"/><item href=\"#ref-4\"/><item href=\"#ref-5\"/></SOAP-ENC:Array>\n" +
                "<a2:clsCoordination id=\"ref-3\" xmlns:a2=\"" + Assembly + "\">" +
                string.Concat("UHFIMD3 UHFIMD3tx3 UHFIMD5 UHFIMD7 UHFBANDWIDTH VHFIMD3 VHFIMD3tx3 VHFIMD5 VHFIMD7 VHFBANDWIDTH PictureLowSep PictureHighSep ColorSep IMDWindow 3TXIMDWindow".Split(' ')
                    .Select(Name => "<_" + Name + " xsi:type=\"xsd:decimal\">0.3</_" + Name + ">")) +
                "<_UHFRangeStart xsi:type=\"xsd:decimal\">470</_UHFRangeStart><_UHFRangeEnd xsi:type=\"xsd:decimal\">698</_UHFRangeEnd><_VHFRangeStart xsi:type=\"xsd:decimal\">54</_VHFRangeStart><_VHFRangeEnd xsi:type=\"xsd:decimal\">216</_VHFRangeEnd>" +
                string.Concat("TestColor TestIMD3 TestIMD3tx3 TestIMD5 TestIMD7 EnableIMDWindow Enable3TXIMDWindow".Split(' ').Select(Name => "<_" + Name + ">true</_" + Name + ">")) +
                "<_AnalogBroadcastType xsi:type=\"a2:clsCoordination+Analog_Broadcast_Type\">PAL_I</_AnalogBroadcastType>" +
                "<_DigitalBroadcastType xsi:type=\"a2:clsCoordination+Digital_Broadcast_Type\">DVB_T_8</_DigitalBroadcastType><_ActiveZone id=\"ref-6\">Zone 1</_ActiveZone></a2:clsCoordination>\n" +
                SystemXml("ref-4", "542.5", "<mvarColor><value>4294944000</value><knownColor>0</knownColor><state>2</state><name xsi:null=\"1\"/></mvarColor>") +
                SystemXml("ref-5", "600", "<mvarColor><value>0</value><knownColor>141</knownColor><state>1</state><name xsi:null=\"1\"/></mvarColor>") +
                "</SOAP-ENV:Body></SOAP-ENV:Envelope>");

            // Read_Data must turn both stored colour forms, the ARGB value of the first system and
            // the known colour of the second, back into a Color.
            Assert.True(Coord.Read_Data(File, true));

            clsSystem System = Coord.RFSystemCollection["542.5"];
            Assert.Equal(Color.Orange.ToArgb(), System.Color.ToArgb());
            Assert.Equal(Color.Red.ToArgb(), Coord.RFSystemCollection["600"].Color.ToArgb());
            Assert.Equal(0.2m, System.Bandwidth);
            Assert.Equal(clsSystem.CoordStatus.MANUALLY_ACCEPTED, System.Status);
            Assert.Equal(LockStatus.UNLOCKED, System.LockStatus);
            // Every decimal field named in the first string.Concat was written as 0.3, and every
            // flag in the second as true.
            Assert.Equal(0.3m, Coord.UHFIMD3);
            Assert.Equal(clsCoordination.Analog_Broadcast_Type.PAL_I, Coord.AnalogBroadcastType);
            Assert.Equal(clsCoordination.Digital_Broadcast_Type.DVB_T_8, Coord.DigitalBroadcastType);
        }

        [Fact]
        public void ExportAndImportZone_AClashingNameIsRenamedAndClashingFrequenciesShifted()
        {
            // Only the two Zone 1 systems go into the export. Drums in Stage Left stays just in
            // the coordination.
            Coord.RFSystemCollection.Add(542.5m, "Lead vocal", "Generic", "Band", "Zone 1", false);
            Coord.RFSystemCollection.Add(560m, "Guitar", "Generic", "Band", "Zone 1", false);
            Coord.RFSystemCollection.Add(600m, "Drums", "Generic", "Band", "Stage Left", false);
            var Zone = new colSystem();
            Zone.Add(Coord.RFSystemCollection["542.5"]);
            Zone.Add(Coord.RFSystemCollection["560"]);
            string File = Path.Combine(Folder, "zone.xml");

            // Export_Zone opens a save dialog, which is answered with File.
            Answering(() => Coord.Export_Zone(Zone), File);
            // The name "Zone 1" already exists, so the import asks for a new one, answered with
            // "Zone 1 again".
            List<string> Dialogs = Answering(() => Coord.Import_Zone(), File, Input: "Zone 1 again");

            // Dialog order: the open dialog, then the name prompt, then a message about
            // frequencies already in use, answered OK.
            Assert.Equal(new[] { Properties.Resources.baspersistanceOpenDialog, "Import Zone", "Duplicate Frequencies" }, Dialogs);
            List<clsSystem> Imported = Coord.RFSystemCollection.Where(s => s.Zone == "Zone 1 again").ToList();
            // Each clashing frequency is moved up by 0.0001, so 542.5 becomes 542.5001 and 560
            // becomes 560.0001. The originals stay where they were.
            Assert.Equal(new[] { 542.5001m, 560.0001m }, Imported.Select(s => s.Freq));
            Assert.All(Imported, s => Assert.Equal(clsSystem.CoordStatus.NOT_COORDINATED, s.Status));
            // Three original systems plus two imported ones.
            Assert.Equal(5, Coord.RFSystemCollection.Count);
        }

        [Fact]
        public void ImportCSV_ZoneLinesAndNumbersMakeSystems()
        {
            // A line that is not a number starts a zone. Each number line gets the next assignment
            // in that zone, and numbers on the same line share it.
            string File = Write("list.csv", "Stage Left\n470.125,470.600\n471.900\nStage Right\n480.125\n");
            List<string> Dialogs;

            using (var Import = new frmCSVImport())
            {
                // The form is shown so that its import button runs the click handler as it would
                // for a user.
                Import.Show();
                Dialogs = Answering(() => Import.cmdImport.PerformClick(), File);
            }

            Assert.Equal("Import", Dialogs.Last());
            // Traced: "Stage Left" opens the zone, the first number line gives 01 to 470.125 and
            // 470.600, the next line gives 02 to 471.900, and "Stage Right" starts again at 01.
            // Formatting with "0.###" in the invariant culture prints 470.600 as 470.6.
            Assert.Equal(new[] { "Stage Left 01 470.125", "Stage Left 01 470.6", "Stage Left 02 471.9", "Stage Right 01 480.125" },
                Coord.RFSystemCollection.Select(s => s.Zone + " " + s.Assignment + " " + s.Freq.ToString("0.###", System.Globalization.CultureInfo.InvariantCulture)));
            Assert.All(Coord.RFSystemCollection, s => Assert.Equal(clsSystem.CoordStatus.NOT_COORDINATED, s.Status));
        }

        [Fact]
        public void UserModel_SavesAsDefAndLoadsAgain()
        {
            // The range limits and step are non-default values, so reading them back shows that
            // they passed through the .def file.
            clsSystem Model = new clsSystem { Make = "Acme", Model = "Stage", Range = "Band Q", LowerRangeLimit = 606m, UpperRangeLimit = 630.5m, FreqStep = 0.025m };
            // PresetModels is shared program state, so the finally block removes the model again.
            Program.PresetModels.add(ref Model);
            string DefFile = Path.Combine(clsCoordination.PathModelInfo, "Acme Stage Band Q.def");
            try
            {
                // Exactly one prompt appears, it is answered Yes, and OfferSaveModels reports that
                // it saved.
                Assert.True(Answering(() => Assert.True(clsPresetModels.OfferSaveModels()), Answer: DialogResult.Yes).Count == 1);
                var Loaded = new colModel();
                // Loads every model file in the model folder into Loaded. The saved model is then
                // found by its ModelID.
                Assert.True(clsPresetModels.Open_Model_Data(ref Loaded, "", true, clsCoordination.PathModelInfo));

                clsSystem Read = Loaded.ToList().Single(m => m.ModelID == Model.ModelID);
                Assert.Equal(new object[] { "Acme", "Stage", "Band Q", 606m, 630.5m, 0.025m }, new object[] { Read.Make, Read.Model, Read.Range, Read.LowerRangeLimit, Read.UpperRangeLimit, Read.FreqStep });
                // Saving clears the dirty flag, so the models are not offered again.
                Assert.False(Program.PresetModels.Dirty);
            }
            finally
            {
                Program.PresetModels.Remove(Model);
                // If the model got no file name, the path it was expected to be saved under is
                // deleted instead.
                File.Delete(Model.UDM_FileName ?? DefFile);
            }
        }
        [Fact]
        public void RecentFiles_KeepTheTwelveNewestAndComeBackFromTheSettings()
        {
            // Thirteen different files are added, and then the thirteenth is added again.
            var MRU = new MRU_Manager();
            for (int i = 1; i <= 13; i++)
            {
                string File = Path.Combine(Folder, i + ".dralavia");
                MRU.Add(ref File);
            }
            string Again = Path.Combine(Folder, "13.dralavia");
            MRU.Add(ref Again);

            // Writing to the settings and reading into a fresh manager shows that the list
            // survives through the settings, not just in the first instance.
            MRU.Write_MRU_List_To_My_Settings();
            var Restored = new MRU_Manager();
            Restored.Read_MRU_List_From_My_Settings();

            // The list holds twelve paths, newest first. Range(2, 12) gives 2 to 13, reversed to
            // 13 down to 2. File 1 fell off, and adding 13 again left a single copy at the top.
            Assert.Equal(Enumerable.Range(2, 12).Reverse().Select(i => Path.Combine(Folder, i + ".dralavia")), Restored.ToList);
        }

        [Fact]
        public void OfferSaveData_CancelKeepsTheWork_YesSavesIt()
        {
            // OfferSaveData and the closing handler belong to the main window. The one system
            // added next makes the coordination unsaved.
            var Main = new FrmMain();
            Coord.RFSystemCollection.Add(542.5m, "Lead vocal", "Generic", "Band", "Zone 1", false);
            string File = Path.Combine(Folder, "offered.dralavia");

            // One question appears and is cancelled, so the result is false and nothing is
            // written.
            Assert.Single(Answering(() => Assert.False(Main.OfferSaveData()), Answer: DialogResult.Cancel));
            Assert.False(System.IO.File.Exists(File));
            // Cancelling the close keeps the window, so the user models are not offered yet.
            var Closing = new FormClosingEventArgs(CloseReason.UserClosing, false);
            // Marking the models dirty means any model prompt would show up in the count below.
            // The flag is cleared straight after so that later calls do not see it.
            Program.PresetModels.Dirty = true;
            // The closing handler is private, so it is called by reflection with a UserClosing
            // event.
            Assert.Single(Answering(() => typeof(FrmMain).GetMethod("FrmMain_FormClosing", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(Main, new object[] { Main, Closing }), Answer: DialogResult.Cancel));
            Program.PresetModels.Dirty = false;
            // Cancelling the save question cancels the close.
            Assert.True(Closing.Cancel);
            // Yes leads to a Save As dialog. No File is given, so that dialog is cancelled,
            // nothing is saved and the result is false.
            Assert.Equal(2, Answering(() => Assert.False(Main.OfferSaveData()), Answer: DialogResult.Yes).Count);
            // With File given, Yes followed by Save As writes the coordination.
            Answering(() => Assert.True(Main.OfferSaveData()), File, Answer: DialogResult.Yes);

            Assert.True(System.IO.File.Exists(File));
            Assert.False(Coord.IsDirty);
            // Nothing is unsaved any more, so no dialog opens and the result is true.
            Assert.Empty(Answering(() => Assert.True(Main.OfferSaveData())));
        }

        [Fact]
        public void Open_AMissingFileOrNoName_ReturnsFalseAndKeepsTheCoordination()
        {
            Coord.RFSystemCollection.Add(542.5m, "Lead vocal", "Generic", "Band", "Zone 1", false);

            // A missing file and an empty name both return false without opening a dialog.
            Assert.False(Coord.Read_Data(Path.Combine(Folder, "gone.dralavia"), true));
            Assert.False(Coord.Read_Data("", true));
            // Starts as true so that the assertion below proves Read_Data's result was actually
            // assigned.
            bool Opened = true;
            // With no name an open dialog appears, and it is cancelled because no File is given.
            Assert.Single(Answering(() => Opened = Coord.Read_Data()));
            Assert.False(Opened);

            Assert.Equal(542.5m, Coord.RFSystemCollection.Single().Freq);
        }

        [Fact]
        public void Open_ADamagedFileOrOneHoldingAnotherTypeIsReportedAndTheCoordinationKept()
        {
            Coord.RFSystemCollection.Add(542.5m, "Lead vocal", "Generic", "Band", "Zone 1", false);
            // Broken XML in which the body is never closed.
            string Damaged = Write("damaged.dralavia", "<SOAP-ENV:Envelope><SOAP-ENV:Body>");
            // Well-formed SOAP whose only item is a Uri rather than a clsCoordination.
            string OtherType = Write("uri.dralavia",
                "<SOAP-ENV:Envelope xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\" xmlns:SOAP-ENC=\"http://schemas.xmlsoap.org/soap/encoding/\" xmlns:SOAP-ENV=\"http://schemas.xmlsoap.org/soap/envelope/\" xmlns:clr=\"http://schemas.microsoft.com/clr/\" SOAP-ENV:encodingStyle=\"http://schemas.xmlsoap.org/soap/encoding/\">\n<SOAP-ENV:Body>\n" +
                "<a1:ArrayList id=\"ref-1\" xmlns:a1=\"http://schemas.microsoft.com/clr/ns/System.Collections\"><_items href=\"#ref-2\"/><_size>1</_size><_version>1</_version></a1:ArrayList>\n" +
                "<SOAP-ENC:Array id=\"ref-2\" SOAP-ENC:arrayType=\"xsd:anyType[1]\"><item href=\"#ref-3\"/></SOAP-ENC:Array>\n" +
                "<a2:Uri id=\"ref-3\" xmlns:a2=\"http://schemas.microsoft.com/clr/nsassem/System/System%2C%20Version%3D4.0.0.0%2C%20Culture%3Dneutral%2C%20PublicKeyToken%3Db77a5c561934e089\"><AbsoluteUri>http://example.org/</AbsoluteUri></a2:Uri>\n" +
                "</SOAP-ENV:Body></SOAP-ENV:Envelope>");

            foreach (string File in new[] { Damaged, OtherType })
            {
                List<string> Dialogs = Answering(() => Assert.False(Coord.Read_Data(File, true)));

                // Each bad file gives exactly one message dialog.
                Assert.Single(Dialogs);
                Assert.Equal(542.5m, Coord.RFSystemCollection.Single().Freq);
                // The failed read takes no name, so the file name stays empty.
                Assert.Equal(string.Empty, Coord.DataFileName);
            }
        }

        [Fact]
        public void Save_IntoAMissingFolder_AsksForANameAndCancelWritesNothing()
        {
            Coord.RFSystemCollection.Add(542.5m, "Lead vocal", "Generic", "Band", "Zone 1", false);
            // The folder "gone" is never created.
            string File = Path.Combine(Folder, "gone", "show.dralavia");

            // Only the Save As dialog appears, and it is cancelled because no File is given.
            Assert.Equal(new[] { "Save As" }, Answering(() => Coord.Write_Data(File)));

            Assert.False(System.IO.File.Exists(File));
            Assert.Equal(string.Empty, Coord.DataFileName);
            // The work stays unsaved.
            Assert.True(Coord.IsDirty);
        }

        [Fact]
        public void ImportZone_CancellingTheNewNameImportsNothing_AnEmptyCoordinationTakesTheZoneAsItIs_ASingleSystemStays()
        {
            Coord.RFSystemCollection.Add(542.5m, "Lead vocal", "Generic", "Band", "Zone 1", false);
            Coord.RFSystemCollection.Add(560m, "Guitar", "Generic", "Band", "Zone 1", false);
            string File = Path.Combine(Folder, "zone.xml");
            Answering(() => Coord.Export_Zone(Coord.RFSystemCollection), File);

            // The exported zone clashes with the existing Zone 1, so a name is asked for. No Input
            // is given, so the prompt is cancelled and the count stays at two.
            Assert.Equal(new[] { Properties.Resources.baspersistanceOpenDialog, "Import Zone" }, Answering(() => Coord.Import_Zone(), File));
            Assert.Equal(2, Coord.RFSystemCollection.Count);

            Coord.NewCoordination();
            // Input is again not given, so a name prompt would be cancelled. The systems arriving
            // below show that an empty coordination takes the zone without asking.
            Answering(() => Coord.Import_Zone(), File);
            // Imported systems come back with the status NORMAL.
            Assert.Equal(new[] { "Zone 1 542.5 NORMAL", "Zone 1 560 NORMAL" }, Coord.RFSystemCollection.Select(s => s.Zone + " " + s.Freq.ToString(System.Globalization.CultureInfo.InvariantCulture) + " " + s.Status));

            Coord.NewCoordination();
            Coord.RFSystemCollection.Add(600m, "Keys", "Generic", "Band", "Stage", false);
            // The existing system at 600 stays, and both zone frequencies are added alongside it.
            Answering(() => Coord.Import_Zone(), File);
            Assert.Equal(new[] { 542.5m, 560m, 600m }, Coord.RFSystemCollection.Select(s => s.Freq));
        }

        [Fact]
        public void ImportZone_FromTheMainWindow_RedrawsTheGraph()
        {
            Coord.RFSystemCollection.Add(542.5m, "Lead vocal", "Generic", "Band", "Zone 1", false);
            string File = Path.Combine(Folder, "zone.xml");
            Answering(() => Coord.Export_Zone(Coord.RFSystemCollection), File);
            Coord.NewCoordination();
            var Main = new FrmMain();
            // The image is cleared first, so a non-null image afterwards shows that the import
            // handler drew the graph.
            Main.pbUHFGraph.Image = null;

            // The private menu handler is called by reflection with a null sender and null
            // arguments, and its open dialog gets File.
            Answering(() => typeof(FrmMain).GetMethod("rbtnImportZone_ItemClick", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(Main, new object[] { null, null }), File);

            Assert.NotNull(Main.pbUHFGraph.Image);
        }

        [Fact]
        public void ImportCSV_ARepeatedFrequencyStopsTheImportWithAMessage()
        {
            // 470.125 appears twice in the list.
            string File = Write("list.csv", "Stage Left\n470.125\n470.125\n480\n");

            // Read_Text_File reads the numbers, split on ',', into the coordination and returns 1
            // here.
            List<string> Dialogs = Answering(() => Assert.Equal(1, Coord.Read_Text_File(File, new List<clsSystem>(), ',')));

            Assert.Equal(new[] { "Import Error" }, Dialogs);
            // Only the first 470.125 went in, because the repeat stops the import and 480 is never
            // added.
            Assert.Equal(470.125m, Coord.RFSystemCollection.Single().Freq);
        }

        [Fact]
        public void UserModels_ADamagedDefFileIsSkippedWithAMessage_NoSavesNothing()
        {
            // This folder holds only the damaged file, so any model loaded from it would have come
            // from that file.
            Write("damaged.def", "not a model");
            var Loaded = new colModel();

            // One message about the file appears, the result is false and nothing is loaded.
            Assert.Single(Answering(() => Assert.False(clsPresetModels.Open_Model_Data(ref Loaded, "", true, Folder))));
            Assert.Equal(0, Loaded.Count);

            // A model that has never been saved has no file name.
            clsSystem Model = new clsSystem { Make = "Acme", Model = "Unsaved", Range = "A" };
            Program.PresetModels.add(ref Model);
            // Answered No, OfferSaveModels returns false and writes no file.
            Assert.Single(Answering(() => Assert.False(clsPresetModels.OfferSaveModels()), Answer: DialogResult.No));
            Assert.Null(Model.UDM_FileName);
            Program.PresetModels.Remove(Model);
            // With the model removed and Dirty cleared there is nothing to offer, so no prompt
            // appears and the result is false.
            Program.PresetModels.Dirty = false;
            Assert.Empty(Answering(() => Assert.False(clsPresetModels.OfferSaveModels())));
        }
    }
}
