using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraBars;
using DevExpress.XtraBars.Ribbon;
using DevExpress.XtraEditors.Repository;
using DRALAVIA.Properties;

namespace DRALAVIA
{
	public partial class FrmMain : RibbonForm
	{
		// The order of the items in cboPropertyStatus and cboLockStatus.
		private static readonly clsSystem.CoordStatus[] PropertyStatuses = { clsSystem.CoordStatus.NORMAL, clsSystem.CoordStatus.CHANGED, clsSystem.CoordStatus.NOT_COORDINATED, clsSystem.CoordStatus.MANUALLY_ACCEPTED };
		private static readonly LockStatus[] PropertyLocks = { LockStatus.INHERIT, LockStatus.LOCKED, LockStatus.UNLOCKED };

		#region File and application menu

		/// <summary>
		/// Returns false when the user cancels. Yes saves to the current file name, or through the
		/// Save As dialog when there is none.
		/// </summary>
		internal bool OfferSaveData()
		{
			if (!Coord.IsDirty)
			{
				return true;
			}
			switch (MessageBox.Show(this, Resources.baspersistanceOfferSaveData, string.Empty, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question))
			{
				case DialogResult.Cancel:
					return false;
				case DialogResult.Yes:
					Coord.Write_Data(Coord.DataFileName);
					return !Coord.IsDirty;
				default:
					return true;
			}
		}

		private void rbtnNew_ItemClick(object sender, ItemClickEventArgs e)
		{
			CreateNewCoord();
		}

		private void rbtnOpen_ItemClick(object sender, ItemClickEventArgs e)
		{
			if (OfferSaveData())
			{
				Coord.Read_Data(Coord.DataFileName, false);
			}
		}

		private void rbtnSave_ItemClick(object sender, ItemClickEventArgs e)
		{
			Coord.Write_Data(Coord.DataFileName);
		}

		private void rbtnSaveAs_ItemClick(object sender, ItemClickEventArgs e)
		{
			Coord.Write_Data();
		}

		private void rbtnPrint_ItemClick(object sender, ItemClickEventArgs e)
		{
			Reports.PreviewReport(Coord, Settings.Default.PrintFormat, true);
		}

		private void rbtnPrintPreview_ItemClick(object sender, ItemClickEventArgs e)
		{
			Reports.PreviewReport(Coord, Settings.Default.PrintFormat, false);
		}

		private void rbtnSaveReportAs_ItemClick(object sender, ItemClickEventArgs e)
		{
			using (SaveFileDialog SaveReport = new SaveFileDialog
			{
				Title = Resources.frmmainSaveDialogTitle,
				Filter = "html document (*.html)|*.html|All files (*.*)|*.*",
				DefaultExt = ".html",
				AddExtension = true,
				InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal),
				FileName = string.Format("{0} ({1})", Coord.Customer.ShowName, clsCoordination.PrintFormatName)
			})
			{
				if (SaveReport.ShowDialog(this) == DialogResult.OK)
				{
					Reports.PreviewReport(Coord, Settings.Default.PrintFormat, false, SaveReport.FileName);
				}
			}
		}

		private void SetPrintFormat(clsCoordination.PrintFormat_enum Format)
		{
			Settings.Default.PrintFormat = (int)Format;
			Update_Print_Format();
		}

		private void mnuFormatNormal_Click(object sender, ItemClickEventArgs e)
		{
			SetPrintFormat(clsCoordination.PrintFormat_enum.Normal);
		}

		private void mnuFormatFreqOnly_Click(object sender, ItemClickEventArgs e)
		{
			SetPrintFormat(clsCoordination.PrintFormat_enum.Normal_FreqsOnly);
		}

		private void mnuFormatMasterList_Click(object sender, ItemClickEventArgs e)
		{
			SetPrintFormat(clsCoordination.PrintFormat_enum.MasterList);
		}

		private void mnuFormatMasterWithContact_Click(object sender, ItemClickEventArgs e)
		{
			SetPrintFormat(clsCoordination.PrintFormat_enum.MasterList_WithContacts);
		}

		private void mnuFormatCombined_Click(object sender, ItemClickEventArgs e)
		{
			SetPrintFormat(clsCoordination.PrintFormat_enum.MasterList_Combined);
		}

		private void mnuFormatComplete_Click(object sender, ItemClickEventArgs e)
		{
			SetPrintFormat(clsCoordination.PrintFormat_enum.MasterList_Complete);
		}

		private void rbtnHelpContents_ItemClick(object sender, ItemClickEventArgs e)
		{
			Help.ShowHelp(this, Program.strHelpFileName, HelpNavigator.TableOfContents);
		}

		private void rbtnHelpIndex_ItemClick(object sender, ItemClickEventArgs e)
		{
			Help.ShowHelp(this, Program.strHelpFileName, HelpNavigator.Index);
		}

		private void rbtnHelpSearch_ItemClick(object sender, ItemClickEventArgs e)
		{
			Help.ShowHelp(this, Program.strHelpFileName, HelpNavigator.Find);
		}

		private void bbiHelp_ItemClick(object sender, ItemClickEventArgs e)
		{
			Help.ShowHelp(this, Program.strHelpFileName);
		}

		private void rbtnCheckForUpdates_ItemClick(object sender, ItemClickEventArgs e)
		{
			Check_For_Version_Update(false);
		}

		private void rbtnShowAbout_ItemClick(object sender, ItemClickEventArgs e)
		{
			using (frmSplash About = new frmSplash())
			{
				About.ShowDialog(this);
			}
		}

		private void btnLicense_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
		{
			Ribbon.Manager.CloseMenus();
			frmLicenseManager.DefaultInstance.ShowDialog(this);
			// An activation or deactivation changes the edition, so the menu options follow it.
			ConfigureMenuOptions();
		}

		private void btnExit_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
		{
			Close();
		}

		private void rbtnExit_ItemClick(object sender, ItemClickEventArgs e)
		{
			Close();
		}

		/// <summary>
		/// Selects the whole text of the box that has the focus, a ribbon editor included.
		/// </summary>
		private void SelectAllFocusedText()
		{
			Control Focused = this;
			while (Focused is ContainerControl Container && Container.ActiveControl != null)
			{
				Focused = Container.ActiveControl;
			}
			if (Focused is TextBoxBase Box)
			{
				Box.SelectAll();
			}
			else if (Focused is ComboBox Combo)
			{
				Combo.SelectAll();
			}
		}

		private void rbtnSelectAllText_ItemClick(object sender, ItemClickEventArgs e)
		{
			SelectAllFocusedText();
		}

		private void BarItemTextEditor_ShownEditor(object sender, ItemClickEventArgs e)
		{
			SelectAllFocusedText();
		}

		#endregion

		#region Models and frequency entry

		private static object FirstItem(RepositoryItemComboBox Editor)
		{
			return Editor.Items.Count > 0 ? Editor.Items[0] : null;
		}

		/// <summary>
		/// Refills a combo and selects Preferred when listed, else its first item. The value is
		/// cleared first, so the EditValueChanged chain runs even when the selection keeps its text.
		/// </summary>
		private static void FillBarCombo(BarEditItem Item, RepositoryItemComboBox Editor, IEnumerable<string> Values, string Preferred = null)
		{
			Editor.Items.Clear();
			Editor.Items.AddRange(Values.Distinct().ToArray());
			Item.EditValue = null;
			Item.EditValue = Editor.Items.Contains(Preferred) ? Preferred : FirstItem(Editor);
		}

		private void Fill_cboMake()
		{
			FillBarCombo(rcboMake, rcboMakeEditor, Program.PresetModels.ToList().Select(Model => Model.Make), "Generic");
		}

		private void rcboMake_EditValueChanged(object sender, EventArgs e)
		{
			string Make = Convert.ToString(rcboMake.EditValue);
			FillBarCombo(rcboModel, rcboModelEditor, Program.PresetModels.ToList().Where(Model => Model.Make == Make).Select(Model => Model.Model));
		}

		private void rcboModel_EditValueChanged(object sender, EventArgs e)
		{
			string Make = Convert.ToString(rcboMake.EditValue);
			string ModelName = Convert.ToString(rcboModel.EditValue);
			FillBarCombo(rcboRange, rcboRangeEditor, Program.PresetModels.ToList().Where(Model => Model.Make == Make && Model.Model == ModelName).Select(Model => Model.Range));
		}

		/// <summary>
		/// The chosen range becomes the test system: a copy of the model, so tests never change the
		/// model itself. Its presets fill the channel list and its limits the frequency boxes.
		/// </summary>
		private void rcboRange_EditValueChanged(object sender, EventArgs e)
		{
			clsSystem Model = Program.PresetModels.ToList().FirstOrDefault(System => System.Make == Convert.ToString(rcboMake.EditValue)
				&& System.Model == Convert.ToString(rcboModel.EditValue) && System.Range == Convert.ToString(rcboRange.EditValue));
			if (Model == null)
			{
				return;
			}

			TestSystem = Model.Clone();
			rcboChannelEditor.Items.Clear();
			// A model without presets (Generic) has no preset array at all.
			if (TestSystem.PresetCount > 0)
			{
				rcboChannelEditor.Items.AddRange(TestSystem.PresetChannels.ToArray());
			}
			rcboChannel.EditValue = FirstItem(rcboChannelEditor);
			// A zero limit leaves the box as it was.
			if (TestSystem.LowerRangeLimit != 0)
			{
				rtbStart.EditValue = TestSystem.LowerRangeLimit.ToString(Program.DISPLAYFMT);
			}
			if (TestSystem.UpperRangeLimit != 0)
			{
				rtbStop.EditValue = TestSystem.UpperRangeLimit.ToString(Program.DISPLAYFMT);
			}
			rtbStep.EditValue = TestSystem.FreqStep.ToString(Program.DISPLAYFMT);

			Manage_Single_Or_Range_checkboxes(rchkSingle.Checked);
			Graph_Display();
		}

		private static BarItemVisibility Shown(bool Visible)
		{
			return Visible ? BarItemVisibility.Always : BarItemVisibility.Never;
		}

		/// <summary>
		/// Sets single (true) or range (false) mode and shows the boxes it needs. A model without
		/// presets takes typed frequencies: Start alone, or Start, Stop and Step. A model with
		/// presets takes a channel in single mode and needs no entry for a range search.
		/// </summary>
		private void Manage_Single_Or_Range_checkboxes(bool SingleFreq)
		{
			rchkSingle.Checked = SingleFreq;
			rchkRange.Checked = !SingleFreq;
			bool Typed = TestSystem.PresetCount == 0;
			rtbStart.Visibility = Shown(Typed);
			rtbStart.Caption = SingleFreq ? Resources.frmmainLblFreq01 : Resources.frmmainLblFreq02;
			rtbStop.Visibility = Shown(Typed && !SingleFreq);
			rtbStep.Visibility = Shown(Typed && !SingleFreq);
			rcboChannel.Visibility = Shown(!Typed && SingleFreq);
		}

		private void rchkSingle_ItemClick(object sender, ItemClickEventArgs e)
		{
			// The graphs call this with nulls after a Shift-drag has filled Start and Stop, which
			// picks a range; a click on the item picks a single frequency.
			Manage_Single_Or_Range_checkboxes(e != null);
		}

		private void rchkRange_ItemClick(object sender, ItemClickEventArgs e)
		{
			Manage_Single_Or_Range_checkboxes(false);
		}

		private void rbtnTest_ItemClick(object sender, ItemClickEventArgs e)
		{
			Test_Manager();
		}

		private void rcboChannelEditor_KeyDown(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Enter)
			{
				Test_Manager();
			}
		}

		/// <summary>
		/// Enter tests once the entry is valid; other keys pass only when numeric or editing keys.
		/// </summary>
		private void NumericTextBox_KeyDown(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Enter)
			{
				CancelEventArgs Check = new CancelEventArgs();
				NumericTextBox_Validating(sender, Check);
				// The test runs once the key is handled, when the box has posted its value to its
				// ribbon item.
				if (!Check.Cancel)
				{
					BeginInvoke(new MethodInvoker(Test_Manager));
				}
			}
			else
			{
				e.SuppressKeyPress = Program.IsNotNumericOrControl(e);
			}
		}

		/// <summary>
		/// An empty box passes. The upper limit is checked by the test itself (ValidateFreqEntries).
		/// </summary>
		private void NumericTextBox_Validating(object sender, CancelEventArgs e)
		{
			string Entry = ((Control)sender).Text;
			if (!string.IsNullOrWhiteSpace(Entry) && !decimal.TryParse(Entry, out decimal _))
			{
				e.Cancel = true;
				MessageBox.Show(this, Resources.frmmainNumericTextBoxValidatingMsgboxValue, Resources.frmmainNumericTextBoxValidatingMsgboxTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
			}
		}

		private void rbtnUndo_ItemClick(object sender, ItemClickEventArgs e)
		{
			Coord.Retrieve_OldRFSystem_from_undo(1);
			Coord.ClearIMDHits();
			Treeview_Init();
			Listview_Update();
		}

		private void rbtnRecalculate_ItemClick(object sender, ItemClickEventArgs e)
		{
			Coord.Calculations.ReCalculate(ref Coord, clsCalculations.System_Level.All, string.Empty, false);
		}

		private void rbtnUserDefinedModels_Click(object sender, ItemClickEventArgs e)
		{
			using (frmEditUnit EditModels = new frmEditUnit { blnClassEdit = true })
			{
				EditModels.ShowDialog(this);
			}
			Fill_cboMake();
		}

		private void rbtnExportModel_ItemClick(object sender, ItemClickEventArgs e)
		{
			Reports.PreviewModelDefinitionXML(TestSystem, Coord.AnalogBroadcastType);
		}

		#endregion

		#region Dialogs, imports and options

		private void rbtnTVWizard_ItemClick(object sender, ItemClickEventArgs e)
		{
			// The wizard's one instance is kept: disposing it would dispose the coordination.
			frmTVWizard.DefaultInstance.ShowDialog(this);
			DisplayTVChannels();
			Graph_Display();
		}

		private void rbtnTVStations_ItemClick(object sender, ItemClickEventArgs e)
		{
			using (frmTVStations Stations = new frmTVStations())
			{
				Stations.ShowDialog(this);
			}
		}

		private void rbtnEditActiveZones_ItemClick(object sender, ItemClickEventArgs e)
		{
			Coord.Active_Zones.ShowEditForm();
		}

		private void rbtnCustomerInfo_ItemClick(object sender, ItemClickEventArgs e)
		{
			Coord.Customer.ShowEditForm();
		}

		private void rbtnImportZone_ItemClick(object sender, ItemClickEventArgs e)
		{
			Coord.Import_Zone();
			Graph_Display();
		}

		private void rbtnImportCSV_ItemClick(object sender, ItemClickEventArgs e)
		{
			using (frmCSVImport Import = new frmCSVImport())
			{
				Import.ShowDialog(this);
			}
		}

		private void rbtnImportSweepData_ItemClick(object sender, ItemClickEventArgs e)
		{
			using (OpenFileDialog SweepFiles = new OpenFileDialog
			{
				CheckFileExists = true,
				DefaultExt = ".csv",
				Multiselect = true,
				Title = Resources.frmMainOpenSweepDataDialogTitle,
				Filter = Resources.frmMainCSVFileMask
			})
			{
				if (SweepFiles.ShowDialog(this) == DialogResult.OK)
				{
					clsSweepDataImport.ImportSweepDataFromFiles(SweepFiles.FileNames, Coord.SweepDataCollection);
				}
			}
		}

		private void rbtnClearSweepData_ItemClick(object sender, ItemClickEventArgs e)
		{
			Coord.SweepDataCollection.Clear();
		}

		private void rbtnShow_frmSweepMetadata_ItemClick(object sender, ItemClickEventArgs e)
		{
			// The list of loaded sweep sets, where each set's metadata opens.
			Coord.SweepDataCollection.ShowCollectionForm();
			// Sets hidden or shown in the list are redrawn as such when it closes.
			Graph_Display();
		}

		private void rbtnShowFrmOptions_ItemClick(object sender, ItemClickEventArgs e)
		{
			using (frmOptions Options = new frmOptions())
			{
				Options.ShowDialog(this);
			}
			// The dialog may switch the graphs on or off and change their colours and ranges.
			rchkShowGraph.Checked = Settings.Default.GraphEnable;
			pnlGraphs.Visible = Settings.Default.GraphEnable;
			Graph_Display();
		}

		private void rpgOptions_CaptionButtonClick(object sender, RibbonPageGroupEventArgs e)
		{
			rbtnShowFrmOptions_ItemClick(sender, null);
		}

		private void rchkColorCarrier_CheckedChanged(object sender, ItemClickEventArgs e)
		{
			Coord.TestColorCarrier = rchkColorCarrier.Checked;
			Graph_Display();
		}

		private void rchkShowGraph_CheckedChanged(object sender, ItemClickEventArgs e)
		{
			Settings.Default.GraphEnable = rchkShowGraph.Checked;
			pnlGraphs.Visible = rchkShowGraph.Checked;
			Graph_Display();
		}

		private void rChkSpringBack_CheckedChanged(object sender, ItemClickEventArgs e)
		{
			// Its group (rpgTestOptions) stands on no page and nothing reads this option.
		}

		private void rbtnViewListOfModels_ItemClick(object sender, ItemClickEventArgs e)
		{
			Reports.PreviewListOfModelsXML();
		}

		private void rbtnViewBroadcastChart_ItemClick(object sender, ItemClickEventArgs e)
		{
			Reports.Preview_TV_Channel_ChartXML();
		}

		private void cmsiToggleCellularBlock_Click(object sender, EventArgs e)
		{
			// Enabling or disabling adds or removes the block's deny zones, which redraws the graph.
			if (cmsiToggleCellularBlock.Tag is clsCellularBlock Block)
			{
				Block.Enabled = !Block.Enabled;
			}
		}

		#endregion

		#region Candidates list

		private static string NearestSpacing(decimal Freq, IEnumerable<clsSystem> Systems)
		{
			IEnumerable<decimal> Spacings = Systems.Select(System => Math.Abs(System.Freq - Freq));
			return Spacings.Any() ? Spacings.Min().ToString(Program.DISPLAYFMT) : string.Empty;
		}

		/// <summary>
		/// One row per candidate. The spacing columns give the distance to the nearest assigned
		/// system in the candidate's zone and in any zone.
		/// </summary>
		public void Listview_Update()
		{
			List<clsSystem> Assigned = Coord.RFSystemCollection.ToList().Where(System => !System.isCandidate).ToList();
			lvListView.BeginUpdate();
			lvListView.Items.Clear();
			foreach (clsSystem Candidate in Coord.RFSystemCollection.ToList().Where(System => System.isCandidate))
			{
				string TVChannel = clsCalculations.Channel(Candidate.Freq, Coord.AnalogBroadcastType);
				ListViewItem Item = new ListViewItem(new[]
				{
					Candidate.Freq.ToString(Program.DISPLAYFMT), Candidate.Make ?? string.Empty, Candidate.Model, Candidate.Range ?? string.Empty, Candidate.Channel ?? string.Empty,
					TVChannel == "-1" ? string.Empty : string.Format("TV {0} {1}", TVChannel, Coord.TVChannelType(TVChannel)),
					NearestSpacing(Candidate.Freq, Assigned.Where(System => System.Zone == Candidate.Zone)),
					NearestSpacing(Candidate.Freq, Assigned)
				})
				{
					// The key of RFSystemCollection, as the tree nodes use it.
					Tag = Candidate.Freq.ToString(CultureInfo.InvariantCulture)
				};
				lvListView.Items.Add(Item);
			}
			lvListView.EndUpdate();
			lblListView.Text = string.Format(Resources.frmmainLblListView01, lvListView.Items.Count);
			Graph_Display();
		}

		private void lvListView_ColumnClick(object sender, ColumnClickEventArgs e)
		{
			lvListView.ListViewItemSorter = TheColumnSorter;
			TheColumnSorter.Column = e.Column;
			// Each click reverses the order.
			TheColumnSorter.SortOrder = TheColumnSorter.SortOrder == SortOrder.Ascending ? SortOrder.Descending : SortOrder.Ascending;
			lvListView.Sort();
		}

		private void lvListView_ItemCheck(object sender, ItemCheckEventArgs e)
		{
			// ItemCheck comes before the change, so CheckedItems still holds the old count.
			int Adjust = e.NewValue == CheckState.Checked ? 1 : -1;
			lblListView.Text = string.Format(Resources.frmmainLblListView02, lvListView.CheckedItems.Count + Adjust);
		}

		private void lvListView_SelectedIndexChanged(object sender, EventArgs e)
		{
			clsGraphDraw.Graph_Highlight_Freqs();
		}

		private void lvListView_ItemDrag(object sender, ItemDragEventArgs e)
		{
			if (e.Button == MouseButtons.Left && e.Item is ListViewItem Item)
			{
				lvListView.DoDragDrop("C|" + Convert.ToString(Item.Tag), DragDropEffects.Move);
			}
		}

		/// <summary>
		/// Moves the checked (or all) candidates into the tree under their zone and assignment. The
		/// Basic-edition limit stops the move part way; the systems already moved stay.
		/// </summary>
		private void MoveItemsFromListViewtoTreeView(bool SelectedOnly)
		{
			TreeView.BeginUpdate();
			foreach (ListViewItem Item in lvListView.Items)
			{
				if (SelectedOnly && !Item.Checked)
				{
					continue;
				}
				if (Basic_Edition_Limit(false))
				{
					break;
				}
				clsSystem System = Coord.RFSystemCollection[Convert.ToString(Item.Tag)];
				System.isCandidate = false;
				TreeNode AssignmentNode = SearchTreeview(TreeView.Nodes[0], System) ?? CreateNodeTree(System);
				TreeNode SystemNode = AssignmentNode.Nodes.Add(System.System_Text);
				SystemNode.Tag = Convert.ToString(System.Freq, CultureInfo.InvariantCulture);
				FormatNode(SystemNode, System.Status, System.isLocked);
				AssignmentNode.Expand();
			}
			TreeView.EndUpdate();
			UpdateFreqCount();
			Coord.RFSystemCollection.Dirty = true;
			Listview_Update();
		}

		private void rbtnMoveSelected_ItemClick(object sender, ItemClickEventArgs e)
		{
			MoveItemsFromListViewtoTreeView(true);
		}

		private void rbtnMoveAll_ItemClick(object sender, ItemClickEventArgs e)
		{
			MoveItemsFromListViewtoTreeView(false);
		}

		private void cmsiLVMoveSelected_Click(object sender, EventArgs e)
		{
			MoveItemsFromListViewtoTreeView(true);
		}

		private void cmsiLVMoveAll_Click(object sender, EventArgs e)
		{
			MoveItemsFromListViewtoTreeView(false);
		}

		private void cmsiLVSelectAll_Click(object sender, EventArgs e)
		{
			foreach (ListViewItem Item in lvListView.Items)
			{
				Item.Checked = true;
			}
		}

		private void cmsiLVClearSelected_Click(object sender, EventArgs e)
		{
			foreach (ListViewItem Item in lvListView.CheckedItems)
			{
				Coord.RFSystemCollection.Remove(Coord.RFSystemCollection[Convert.ToString(Item.Tag)]);
			}
			Listview_Update();
		}

		private void cmsiLVClearCandidateList_Click(object sender, EventArgs e)
		{
			Coord.ClearIMDHits();
			Listview_Update();
		}

		#endregion

		#region Properties tab

		/// <summary>
		/// Shows PropertySystem in the Properties tab; with none, or with ClearProperties, the tab
		/// is emptied.
		/// </summary>
		private void ShowProperties(bool ClearProperties = false)
		{
			if (cboPropertyStatus.Items.Count == 0)
			{
				cboPropertyStatus.Items.AddRange(new object[] { Resources.clsSystemStatusStringNormal, Resources.clsSystemStatusStringFrequencyChanged, Resources.clsSystemStatusStringNotCoordinated, Resources.clsSystemStatusStringManuallyAccepted });
				cboLockStatus.Items.AddRange(new object[] { Resources.LOCKSTATUS_INHERIT, Resources.LOCKSTATUS_LOCKED, Resources.LOCKSTATUS_UNLOCKED });
			}
			if (ClearProperties)
			{
				PropertySystem = null;
			}

			clsSystem System = PropertySystem;
			if (System == null)
			{
				foreach (Control Box in pnlProperties.Controls.OfType<TextBox>())
				{
					Box.Text = string.Empty;
				}
				cboPropertyStatus.SelectedIndex = -1;
				cboLockStatus.SelectedIndex = -1;
				return;
			}

			string TVChannel = clsCalculations.Channel(System.Freq, Coord.AnalogBroadcastType);
			txtPropertyFreq.Text = System.Freq.ToString(Program.DISPLAYFMT);
			txtPropertyTVChannel.Text = TVChannel == "-1" ? string.Empty : string.Format("TV {0} {1}", TVChannel, Coord.TVChannelType(TVChannel));
			txtPropertyName.Text = System.Name;
			txtPropertyModel.Text = System.Model_Text;
			txtPropertyRange.Text = System.Range;
			txtProperty3rdSpace.Text = System.IM3String;
			txtProperty3TX3rdSpace.Text = System.IM3TX3String;
			txtProperty5thSpace.Text = System.IM5String;
			txtProperty7thSpace.Text = System.IM7String;
			txtPropertyBandwidth.Text = System.BandwidthString;
			txtPropertyDownRange.Text = System.LowerRangeLimit.ToString(Program.DISPLAYFMT);
			txtPropertyUpRange.Text = System.UpperRangeLimit.ToString(Program.DISPLAYFMT);
			cboPropertyStatus.SelectedIndex = Array.IndexOf(PropertyStatuses, System.Status);
			cboLockStatus.SelectedIndex = Array.IndexOf(PropertyLocks, System.LockStatus);
			cboPropertyPOCName.DataSource = Coord.ContactCollection.GetList();
			cboPropertyPOCName.SelectedValue = System.ContactID;
		}

		private void cboPropertyPOCName_SelectedIndexChanged(object sender, EventArgs e)
		{
			clsContact Contact = cboPropertyPOCName.SelectedItem as clsContact;
			txtPOCOrganization.Text = Contact?.Organization;
			txtPOCPhone.Text = Contact?.Phone;
			txtPOCEmail.Text = Contact?.Email;
		}

		/// <summary>
		/// Writes the tab back to PropertySystem. A spacing or bandwidth box that does not hold a
		/// number (the default or disabled text) leaves that value as it is.
		/// </summary>
		private void cmdPropertyTabApply_Click(object sender, EventArgs e)
		{
			clsSystem System = PropertySystem;
			if (System == null)
			{
				return;
			}

			System.Name = txtPropertyName.Text;
			if (decimal.TryParse(txtProperty3rdSpace.Text, out decimal Value)) { System.IM3 = Value; }
			if (decimal.TryParse(txtProperty3TX3rdSpace.Text, out Value)) { System.IM3tx3 = Value; }
			if (decimal.TryParse(txtProperty5thSpace.Text, out Value)) { System.IM5 = Value; }
			if (decimal.TryParse(txtProperty7thSpace.Text, out Value)) { System.IM7 = Value; }
			if (decimal.TryParse(txtPropertyBandwidth.Text, out Value)) { System.Bandwidth = Value; }
			if (decimal.TryParse(txtPropertyDownRange.Text, out Value)) { System.LowerRangeLimit = Value; }
			if (decimal.TryParse(txtPropertyUpRange.Text, out Value)) { System.UpperRangeLimit = Value; }
			if (cboPropertyStatus.SelectedIndex >= 0) { System.Status = PropertyStatuses[cboPropertyStatus.SelectedIndex]; }
			if (cboLockStatus.SelectedIndex >= 0) { System.LockStatus = PropertyLocks[cboLockStatus.SelectedIndex]; }
			Coord.RFSystemCollection.Dirty = true;

			TreeNode Node = TreeView.SelectedNode;
			if (Node != null && Convert.ToString(Node.Tag) == System.Freq.ToString(CultureInfo.InvariantCulture))
			{
				Node.Text = System.System_Text;
				FormatNode(Node, System.Status, System.isLocked);
			}
			ShowProperties();
			Graph_Display();
		}

		private void cmdCancel_Click(object sender, EventArgs e)
		{
			ShowProperties();
		}

		private void cmdEditUnit_Click(object sender, EventArgs e)
		{
			if (PropertySystem == null)
			{
				return;
			}
			// The selected tree node is the system shown; after the dialog the tab follows the
			// selection, which the edit may have moved or removed.
			Treeview_Edit_Action();
			TreeView_AfterSelect(TreeView, null);
		}

		#endregion
	}
}
