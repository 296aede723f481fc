/*
 * This dialog edits either one system of the coordination or the catalogue of user-defined models,
 * depending on blnClassEdit. Load fills the boxes from the system or from the first model. The
 * model combo swaps the shown model, and Validating handlers check the boxes and preset cells. OK
 * and Apply share WriteChanges, which validates everything, reads the grid through the same
 * PresetProblem rules and only then writes to the target. blnLoading silences the change handlers
 * while code sets controls, and SelectedIndex/SelectedModel hold the last accepted combo choice so
 * a declined change can be undone.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using DRALAVIA.Properties;

namespace DRALAVIA
{
    /// <summary>
    /// Edits one system of the coordination (UnitBeingEdited: name, zone, assignment, model,
    /// spacing, range and presets; Remove takes it out and leaves UnitBeingEdited null), or, with
    /// blnClassEdit, the user-defined models of Program.PresetModels: a built-in model is the
    /// starting point of a new user model, a user model is changed in place or removed. The
    /// frequency itself is not edited here: the caller finds the system again by it.
    /// </summary>
    internal partial class frmEditUnit : Form
    {
        internal clsSystem UnitBeingEdited { get; set; }
        internal bool blnClassEdit { get; set; }

        /// <summary>
        /// Sorted snapshot of the catalogue; item i of cboModel is always Models[i], and
        /// Fill_cboModel rebuilds both together.
        /// </summary>
        private List<clsSystem> Models = new List<clsSystem>();
        private clsSystem SelectedModel;
        /// <summary>
        /// Last accepted combo index, -1 when nothing is selected; used to put the combo back when
        /// the user declines a model change.
        /// </summary>
        private int SelectedIndex = -1;
        /// <summary>
        /// True while code sets controls, so the change handlers neither prompt nor re-enable
        /// buttons.
        /// </summary>
        private bool blnLoading;

        public frmEditUnit()
        {
            InitializeComponent();
        }

        private void frmEditUnit_Load(object sender, EventArgs e)
        {
            // Setting the combo and boxes below would otherwise raise the model-change prompt
            // during load.
            blnLoading = true;
            gbSystem.Visible = !blnClassEdit;
            txtMake.ReadOnly = txtModelName.ReadOnly = txtRange.ReadOnly = !blnClassEdit;
            if (blnClassEdit)
            {
                // The system group is hidden, so the model group moves up by the gap between the
                // two and the window shrinks by the same amount; e.g. tops of 20 and 200 give a
                // shift of 180.
                int Shift = gbModel.Top - gbSystem.Top;
                gbModel.Top -= Shift;
                ClientSize = new System.Drawing.Size(ClientSize.Width, ClientSize.Height - Shift);
                Text = "User-Defined Models";
                Fill_cboModel(null);
            }
            else if (UnitBeingEdited != null)
            {
                txtFreq.Text = UnitBeingEdited.Freq.ToString(Program.DISPLAYFMT);
                txtName.Text = UnitBeingEdited.Name;
                txtZone.Text = UnitBeingEdited.Zone;
                txtAssignment.Text = UnitBeingEdited.Assignment;
                // The combo shows the system's model, but the boxes are filled from the system
                // itself, so its own spacing, range and presets appear rather than the model's.
                Fill_cboModel(Program.PresetModels[UnitBeingEdited.ModelID]);
                ShowModel(UnitBeingEdited);
            }
            blnLoading = false;
            // Run after blnLoading is cleared so the buttons reflect the loaded state.
            Enable_Buttons();
        }

        /// <summary>
        /// Lists the models by make, model and range and selects Selected (or the first one in
        /// class edit), which is then shown.
        /// </summary>
        private void Fill_cboModel(clsSystem Selected)
        {
            // Sorting by display text keeps the combo items and Models in the same order.
            Models = Program.PresetModels.ToList().OrderBy(m => m.Model_and_Range_Text).ToList();
            cboModel.Items.Clear();
            cboModel.Items.AddRange(Models.Select(m => (object)m.Model_and_Range_Text).ToArray());
            // A Selected that is not in the list gives -1, which leaves the combo blank and
            // SelectedModel null.
            SelectedIndex = Selected != null ? Models.IndexOf(Selected) : (blnClassEdit && Models.Count > 0 ? 0 : -1);
            SelectedModel = SelectedIndex >= 0 ? Models[SelectedIndex] : null;
            // The SelectedIndexChanged this raises returns at once, because SelectedIndex already
            // holds the same value.
            cboModel.SelectedIndex = SelectedIndex;
            if (blnClassEdit && SelectedModel != null)
            {
                ShowModel(SelectedModel);
            }
        }

        private void ShowModel(clsSystem Model)
        {
            txtMake.Text = Model.Make;
            txtModelName.Text = Model.Model;
            txtRange.Text = Model.Range;
            txtLowerRange.Text = Model.LowerRangeLimit.ToString(Program.DISPLAYFMT);
            txtUpperRange.Text = Model.UpperRangeLimit.ToString(Program.DISPLAYFMT);
            txtFreqStep.Text = Model.FreqStep.ToString(Program.DISPLAYFMT);
            txtBandwidth.Text = Model.BandwidthString;
            txtIM3.Text = Model.IM3String;
            txtIM3tx3.Text = Model.IM3TX3String;
            txtIM5.Text = Model.IM5String;
            txtIM7.Text = Model.IM7String;
            dgvPresets.Rows.Clear();
            // Presets are numbered from 1; slot 0 is not a preset.
            for (int i = 1; i <= Model.PresetCount; i++)
            {
                dgvPresets.Rows.Add(Model.PresetChannel(i), Model.PresetFreq(i).ToString(Program.DISPLAYFMT));
            }
        }

        private void cboModel_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Changes made by code and changes back to the accepted index are ignored.
            if (blnLoading || cboModel.SelectedIndex == SelectedIndex)
            {
                return;
            }
            // A system takes the whole definition of its new model, presets included.
            if (!blnClassEdit && MessageBox.Show(Resources.frmeditunitCboModelMsgboxValue, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes)
            {
                // Putting the old index back raises the event again; blnLoading stops a second
                // prompt.
                blnLoading = true;
                cboModel.SelectedIndex = SelectedIndex;
                blnLoading = false;
                return;
            }
            // Only the boxes change here; nothing is written to the system or model until
            // WriteChanges.
            SelectedIndex = cboModel.SelectedIndex;
            SelectedModel = Models[SelectedIndex];
            ShowModel(SelectedModel);
            Enable_Buttons();
        }

        /// <summary>
        /// In class edit a built-in model can only be saved as a new user model under a name not
        /// yet in the catalogue, and only user models can be removed.
        /// </summary>
        private void Enable_Buttons()
        {
            // For a system only Remove depends on state: it is disabled when there is no system to
            // remove.
            if (!blnClassEdit)
            {
                cmdRemove.Enabled = UnitBeingEdited != null;
                return;
            }
            bool UserModel = SelectedModel != null && !SelectedModel.IsPrebuilt;
            // A throwaway clsSystem yields the display text the edited make, model and range would
            // have, in the same form the catalogue is looked up by.
            string NewText = new clsSystem { Make = txtMake.Text, Model = txtModelName.Text, Range = txtRange.Text }.Model_and_Range_Text;
            cmdRemove.Enabled = UserModel;
            // Example: a user model left with its own text stays saveable; renamed to another
            // model's text it is not. A built-in model keeps its text, which is already in the
            // catalogue, so saving is disabled until it is renamed. A blank model name always
            // disables saving.
            cmdOK.Enabled = cmdApply.Enabled = txtModelName.Text.Trim().Length > 0
                && (UserModel ? NewText == SelectedModel.Model_and_Range_Text || !Program.PresetModels.Contains(NewText) : !Program.PresetModels.Contains(NewText));
        }

        private void ModelName_TextChanged(object sender, EventArgs e)
        {
            // Buttons are re-evaluated on each text change, but not while code is filling the
            // boxes.
            if (!blnLoading)
            {
                Enable_Buttons();
            }
        }

        private void NumericTextBox_Validating(object sender, CancelEventArgs e)
        {
            var Box = (TextBox)sender;
            string Value = Box.Text.Trim();
            // The spacing and bandwidth boxes also take the Default and Disabled texts they show.
            bool Spacing = Box == txtBandwidth || Box == txtIM3 || Box == txtIM3tx3 || Box == txtIM5 || Box == txtIM7;
            // An empty box fails TryParse and is refused like any other non-number.
            if (decimal.TryParse(Value, out decimal Number) || (Spacing && (Value == Resources.clssystemDefaultTextString || Value == Resources.clssystemDisabledTextString)))
            {
                return;
            }
            // Cancelling keeps focus in the box until the value is corrected.
            e.Cancel = true;
            MessageBox.Show(Resources.frmeditunitTxtNumericTxtboxMsgboxValue, Resources.frmeditunitTxtNumericTxtboxMsgboxTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
        }

        private void txtZone_Validating(object sender, CancelEventArgs e)
        {
            // The tree separates zone and assignment paths with these characters.
            if (((TextBox)sender).Text.IndexOfAny(new[] { '|', '\\' }) >= 0)
            {
                e.Cancel = true;
                MessageBox.Show(Resources.frmeditunitTxtZoneMsgboxValue, Resources.frmeditunitTxtZoneMsgboxTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
            }
        }

        /// <summary>
        /// The reason a preset cell value is refused (with its message title), or null.
        /// </summary>
        private string PresetProblem(int Row, int Column, string Value, out string Title)
        {
            // Default title; the duplicate and range checks replace it with their own.
            Title = Resources.frmeditunitDgvPresetsMsgboxTitle;
            Value = Value.Trim();
            // A channel cell is only checked for length, so an empty channel is accepted.
            if (Column == colChannel.Index)
            {
                return Value.Length > clsCoordination.ChannelLength ? Resources.frmeditunitDgvPresetsMsgboxValue03 : null;
            }
            if (!decimal.TryParse(Value, out decimal Freq))
            {
                return Resources.frmeditunitDgvPresetsMsgboxValue01;
            }
            if (Freq <= 0)
            {
                return Resources.frmeditunitDgvPresetsMsgboxValue02;
            }
            // The edited row is skipped because its stored value is still the old one. The check
            // compares decimals, so 100.5 and 100.50 count as the same frequency.
            if (dgvPresets.Rows.Cast<DataGridViewRow>().Any(r => r.Index != Row && !r.IsNewRow && decimal.TryParse(Convert.ToString(r.Cells[colFreq.Index].Value), out decimal Other) && Other == Freq))
            {
                Title = Resources.frmeditunitDgvPresetsMsgboxTitle04;
                return Resources.frmeditunitDgvPresetsMsgboxValue04;
            }
            // The range check uses the boxes as currently typed and is skipped when a limit does
            // not parse or the upper limit is 0 or less.
            if (decimal.TryParse(txtLowerRange.Text, out decimal Lower) && decimal.TryParse(txtUpperRange.Text, out decimal Upper) && Upper > 0 && (Freq < Lower || Freq > Upper))
            {
                Title = Resources.frmeditunitDgvPresetsMsgboxTitle05;
                return Resources.frmeditunitDgvPresetsMsgboxValue05;
            }
            return null;
        }

        private void dgvPresets_CellValidating(object sender, DataGridViewCellValidatingEventArgs e)
        {
            // The grid's blank new-entry row is never validated.
            if (dgvPresets.Rows[e.RowIndex].IsNewRow)
            {
                return;
            }
            // FormattedValue is what the user typed, before it is committed to the cell.
            string Problem = PresetProblem(e.RowIndex, e.ColumnIndex, Convert.ToString(e.FormattedValue), out string Title);
            if (Problem != null)
            {
                e.Cancel = true;
                MessageBox.Show(Problem, Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
            }
        }

        /// <summary>
        /// The grid as presets (slot 0 unused, as LoadPresets expects), or null after telling the
        /// user about the first row that is refused.
        /// </summary>
        private udtPresets[] ReadPresets()
        {
            // Placeholder for slot 0, so grid row n becomes preset n.
            var Presets = new List<udtPresets> { default(udtPresets) };
            foreach (DataGridViewRow Row in dgvPresets.Rows.Cast<DataGridViewRow>().Where(r => !r.IsNewRow))
            {
                // Channel is checked before frequency; the first refusal selects that cell and
                // abandons the whole read.
                foreach (int Column in new[] { colChannel.Index, colFreq.Index })
                {
                    string Problem = PresetProblem(Row.Index, Column, Convert.ToString(Row.Cells[Column].Value), out string Title);
                    if (Problem != null)
                    {
                        dgvPresets.CurrentCell = Row.Cells[Column];
                        MessageBox.Show(Problem, Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                        return null;
                    }
                }
                // The frequency text has already passed TryParse in PresetProblem, so Parse sees a
                // valid number here.
                Presets.Add(new udtPresets { Ch = Convert.ToString(Row.Cells[colChannel.Index].Value).Trim(), Freq = decimal.Parse(Convert.ToString(Row.Cells[colFreq.Index].Value).Trim()) });
            }
            return Presets.ToArray();
        }

        /// <summary>
        /// A number sets the spacing or bandwidth, the Default text sets 0 (the coordination's
        /// value); the Disabled text leaves it as it is.
        /// </summary>
        private static decimal SpacingValue(TextBox Box, decimal Current)
        {
            // Example: "12.5" gives 12.5, the Default text gives 0, and the Disabled text or any
            // other text gives Current unchanged.
            if (decimal.TryParse(Box.Text.Trim(), out decimal Value))
            {
                return Value;
            }
            return Box.Text.Trim() == Resources.clssystemDefaultTextString ? 0m : Current;
        }

        private bool WriteChanges()
        {
            // Runs every Validating handler; one refused box stops the write before anything
            // changes.
            if (!ValidateChildren())
            {
                return false;
            }
            // Presets are read before any field is written, so a refused row leaves the target
            // untouched.
            udtPresets[] Presets = ReadPresets();
            if (Presets == null)
            {
                return false;
            }

            clsSystem Target;
            if (blnClassEdit)
            {
                // In class edit there is nothing to save when no model is selected.
                if (SelectedModel == null)
                {
                    return false;
                }
                if (SelectedModel.IsPrebuilt)
                {
                    // A built-in model stays as it is; its copy becomes a new user model.
                    Target = SelectedModel.Clone();
                    // The copy is added to the catalogue first; the fields below are then written
                    // to Target as add leaves it.
                    Target.IsPrebuilt = false;
                    Target.ModelID = Guid.NewGuid();
                    Target.UDM_FileName = null;
                    Program.PresetModels.add(ref Target);
                }
                else
                {
                    Target = SelectedModel;
                }
                Target.Make = txtMake.Text.Trim();
                Target.Model = txtModelName.Text.Trim();
                Target.Range = txtRange.Text.Trim();
                // Set on every user-model save, renamed or not.
                Target.UDM_Modified = true;
            }
            else
            {
                Target = UnitBeingEdited;
                if (Target == null)
                {
                    return false;
                }
                Target.Name = txtName.Text;
                Target.Zone = txtZone.Text;
                Target.Assignment = txtAssignment.Text;
                // Identity fields are copied only when another model was chosen; spacing, range
                // and presets come from the boxes, which ShowModel filled from that model.
                if (SelectedModel != null && SelectedModel.ModelID != Target.ModelID)
                {
                    Target.Make = SelectedModel.Make;
                    Target.Model = SelectedModel.Model;
                    Target.Range = SelectedModel.Range;
                    Target.ModelID = SelectedModel.ModelID;
                    Target.isLinear = SelectedModel.isLinear;
                    Target.isRadcom = SelectedModel.isRadcom;
                    Target.IsBasicEdition = SelectedModel.IsBasicEdition;
                    Target.Color = SelectedModel.Color;
                }
            }

            // Range and step are written from the boxes in both modes.
            Target.LowerRangeLimit = decimal.Parse(txtLowerRange.Text.Trim());
            Target.UpperRangeLimit = decimal.Parse(txtUpperRange.Text.Trim());
            Target.FreqStep = decimal.Parse(txtFreqStep.Text.Trim());
            Target.Bandwidth = SpacingValue(txtBandwidth, Target.Bandwidth);
            Target.IM3 = SpacingValue(txtIM3, Target.IM3);
            Target.IM3tx3 = SpacingValue(txtIM3tx3, Target.IM3tx3);
            Target.IM5 = SpacingValue(txtIM5, Target.IM5);
            Target.IM7 = SpacingValue(txtIM7, Target.IM7);

            // The presets are replaced only when the grid differs from them.
            bool PresetsChanged = Presets.Length - 1 != Target.PresetCount
                || Enumerable.Range(1, Target.PresetCount).Any(i => Target.PresetFreq(i) != Presets[i].Freq || (Target.PresetChannel(i) ?? string.Empty) != Presets[i].Ch);
            if (PresetsChanged)
            {
                // Length 1 means only slot 0, i.e. an empty grid.
                if (Presets.Length == 1)
                {
                    Target.PresetChannels_Clear();
                }
                else
                {
                    Target.LoadPresets(Presets);
                    // A system stays on its frequency and takes that preset's channel name.
                    int Index = blnClassEdit ? 1 : Target.GetPresetIndex(Target.Freq);
                    // GetPresetIndex giving 0 or less means the system's frequency is not among
                    // the new presets, so no preset is made active.
                    if (Index > 0)
                    {
                        Target.SetPresetActive(Index);
                    }
                }
            }

            if (blnClassEdit)
            {
                // Refills the combo so a new or renamed model appears in sorted order and stays
                // selected, without the change prompt.
                blnLoading = true;
                Fill_cboModel(Target);
                blnLoading = false;
                Enable_Buttons();
            }
            return true;
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {
            if (WriteChanges())
            {
                // The system itself was edited in place; OK tells the caller to take up the
                // changes.
                DialogResult = DialogResult.OK;
                Close();
            }
        }

        private void cmdApply_Click(object sender, EventArgs e)
        {
            // The confirmation comes first; && means WriteChanges runs only after Yes.
            if (MessageBox.Show(Resources.frmeditunitCmdApplyClickMsgboxValue, Resources.frmeditunitCmdApplyClickMsgboxTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes && WriteChanges())
            {
                // What was applied stays applied, so the button no longer cancels.
                cmdCancel.Text = Resources.frmeditunitOk;
            }
        }

        private void cmdCancel_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void cmdRemove_Click(object sender, EventArgs e)
        {
            if (MessageBox.Show(blnClassEdit ? Resources.frmeditunitCmdRemoveMsgboxValue02 : Resources.frmeditunitCmdRemoveMsgboxValue01, Resources.frmeditunitCmdRemoveMsgboxTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes)
            {
                return;
            }
            if (!blnClassEdit)
            {
                // Leaving UnitBeingEdited null with OK tells the caller the system is gone.
                clsCoordination.GetSingleton().RFSystemCollection.Remove(UnitBeingEdited);
                UnitBeingEdited = null;
                DialogResult = DialogResult.OK;
                Close();
                return;
            }
            // Only user models reach here, since Remove is enabled only for them; a model without
            // a file is just dropped from the catalogue.
            if (!string.IsNullOrEmpty(SelectedModel.UDM_FileName) && File.Exists(SelectedModel.UDM_FileName))
            {
                File.Delete(SelectedModel.UDM_FileName);
            }
            Program.PresetModels.Remove(SelectedModel);
            blnLoading = true;
            // With the removed model gone, the first remaining model is selected and shown.
            Fill_cboModel(null);
            blnLoading = false;
            Enable_Buttons();
        }

        private void frmEditUnit_FormClosing(object sender, FormClosingEventArgs e)
        {
            // A box left with a refused value must not keep the dialog from closing.
            e.Cancel = false;
        }

        private void mnuCopy_Click(object sender, EventArgs e)
        {
            // Selected rows are put in grid order, because SelectedRows follows the order of
            // selection; with no selection every row is copied.
            var Rows = dgvPresets.SelectedRows.Count > 0 ? dgvPresets.SelectedRows.Cast<DataGridViewRow>().OrderBy(r => r.Index) : dgvPresets.Rows.Cast<DataGridViewRow>();
            // One line per row with a tab between channel and frequency, the form mnuPaste reads
            // back.
            string Text = string.Join(Environment.NewLine, Rows.Where(r => !r.IsNewRow).Select(r => string.Format("{0}\t{1}", r.Cells[colChannel.Index].Value, r.Cells[colFreq.Index].Value)));
            if (Text.Length == 0)
            {
                return;
            }
            try
            {
                // SetText throws ExternalException when the clipboard cannot be opened; the user
                // gets a warning instead.
                Clipboard.SetText(Text);
            }
            catch (ExternalException ex)
            {
                MessageBox.Show(ex.Message, Resources.frmeditunitMnuCopyMsgBoxTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
        }

        /// <summary>
        /// Adds one preset per clipboard line: "channel TAB frequency", "channel, frequency" or a
        /// frequency alone.
        /// </summary>
        private void mnuPaste_Click(object sender, EventArgs e)
        {
            var Rows = new List<string[]>();
            // Splitting on both \r and \n and dropping empty entries handles CRLF endings and
            // blank lines.
            foreach (string Line in Clipboard.GetText().Split(new[] { '\r', '\n' }, StringSplitOptions.RemoveEmptyEntries))
            {
                // Example: "Ch1\t470.25" gives channel Ch1, "470.25" alone gives an empty channel,
                // and "A,B,470" gives channel A with 470, ignoring the middle field.
                string[] Fields = Line.Split(new[] { '\t', ',' });
                string Channel = Fields.Length > 1 ? Fields[0].Trim() : string.Empty;
                string Freq = Fields[Fields.Length - 1].Trim();
                // Every line is checked before any row is added, so one bad line adds nothing.
                // Duplicates and range are not checked here; ReadPresets refuses them at save.
                if (!decimal.TryParse(Freq, out decimal Value) || Value <= 0)
                {
                    MessageBox.Show(Resources.frmeditunitDgvPresetsMsgboxValue01, Resources.frmeditunitMnuPaste, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    return;
                }
                Rows.Add(new[] { Channel, Freq });
            }
            foreach (string[] Row in Rows)
            {
                // The frequency goes in as the trimmed text from the clipboard.
                dgvPresets.Rows.Add(Row[0], Row[1]);
            }
        }
    }
}
