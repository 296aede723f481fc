/*
 * Keeps six show and customer text fields behind setters that all go through SetField, which marks
 * the object Dirty and notifies listeners only when a value really changes. Saving and loading are
 * custom: GetObjectData writes the fields with either the "_" or the "mvar" prefix, chosen by the
 * coordination singleton's SaveAsVer4 flag, and the serialization constructor accepts either
 * prefix. ShowEditForm edits the same object in place, so its edits raise the usual change events.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Runtime.Serialization;
using System.Windows.Forms;

namespace DRALAVIA
{
    /// <summary>
    /// The show and customer header of a coordination, printed in the reports and bound by name to
    /// the Show Info tab. Each change raises PropertyChanged twice: with the property's name, for
    /// the bound controls, and as "Customer.&lt;property&gt;", for the main window.
    /// </summary>
    [Serializable]
    public class clsCustomer : INotifyPropertyChanged, ISerializable
    {
        private string _ShowName;
        private string _CompanyName;
        private string _ContactName;
        private string _PhoneNumber;
        private string _EmailAddress;
        private string _ShowNotes;

        public event PropertyChangedEventHandler PropertyChanged;

        /// <summary>
        /// Only SetField sets this; nothing here clears it. Browsable(false) keeps it out of the
        /// property grid in ShowEditForm.
        /// </summary>
        [Browsable(false)]
        public bool Dirty { get; set; }

        public clsCustomer()
        {
            // A new customer starts with the untitled show name; every other field stays null
            // until set.
            _ShowName = Properties.Resources.clscustomerShowUntitled;
        }

        /// <summary>
        /// Reads the current names and the "mvar" names of older data files; a missing name
        /// leaves the field empty.
        /// </summary>
        protected clsCustomer(SerializationInfo info, StreamingContext context)
        {
            // SerializationInfo.GetValue throws for an absent name, so all entries are copied into
            // a dictionary first and looked up by name.
            var values = new Dictionary<string, object>();
            foreach (SerializationEntry entry in info)
            {
                values[entry.Name] = entry.Value;
            }
            // The "_" name wins over the "mvar" name. For example, a file holding only
            // mvarShowName yields that value. A stored null comes back from Convert.ToString as an
            // empty string.
            string Read(string name) =>
                values.TryGetValue("_" + name, out object v) || values.TryGetValue("mvar" + name, out v) ? Convert.ToString(v) : null;

            _ShowName = Read(nameof(ShowName));
            _CompanyName = Read(nameof(CompanyName));
            _ContactName = Read(nameof(ContactName));
            _PhoneNumber = Read(nameof(PhoneNumber));
            _EmailAddress = Read(nameof(EmailAddress));
            _ShowNotes = Read(nameof(ShowNotes));
        }

        public void GetObjectData(SerializationInfo info, StreamingContext context)
        {
            string prefix = "_";
            // The prefix is read from the singleton at save time, so SaveAsVer4 must be set before
            // serializing starts.
            if (clsCoordination.GetSingleton().SaveAsVer4)
            {
                // The older program's type and field names.
                info.AssemblyName = "Intermodulation%20Analysis%20.Net%2C%20Version%3D4.8.8.0%2C%20Culture%3Dneutral%2C%20PublicKeyToken%3Dnull";
                info.FullTypeName = "DRALAVIA.clsCustomer";
                prefix = "mvar";
                // These two values are written only in the "mvar" format: an empty fax number and
                // the coordination's test color.
                info.AddValue("mvarFaxNumber", string.Empty);
                info.AddValue("mvarTestColor", clsCoordination.GetSingleton().TestColorCarrier);
            }
            // These are the same six names the constructor reads, so a file written with either
            // prefix loads back.
            info.AddValue(prefix + nameof(ShowName), _ShowName);
            info.AddValue(prefix + nameof(CompanyName), _CompanyName);
            info.AddValue(prefix + nameof(ContactName), _ContactName);
            info.AddValue(prefix + nameof(PhoneNumber), _PhoneNumber);
            info.AddValue(prefix + nameof(EmailAddress), _EmailAddress);
            info.AddValue(prefix + nameof(ShowNotes), _ShowNotes);
        }

        public string ShowName { get { return _ShowName; } set { SetField(ref _ShowName, value, nameof(ShowName)); } }
        public string CompanyName { get { return _CompanyName; } set { SetField(ref _CompanyName, value, nameof(CompanyName)); } }
        public string ContactName { get { return _ContactName; } set { SetField(ref _ContactName, value, nameof(ContactName)); } }
        public string PhoneNumber { get { return _PhoneNumber; } set { SetField(ref _PhoneNumber, value, nameof(PhoneNumber)); } }
        public string EmailAddress { get { return _EmailAddress; } set { SetField(ref _EmailAddress, value, nameof(EmailAddress)); } }
        public string ShowNotes { get { return _ShowNotes; } set { SetField(ref _ShowNotes, value, nameof(ShowNotes)); } }

        private void SetField(ref string field, string value, string name)
        {
            // Ordinal string equality: assigning the same text raises no events and leaves Dirty
            // unchanged.
            if (field != value)
            {
                field = value;
                Dirty = true;
                PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(name));
                // The bound controls are notified first, then listeners that watch the prefixed
                // name.
                PropertyChanged?.Invoke(this, new PropertyChangedEventArgs("Customer." + name));
            }
        }

        /// <summary>
        /// Edits the show information in a property grid; changes apply as they are made.
        /// </summary>
        public void ShowEditForm()
        {
            using (var frm = new Form
            {
                Text = ShowName,
                StartPosition = FormStartPosition.CenterParent,
                Width = 420,
                Height = 360,
                MinimizeBox = false,
                MaximizeBox = false,
                ShowInTaskbar = false
            })
            {
                // The grid writes through the public setters, so each edit runs SetField while the
                // dialog is open. No cancel exists, because a change applies as soon as it is
                // made.
                frm.Controls.Add(new PropertyGrid { SelectedObject = this, Dock = DockStyle.Fill, ToolbarVisible = false });
                frm.ShowDialog();
            }
        }
    }
}
