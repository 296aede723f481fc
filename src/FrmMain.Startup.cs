/*
 * Runs the main form's startup, its routing of coordination notifications, frequency testing from
 * the ribbon and shutdown. The constructor attaches handlers to the coordination singleton, the
 * recent-file list and the update timer. Load then calls subStartup, which restores window
 * geometry, splitters and toolbar layout, acts on a /P or /O command-line switch, checks the
 * license and starts the one-shot update timer. PropertyChanged_EventHandler maps each
 * coordination property name to a UI refresh. Test_Manager validates the ribbon entries and hands
 * a frequency or range to the calculations. FormClosing offers to save, then writes layout, recent
 * files, settings and license in turn.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Media;
using System.Threading;
using System.Timers;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraBars;
using DevExpress.XtraBars.Alerter;
using DevExpress.XtraBars.Ribbon;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;
using DRALAVIA.Properties;

namespace DRALAVIA
{
	public partial class FrmMain : RibbonForm
	{
		/// <summary>
		/// Holds the frequency, range limits, step and preset that Test_Manager reads and updates
		/// between tests. The Step box is seeded from its FreqStep at startup.
		/// </summary>
		private clsSystem TestSystem = new clsSystem();
		private clsSystem PropertySystem = new clsSystem();

		private readonly ListViewItemComparer TheColumnSorter = new ListViewItemComparer();
		internal MRU_Manager MRU = new MRU_Manager();

		/// <summary>
		/// subStartup sets this to 5000 ms and enables it. Its Elapsed handler disables it on the
		/// first tick, so it fires once per enable.
		/// </summary>
		private System.Timers.Timer UpdateCheckTimer = new System.Timers.Timer();
		private readonly clsPlusManaged ppManaged = clsPlusManaged.GetSingleton();

		private clsCoordination Coord = clsCoordination.GetSingleton();

		/// <summary>
		/// The handlers are attached before Load runs subStartup, so any notification raised during
		/// startup already reaches this form.
		/// </summary>
		internal FrmMain()
		{
			InitializeComponent();
			Coord.PropertyChanged += new PropertyChangedEventHandler(PropertyChanged_EventHandler);
			Coord.ProgressChanged += new clsCoordination.ProgressChangedEventHandler(ProgressChanged_EventHandler);
			MRU.MRUUpdated += new MRU_Manager.MRUUpdatedEventHandler(MRU_Update);
			UpdateCheckTimer.Elapsed += UpdateCheckTimer_Elapsed;
		}

		private void rbtnTestCode_ItemClick(System.Object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
		}

		/// <summary>
		/// subStartup must run first: it may replace the coordination, so the customer binding is
		/// set afterwards.
		/// </summary>
		private void FrmMain_Load(object sender, EventArgs e)
		{
			subStartup();
			CustomerBindingSource.DataSource = Coord.Customer;
			cboPropertyPOCName.Visible = false;
			txtPOCOrganization.Visible = false;
			txtPOC.Visible = false;
			txtPOCEmail.Visible = false;
			txtPOCPhone.Visible = false;
			lblPOCName.Visible = false;
			lblPOC.Visible = false;
			lblPOCEmail.Visible = false;
			lblPOCOrganization.Visible = false;
			lblPOCPhone.Visible = false;
			rpProperties.Visible = false;
		}

		/// <summary>
		/// Changes only the in-memory settings. They reach disk when FormClosing calls
		/// Settings.Default.Save.
		/// </summary>
		private void FrmMain_ResizeEnd(object sender, EventArgs e)
		{
			Settings.Default.MainFormSize = new System.Drawing.Size(Width, Height);
			Settings.Default.MainFormLocation = new System.Drawing.Point(Left, Top);
		}

		private void splMainSplitter_SplitterMoved(object sender, EventArgs e)
		{
			Settings.Default.MainSplitterLocation = splMainSplitter.SplitPosition;
		}

		private void splGraphSplitter_SplitterMoved(object sender, SplitterEventArgs e)
		{
			Settings.Default.GraphSplitterLocation = splGraphSplitter.SplitPosition;
		}

		private void splGraphTopSplitter_SplitterMoved(object sender, SplitterEventArgs e)
		{
			Settings.Default.GraphTopSplitterLocation = splGraphTopSplitter.SplitPosition;
		}

		public void UpdateTitle()
		{
			// A null or empty file name gives an empty caption.
			this.RibbonControl.ApplicationDocumentCaption = string.IsNullOrEmpty(Coord.DataFileName) ? string.Empty : Coord.DataFileName;
		}

		private void FrmMain_FormClosing(object sender, FormClosingEventArgs e)
		{
			// Cancelling the close leaves the form open, so the steps below wait for the real close.
			if (!OfferSaveData())
			{
				e.Cancel = true;
				return;
			}

			// Runs only once the data save was accepted or declined, so a cancelled close leaves
			// the preset models untouched.
			clsPresetModels.OfferSaveModels();

			using (System.IO.MemoryStream fs = new System.IO.MemoryStream())
			{
				// The layout is written and then read back as text. The writer leaves the stream
				// at its end, so the position is reset to 0 before ReadToEnd, or the string would
				// come back empty.
				RibbonControl.Toolbar.SaveLayoutToStream(fs);
				StreamReader sr = new StreamReader(fs);
				sr.BaseStream.Position = 0;
				string strQAT = sr.ReadToEnd();
				Settings.Default.QAT = strQAT;
			}

			MRU.Write_MRU_List_To_My_Settings();

			// Saving after the toolbar string and recent-file writes lets those values reach disk.
			Settings.Default.Save();
			if (NotifyIcon.Visible)
			{
				NotifyIcon.Visible = false;
			}
			// Runs after the settings save, so a fault here does not lose the saved layout.
			ppManaged.SaveLicense();

			Reports.CleanTempFiles();
		}

		public void subStartup()
		{
			// Only the saved top-left corner and the size are checked against the current screen's
			// working area.
			int ht = Settings.Default.MainFormSize.Height;
			int wd = Settings.Default.MainFormSize.Width;
			int lf = Settings.Default.MainFormLocation.X;
			int tp = Settings.Default.MainFormLocation.Y;
			Rectangle r = Screen.GetWorkingArea(this);

			// Each corner coordinate outside the area moves 100 px inside its top or left edge.
			// With a working area from 0 to 1040 high, a saved top of -20 or 1200 both become 100.
			// A size below the form minimum falls back to 775 by 600.
			if (tp < r.Top)
			{
				tp = r.Top + 100;
			}
			if (tp > r.Bottom)
			{
				tp = r.Top + 100;
			}
			if (lf > r.Right)
			{
				lf = r.Left + 100;
			}
			if (lf < r.Left)
			{
				lf = r.Left + 100;
			}
			if (ht < this.MinimumSize.Height)
			{
				ht = 600;
			}
			if (wd < this.MinimumSize.Width)
			{
				wd = 775;
			}

			this.Size = new System.Drawing.Size(wd, ht);
			this.Location = new System.Drawing.Point(lf, tp);
			splMainSplitter.SplitPosition = Settings.Default.MainSplitterLocation;
			splGraphSplitter.SplitPosition = Settings.Default.GraphSplitterLocation;
			splGraphTopSplitter.SplitPosition = Settings.Default.GraphTopSplitterLocation;

			HelpProvider1.HelpNamespace = Program.strHelpFileName;

			MRU.Read_MRU_List_From_My_Settings();

			Update_Print_Format();

			this.RibbonControl.SelectedPage = rpageHome;
			string qat = Settings.Default.QAT;
			// An empty saved layout skips the restore. AutoFlush pushes the text into the memory
			// stream before it is rewound to 0 and handed to the toolbar.
			if (qat.Length > 0)
			{
				StreamWriter fs;
				using (System.IO.MemoryStream ms = new System.IO.MemoryStream())
				{
					using (fs = new System.IO.StreamWriter(ms, System.Text.Encoding.Default, qat.Length))
					{
						fs.AutoFlush = true;
						fs.Write(qat);
						ms.Seek(0, System.IO.SeekOrigin.Begin);
						RibbonControl.Toolbar.RestoreLayoutFromStream(ms);
					}
				}
			}

			// Runs after the stream restore, so whatever it loads is applied on top of the layout
			// restored from settings.
			RibbonControl.Toolbar.RestoreLayoutFromRegistry("HKEY_CURRENT_USER\\Software\\VB and VBA Program Settings\\Intermodulation Analysis System .Net\\");

			this.pnlGraphs.Visible = Settings.Default.GraphEnable;
			this.rchkShowGraph.Checked = Settings.Default.GraphEnable;

			// A fresh coordination is created before the command line is read, so an opened file
			// loads over an empty one.
			Coord.NewCoordination();

			rchkColorCarrier.Checked = Coord.TestColorCarrier;

			// With 'P' the file is read and previewed, and the process ends with exit code 1
			// without the form being used. DoEvents lets pending window messages run before the
			// exit.
			char cmdLn = ProcessCommandLine();
			if (cmdLn == 'P')
			{
				Coord.Read_Data(Coord.DataFileName, true);
				Reports.PreviewReport(Coord, Settings.Default.PrintFormat, true);
				System.Windows.Forms.Application.DoEvents();
				Environment.Exit(1);
			}
			else if (cmdLn == 'O')
			{
				// A file that could not be read leaves the coordination untitled, so Save asks for a name,
				// and takes it off the recent files.
				if (!Coord.Read_Data(Coord.DataFileName, true))
				{
					MRU.Remove(Coord.DataFileName);
					Coord.DataFileName = string.Empty;
				}
				System.Windows.Forms.Application.DoEvents();
				Treeview_Init();
				System.Windows.Forms.Application.DoEvents();
			}

			//Load in FCC Data async on startup
			Coord.BroadcastContainer.LoadFCCDataFromDisk_Async();

			// The license manager opens when no license loads or the license is a demo. Cancel
			// ends the process, and any other result continues startup.
			if (!ppManaged.ReloadLicense())
			{
				//License file not found, launch license manager
				if (frmLicenseManager.DefaultInstance.ShowDialog() == DialogResult.Cancel)
				{
					Environment.Exit(1);
				}
			}
			else
			{
				if (ppManaged.IsDemo)
				{
					if (frmLicenseManager.DefaultInstance.ShowDialog() == DialogResult.Cancel)
					{
						Environment.Exit(1);
					}
				}
			}

			// Runs after the license step, so IsProfessional reflects the license just loaded or
			// entered.
			ConfigureMenuOptions();

			// The splash is placed at the clamped form corner and disposed at the end of the using
			// block. It shows only while the pages are hidden and the timer is armed.
			Form msg = new frmSplash
			{
				Location = new Point(lf, tp)
			};
			using (msg)
			{
				msg.Show();
				msg.Refresh();
				rpGartatia.Visible = false;
				rpgTestCode.Visible = false;
				UpdateCheckTimer.Interval = 5000;
				UpdateCheckTimer.Enabled = true;
			}

			rtbStep.EditValue = TestSystem.FreqStep.ToString();

			// The preset models are built before the make combo is filled, and the single/range
			// check boxes are set last.
			clsPresetModels.Create_Preset_Models();
			Fill_cboMake();
			Manage_Single_Or_Range_checkboxes(true);
		}

		/// <summary>
		/// Dispatches on the property name string sent by the coordination. Names with no case are
		/// ignored, and the two AnalogBroadcastType cases match but do nothing.
		/// </summary>
		private void PropertyChanged_EventHandler(object sender, System.ComponentModel.PropertyChangedEventArgs e)
		{
			switch (e.PropertyName)
			{
				case "CanUndo":
					rbtnUndo.Enabled = Coord.CanUndo;
					break;
				case "TestColorCarrier":
					rchkColorCarrier.Checked = Coord.TestColorCarrier;
					break;
				case "Treeview_Init":
					Treeview_Init();
					break;
				case "Listview_Update":
					Listview_Update();
					break;
				case "SweepDataChanged":
					Graph_Display();
					break;
				case "SweepDataCleared":
					rbtnShow_frmSweepMetadata.Enabled = false;
					break;
				case "SweepDataLoaded":
					rbtnShow_frmSweepMetadata.Enabled = true;
					break;
				case "SuspendGraphUpdates":
					// The Suspend and Resume notifications come as a pair and only set or clear
					// this flag.
					_SuspendGraphUpdates = true;
					break;
				case "ResumeGraphUpdates":
					_SuspendGraphUpdates = false;
					break;
				case "ActiveZoneName":
					ActiveZoneChanged();
					break;
				case "Graph_Display":
					Graph_Display();
					break;
				case "ActiveZonesChanged":
					Graph_Display();
					break;
				case "Write_MRUList":
					MRU.Write_MRU_List_To_My_Settings();
					break;
				case "NewCollections":
				// Both New and Open clear the list view and rebuild the tree, graph and properties
				// from the new data.
				case "NewDataLoaded":
					// New and Open replace the customer: the Show Info tab follows.
					CustomerBindingSource.DataSource = Coord.Customer;
					lvListView.Items.Clear();
					Treeview_Init();
					Graph_Display();
					ShowProperties(true);
					break;
				case "colDTV.Ch_Removed":
				case "colDTV.Ch_Added":
				case "colDTV.Cleared":
				case "colNTSC.Ch_Removed":
				case "colNTSC.Ch_Added":
				case "colNTSC.Cleared":
					// A change to either TV channel collection refreshes the channel display and
					// then the graph.
					DisplayTVChannels();
					Graph_Display();
					break;
				case "colNTSC.AnalogBroadcastType":
				case "colDTV.AnalogBroadcastType":
					break;
				case "DataFileName":
					// MRU.Add takes the name by reference, and the value it leaves in str is
					// written back to the coordination.
					UpdateTitle();
					string str = Coord.DataFileName;
					MRU.Add(ref str);
					Coord.DataFileName = str;
					break;
				case "StatusBar1Caption":
					sbPanel1.Caption = Coord.Calculations.StatusBar1Caption;
					RibbonStatusBar1.Refresh();
					break;
				case "StatusBar2Caption":
					sbPanel2.Caption = Coord.Calculations.StatusBar2Caption;
					RibbonStatusBar1.Refresh();
					break;
				case "Customer.ShowName":
					UpdateTitle();
					// Node 0 is the tree's root, and it shows the customer's show name.
					TreeView.Nodes[0].Text = this.Coord.Customer.ShowName;
					break;
				case "Calculation_Started":
					// A running calculation disables undo, spectrum editing and options.
					// Calculation_Finished enables the last two again and restores undo from
					// CanUndo.
					rbtnUndo.Enabled = false;
					cmsiEditActiveSpectrum.Enabled = false;
					rbtnEditActiveSpectrum.Enabled = false;
					rbtnShowFrmOptions.Enabled = false;
					break;
				case "Calculation_Finished":
					rbtnUndo.Enabled = Coord.CanUndo;
					cmsiEditActiveSpectrum.Enabled = true;
					rbtnEditActiveSpectrum.Enabled = true;
					rbtnShowFrmOptions.Enabled = true;
					break;
				case "colSystems.CandidatesCleared":
					Listview_Update();
					break;
			}
		}

		private void ProgressChanged_EventHandler(object sender, System.ComponentModel.ProgressChangedEventArgs e)
		{
			// DoEvents lets the status bar repaint while a long calculation holds the UI thread.
			sbProgress.EditValue = e.ProgressPercentage;
			System.Windows.Forms.Application.DoEvents();
		}

		private void ActiveZoneChanged()
		{
			// Candidates are cleared on every zone change. The tree is reformatted only when no
			// data load is running, inside BeginUpdate/EndUpdate so it redraws once.
			Coord.RFSystemCollection.ClearCandidates();
			if (!Coord.isLoadingData)
			{
				this.TreeView.BeginUpdate();
				ApplyNodeFormatting(this.TreeView.Nodes[0]);
				this.TreeView.EndUpdate();
				this.TreeView.Update();
			}
		}

		/// <summary>
		/// Returns 'P' for preview, 'O' for open, or '\0'. Environment.CommandLine also holds the
		/// program path, so the first '/' marks the switch. For "app.exe" /O C:\a.dralavia, loc points
		/// at 'O' and the file name starts two characters later. The letter is matched in either
		/// case.
		/// </summary>
		private char ProcessCommandLine()
		{
			short loc = 0;
			// returns character indicating the pathname of the file if one is specified in the command line
			string CmdLn = System.Environment.CommandLine;
			char Result = '\0';
			if (string.IsNullOrEmpty(CmdLn))
			{
				Coord.DataFileName = string.Empty;
				Coord.Customer.ShowName = Resources.basmainShowName;
				Result = System.Convert.ToChar("");
			}
			else
			{
				// The switch follows the first " /": the program's own path comes first and holds
				// '/' on Mono. With no switch, loc is 1 and nothing is taken.
				loc = System.Convert.ToInt16(CmdLn.IndexOf(" /", StringComparison.OrdinalIgnoreCase) + 2);
				// With no " /" IndexOf returns -1, so loc is 1 and the loc > 1 test skips both
				// branches. Only the first switch letter is examined.
				if (loc > 1 && System.Convert.ToString(CmdLn.Substring(loc, 1)).ToUpper() == "P")
				{
					// The file name is the rest of the line from two characters past the letter,
					// with spaces and quotes trimmed from both ends.
					Coord.DataFileName = System.Convert.ToString(CmdLn.Substring(loc + 3 - 1)).Trim(' ', '"');
					Result = 'P';
				}
				if (loc > 1 && System.Convert.ToString(CmdLn.Substring(loc, 1)).ToUpper() == "O")
				{
					Coord.DataFileName = System.Convert.ToString(CmdLn.Substring(loc + 3 - 1)).Trim(' ', '"');
					Result = 'O';
				}
				if (!string.IsNullOrWhiteSpace(Coord.DataFileName))
				{
					// Leading and trailing quotes are removed here.
					Coord.DataFileName = Coord.DataFileName.Trim('"');
				}
			}
			return Result;
		}

		internal void ConfigureMenuOptions()
		{
			// User-defined models are offered only with a professional license.
			rbtnUserDefinedModels.Enabled = ppManaged.IsProfessional;
		}

		private void Update_Print_Format()
		{
			// 0 checks Normal, 2 Master List, 3 Master With Contact, 4 Combined and 5 Complete. 1
			// and any other value fall to the default branch.
			switch (Settings.Default.PrintFormat)
			{
				case 0:
					mnuFormatFreqOnly.Checked = false;
					mnuFormatMasterList.Checked = false;
					mnuFormatMasterWithContact.Checked = false;
					mnuFormatNormal.Checked = true;
					mnuFormatCombined.Checked = false;
					mnuFormatComplete.Checked = false;
					break;
				case 2:
					mnuFormatFreqOnly.Checked = false;
					mnuFormatMasterList.Checked = true;
					mnuFormatMasterWithContact.Checked = false;
					mnuFormatNormal.Checked = false;
					mnuFormatCombined.Checked = false;
					mnuFormatComplete.Checked = false;
					break;
				case 3:
					mnuFormatFreqOnly.Checked = false;
					mnuFormatMasterList.Checked = false;
					mnuFormatMasterWithContact.Checked = true;
					mnuFormatNormal.Checked = false;
					mnuFormatCombined.Checked = false;
					mnuFormatComplete.Checked = false;
					break;
				case 4:
					mnuFormatFreqOnly.Checked = false;
					mnuFormatMasterList.Checked = false;
					mnuFormatMasterWithContact.Checked = false;
					mnuFormatNormal.Checked = false;
					mnuFormatCombined.Checked = true;
					mnuFormatComplete.Checked = false;
					break;
				case 5:
					mnuFormatFreqOnly.Checked = false;
					mnuFormatMasterList.Checked = false;
					mnuFormatMasterWithContact.Checked = false;
					mnuFormatNormal.Checked = false;
					mnuFormatCombined.Checked = false;
					mnuFormatComplete.Checked = true;
					break;
				default:
					mnuFormatFreqOnly.Checked = false;
					mnuFormatMasterList.Checked = false;
					mnuFormatMasterWithContact.Checked = false;
					mnuFormatNormal.Checked = false;
					mnuFormatCombined.Checked = false;
					break;
			}
		}

		/// <summary>
		/// A professional license is never limited. Otherwise the limit is reached when the
		/// non-candidate count equals or exceeds the edition limit, so with a limit of N the N-th
		/// existing system already blocks the next. SkipMsg suppresses the message box.
		/// </summary>
		private bool Basic_Edition_Limit(bool SkipMsg = false)
		{
			bool Limit_Reached = false;
			if (ppManaged.IsProfessional)
			{
				return false;
			}
			if (Coord.RFSystemCollection.NonCandidate_Count >= clsCoordination.BasicEditionSystemsLimit)
			{
				Limit_Reached = true;
				if (!SkipMsg)
				{
					MessageBox.Show(this, string.Format(Resources.frmmainBasicEditionLimit, Environment.NewLine, clsCoordination.BasicEditionSystemsLimit), string.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information);
				}
			}
			return Limit_Reached;
		}

		/// <summary>
		/// The entry is in MHz. Blank text and values at or below zero only play the error sound.
		/// </summary>
		private bool ValidateFreqEntries(string TextValue)
		{
			if (string.IsNullOrWhiteSpace(TextValue))
			{
				SystemSounds.Hand.Play();
				return false;
			}

			if (System.Convert.ToDecimal(TextValue, CultureInfo.CurrentCulture) <= 0m)
			{
				SystemSounds.Hand.Play();
				return false;
			}

			decimal MaxInMHz = 30000000000m; // 30 GHz
			// The entry times 1,000,000 is compared with 30,000,000,000. 29999.999 passes, while
			// 30000 gives exactly that value and is rejected. The message shows the limit divided
			// by 10^9, which is 30.
			if ((System.Convert.ToDecimal(TextValue, CultureInfo.CurrentCulture) * 1000000) >= MaxInMHz)
			{
				MessageBox.Show(this, string.Format(Resources.frmMainFrequencyOutOfRangeText, TextValue, MaxInMHz / 1000000000m), Resources.frmMainFrequencyOutOfRangeTitle, MessageBoxButtons.OK, MessageBoxIcon.Information);
				return false;
			}

			return true;
		}

		/// <summary>
		/// Does nothing while the Test button is disabled. Otherwise it takes one of four paths: a
		/// free single frequency, a free range, a preset range, or a preset channel.
		/// </summary>
		private void Test_Manager()
		{
			if (!rbtnTest.Enabled)
			{
				return;
			}

			TabControl1.SelectedTab = TabPageCandidates;
			TestSystem.Zone = Coord.ActiveZoneName;
			if (TestSystem.PresetCount == 0)
			{
				if (rchkSingle.Checked)
				{
					if (!ValidateFreqEntries(System.Convert.ToString(rtbStart.EditValue)))
					{
						return;
					}
					decimal NewFreq = System.Convert.ToDecimal(rtbStart.EditValue, CultureInfo.CurrentCulture);
					// A duplicate frequency shows an alert and skips the test, but the method
					// still goes on to beep and recalculate below.
					if (!DetectDuplicateFreq(NewFreq))
					{
						TestSystem.Freq = NewFreq;
						Coord.Calculations.TestSingleFreq(TestSystem, Coord, false);
					}
				}
				else
				{
					if (!ValidateFreqEntries(System.Convert.ToString(rtbStart.EditValue)))
					{
						return;
					}
					if (!ValidateFreqEntries(System.Convert.ToString(rtbStop.EditValue)))
					{
						return;
					}
					if (!ValidateFreqEntries(System.Convert.ToString(rtbStep.EditValue)))
					{
						return;
					}
					// Start and stop are ordered so the lower one becomes the lower limit. Start
					// 470 with stop 450 gives the range 450 to 470.
					if (System.Convert.ToDouble(rtbStart.EditValue, CultureInfo.CurrentCulture) < System.Convert.ToDouble(rtbStop.EditValue, CultureInfo.CurrentCulture))
					{
						TestSystem.LowerRangeLimit = System.Convert.ToDecimal(rtbStart.EditValue, CultureInfo.CurrentCulture);
						TestSystem.UpperRangeLimit = System.Convert.ToDecimal(rtbStop.EditValue, CultureInfo.CurrentCulture);
					}
					else
					{
						TestSystem.LowerRangeLimit = System.Convert.ToDecimal(rtbStop.EditValue, CultureInfo.CurrentCulture);
						TestSystem.UpperRangeLimit = System.Convert.ToDecimal(rtbStart.EditValue, CultureInfo.CurrentCulture);
					}
					TestSystem.FreqStep = System.Convert.ToDecimal(rtbStep.EditValue, CultureInfo.CurrentCulture);

					Coord.Calculations.RangeSearch(TestSystem.LowerRangeLimit, TestSystem.UpperRangeLimit, TestSystem.FreqStep, Coord, string.Empty, TestSystem);
				}
			}
			else
			{
				if (rchkRange.Checked)
				{
					// With presets, the range test uses the limits and step already stored on
					// TestSystem rather than the text boxes.
					Coord.Calculations.RangeSearch(TestSystem.LowerRangeLimit, TestSystem.UpperRangeLimit, TestSystem.FreqStep, Coord, string.Empty, TestSystem);
				}
				else
				{
					// Taken when the channel combo's value is not in its list, or when its editor
					// is open with text. Otherwise the selected list entry is used as a preset.
					if (GetBarItemComboBoxIndex(rcboChannel) == -1 || ((rcboChannel.Manager.ActiveEditor != null) && !string.IsNullOrWhiteSpace(System.Convert.ToString(rcboChannel.EditValue))))
					{
						decimal CenterFreq = -1m;
						if (rcboChannel.Manager.ActiveEditor != null)
						{
							// Typed text is tried first as a number. Failing that, it is looked up
							// as a preset name, and the 0-based list index becomes the 1-based
							// preset number.
							if (!decimal.TryParse(System.Convert.ToString(rcboChannel.Manager.ActiveEditor.EditValue), out CenterFreq))
							{
								int SelectedPreset = GetBarItemComboBoxIndex(rcboChannel, System.Convert.ToString(rcboChannel.Manager.ActiveEditor.EditValue));
								if (SelectedPreset > -1)
								{
									TestSystem.SetPresetActive(SelectedPreset + 1);
									CenterFreq = TestSystem.Freq;
								}
							}
						}
						else
						{
							decimal.TryParse(System.Convert.ToString(rcboChannel.EditValue), out CenterFreq);
						}

						if (CenterFreq > 0)
						{
							if (!DetectDuplicateFreq(CenterFreq))
							{
								var ReturnVal = SelectAlternateRange(CenterFreq, System.Convert.ToString(rcboRange.EditValue));
								// A result of false with no system means the frequency falls in no
								// range that can be offered, so it is warned as non-tunable. True
								// with no system means the user declined the suggested range, and
								// the method returns silently.
								if (!ReturnVal.Item1 && ReturnVal.Item2 == null)
								{
									WarnOfNonTunableFreq(CenterFreq);
									SystemSounds.Hand.Play();
									return;
								}
								else
								{
									if (ReturnVal.Item2 != null)
									{
										// The system tested is the one built by
										// SelectAlternateRange, not TestSystem.
										Coord.Calculations.TestSingleFreq(ReturnVal.Item2, Coord, false);
									}
									else
									{
										return;
									}
								}
							}
						}
						else
						{
							SystemSounds.Hand.Play();
							return;
						}
					}
					else
					{
						TestSystem.SetPresetActive(GetBarItemComboBoxIndex(rcboChannel) + 1);

						if (!DetectDuplicateFreq(TestSystem.Freq))
						{
							Coord.Calculations.TestSingleFreq(TestSystem, Coord, false);
						}
					}
				}
			}

			SystemSounds.Beep.Play();
			Calculate_3rds_combos();
			//Select edit box for next entry
			if (TestSystem.PresetCount == 0)
			{
				// Focus returns to the Start box for free entry, or to the channel box when
				// presets exist.
				var BarLinks = rtbStart.GetVisibleLinks();
				if (BarLinks.Count > 0)
				{
					BarLinks[0].Focus();
				}
			}
			else
			{
				var BarLinks = rcboChannel.GetVisibleLinks();
				if (BarLinks.Count > 0)
				{
					BarLinks[0].Focus();
				}
			}
		}

		/// <summary>
		/// Builds a system for the frequency from the ranges of the selected model. A range equal
		/// to the selected one returns false with that system, so the caller tests it directly.
		/// </summary>
		private Tuple<bool, clsSystem> SelectAlternateRange(decimal freq, string SelectedRange)
		{
			clsSystem TempSystem = null;
			Tuple<bool, clsSystem> Selection = new Tuple<bool, clsSystem>(false, TempSystem);
			clsSystem newSys = clsCoordination.Determine_Imported_System_Range(freq, Program.PresetModels.ListofRanges(System.Convert.ToString(rcboModel.EditValue)));
			if (newSys.Range == SelectedRange)
			{
				return new Tuple<bool, clsSystem>(false, newSys);
			}

			// A Generic model with a different range returns the initial false with no system.
			// Other models ask the user, with No as the default, and return true with the new
			// system, or true with none when declined.
			if (newSys.Model_Text != "Generic")
			{
				var DResult = MessageBox.Show(this, string.Format(Resources.frmMainRangeMisMatchBody01 + Resources.frmMainRangeMisMatchBody02, Environment.NewLine, freq, newSys.Range), Resources.frmMainRangeMisMatchTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
				if (DResult == DialogResult.Yes || DResult == DialogResult.OK)
					Selection = new Tuple<bool, clsSystem>(true, newSys);
				else
					Selection = new Tuple<bool, clsSystem>(true, default(clsSystem));
			}

			return Selection;
		}

		private bool DetectDuplicateFreq(decimal freq)
		{
			// The collection is keyed by frequency, so an equal decimal value counts as a
			// duplicate whether it belongs to a candidate or an assigned system.
			if (Coord.RFSystemCollection.Items.Keys.Contains(freq))
			{
				AlertControl alert = CreateAlertControl(Color.Red);
				clsSystem SelectedSystem = Coord.RFSystemCollection.Items[freq];
				// A candidate shows a fixed note. An assigned system shows its zone and assignment
				// as HTML lines, which the alert renders because AllowHtmlText is set.
				string Locale = (SelectedSystem.isCandidate ? Resources.frmMainAlert_InCandidateList : string.Format("<br><u>{0}:</u> {2}<br><u>{1}:</u> {3}", Resources.frmmainZone, Resources.frmmainAssignment, SelectedSystem.Zone, SelectedSystem.Assignment));
				string Name = string.Empty;
				if (!string.IsNullOrWhiteSpace(SelectedSystem.Name))
				{
					Name = string.Format("<br><u>{0}:</u> {1}", Resources.frmMain_Name, SelectedSystem.Name);
				}
				// "##0.000##" keeps 3 to 5 decimals: 462.5 shows as 462.500 and 462.56255 stays
				// 462.56255.
				alert.Show(this, Resources.frmMainAlert_DuplicateFreqTitle, string.Format(Resources.frmMainAlert_DuplicateFreqBodyMsg, freq.ToString("##0.000##"), Name, Locale));

				return true;
			}

			return false;
		}

		private void WarnOfNonTunableFreq(decimal freq)
		{
			AlertControl alert = CreateAlertControl(Color.Orange);
			alert.Show(this, Resources.frmMainAlert_NonTunableFreqTitle, string.Format(Resources.frmMainAlert_NonTunableFreqMsg, freq.ToString("##0.000##"), TestSystem.Model_Text));
		}

		/// <summary>
		/// A new alert is built for each message, with fonts taken from the form's font family.
		/// </summary>
		private AlertControl CreateAlertControl(Color TitleColor)
		{
			AlertControl alert = new AlertControl
			{
				FormLocation = AlertFormLocation.TopLeft,
				ShowPinButton = false,
				AllowHtmlText = true,
				AutoHeight = true,
				AllowHotTrack = false
			};
			alert.AppearanceCaption.ForeColor = TitleColor;
			alert.AppearanceCaption.Font = new System.Drawing.Font(Font.FontFamily, 12, System.Drawing.FontStyle.Bold);
			alert.AppearanceText.Font = new System.Drawing.Font(Font.FontFamily, 10);

			return alert;
		}

		/// <summary>
		/// Returns -1 when the bar item's editor is not a combo box or the value is not in its
		/// items. A null or blank SearchValue looks up the item's current EditValue instead.
		/// </summary>
		public static int GetBarItemComboBoxIndex(DevExpress.XtraBars.BarEditItem BarItem, string SearchValue = null)
		{
			var RepoCombo = BarItem.Edit as RepositoryItemComboBox;
			if (RepoCombo == null)
			{
				return -1;
			}

			if (string.IsNullOrWhiteSpace(SearchValue))
			{
				return RepoCombo.Items.IndexOf(BarItem.EditValue);
			}
			else
			{
				return RepoCombo.Items.IndexOf(SearchValue);
			}
		}

		internal bool CreateNewCoord()
		{
			// Returns false and keeps the current data when OfferSaveData declines, for example
			// when the user cancels.
			if (OfferSaveData())
			{
				Coord.NewCoordination();
				return true;
			}
			else
			{
				return false;
			}
		}

		private void AddMRUButton(string ButtonText, int Index)
		{
			// The Tag holds the list index that MRUClicked uses to fetch the path, and the tooltip
			// shows the full entry.
			SimpleButton btnMRU = new SimpleButton
			{
				Tag = Index,
				Text = ButtonText,
				Name = System.Convert.ToString(Index),
				AutoWidthInLayoutControl = true,
				Width = 400,
				ToolTip = MRU.Item(Index)
			};

			btnMRU.Appearance.Options.UseTextOptions = true;
			btnMRU.Appearance.TextOptions.HAlignment = HorzAlignment.Near;
			btnMRU.ButtonStyle = BorderStyles.UltraFlat;
			ppcRightMenuLayoutPanel.Controls.Add(btnMRU);
			btnMRU.Click += new EventHandler(MRUClicked);
		}

		private void MRUClicked(System.Object sender, System.EventArgs e)
		{
			SimpleButton TheButton = (SimpleButton)sender;
			// Menus are closed first. A file rejected by CheckMRUFile stops here, before any offer
			// to save the current data.
			Ribbon.Manager.CloseMenus();

			if (!MRU_Manager.CheckMRUFile(MRU.Item(System.Convert.ToInt32(TheButton.Tag))))
			{
				return;
			}

			if (OfferSaveData())
			{
				Coord.Read_Data(MRU.Item(System.Convert.ToInt32(TheButton.Tag)), true);
			}
		}

		internal void MRU_Update()
		{
			// Buttons are gathered first and removed in a second loop, because removing controls
			// while enumerating the same collection would change it mid-loop.
			List<SimpleButton> btnRemove = new List<SimpleButton>();
			foreach (object ctrl in ppcRightMenuLayoutPanel.Controls)
			{
				if (ctrl is SimpleButton)
				{
					btnRemove.Add((SimpleButton)ctrl);
				}
			}
			foreach (SimpleButton CleanButton in btnRemove)
			{
				// The Click handler is detached before removal, so old buttons keep no link to the
				// form.
				CleanButton.Click -= MRUClicked;
				ppcRightMenuLayoutPanel.Controls.Remove(CleanButton);
			}

			int i = 0;
			// The buttons are rebuilt in list order, and i gives each one both its label and its
			// Tag index.
			foreach (string str in MRU.ToList)
			{
				AddMRUButton(MRU.MRUString(i), i);
				i = i + 1;
			}
		}

		private delegate void CheckForUpdatesMethod();

		private void UpdateCheckTimer_Elapsed(object sender, ElapsedEventArgs e)
		{
			// The timer runs on a worker thread. It is disabled first so it does not tick again,
			// and BeginInvoke queues the version check on the UI thread without waiting for it.
			UpdateCheckTimer.Enabled = false;
			Thread.CurrentThread.Name = "Update Check Thread";

			if (this.InvokeRequired)
			{
				CheckForUpdatesMethod CheckMethod = new CheckForUpdatesMethod(Check_For_Version_Update);
				this.BeginInvoke(CheckMethod);
			}
			else
			{
				Check_For_Version_Update();
			}
		}
	}
}
