/*
 * Holds one radio system's model data, frequency and presets, and serializes it in one of two
 * layouts. The current layout keys decimals by field name, and a legacy layout stores integers
 * scaled by 10000; the coordination singleton's SaveAsVer4 flag picks which one is written. The
 * deserializing constructor reads either layout, preferring each current key and falling back to
 * the legacy name. Most setters truncate text to lengths held on clsCoordination, raise
 * PropertyChanged and set Dirty. Several getters swap a zero or empty value for a default from the
 * singleton or settings. Presets are filled from index 1, leaving slot 0 at its default.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.Serialization;
using System.Reflection;
using DevExpress.XtraEditors;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace DRALAVIA
{
    /// <summary>
    /// Implements ISerializable so the stored layout is written by hand; the formatter calls the
    /// private constructor below on load.
    /// </summary>
    [Serializable()]
    internal class clsSystem : GlobalizedObject, System.Runtime.Serialization.ISerializable, INotifyPropertyChanged
    {

        #region ---Members---------------------------
        /// <summary>
        /// Bit values with NORMAL as zero, so statuses can be combined; each Description holds the
        /// name of a resource string (nameof yields the identifier), not the text itself.
        /// </summary>
        [Flags()]
        public enum CoordStatus
        {
            [Description(nameof(Properties.Resources.clsSystemStatusStringNormal))]
            NORMAL = 0b00,
            [Description(nameof(Properties.Resources.clsSystemStatusStringFrequencyChanged))]
            CHANGED = 0b01,
            [Description(nameof(Properties.Resources.clsSystemStatusStringNotCoordinated))]
            NOT_COORDINATED = 0b10,
            [Description(nameof(Properties.Resources.clsSystemStatusStringManuallyAccepted))]
            MANUALLY_ACCEPTED = 0b100
        }
        /// <summary>
        /// Current frequency; SetPresetActive and Increment_Freq_by_Offset write it directly and
        /// skip the Freq setter's side effects.
        /// </summary>
        private decimal _Freq { get; set; }
        private string _Make;
        private string _Model;
        private string _Range;
        /// <summary>
        /// Zero means no bandwidth stored, and the Bandwidth getter then returns the UHF or VHF
        /// default.
        /// </summary>
        private decimal _Bandwidth { get; set; }
        private string _Name;
        private string _Zone;
        private string _Assignment;
        private string _Channel;
        /// <summary>
        /// For _IM3 through _IM7, zero makes the matching getter return the band default, and a
        /// negative value is shown as disabled by the IMxString properties.
        /// </summary>
        private decimal _IM3;
        private decimal _IM3tx3;
        private decimal _IM5;
        private decimal _IM7;
        private decimal _UpperRangeLimit;
        private decimal _LowerRangeLimit;
        /// <summary>
        /// Zero makes FreqStep fall back to the application setting.
        /// </summary>
        private decimal _FreqStep;
        /// <summary>
        /// INHERIT is read by isLocked as not locked.
        /// </summary>
        private LockStatus _LockStatus = LockStatus.INHERIT;
        /// <summary>
        /// Preset slots are filled from index 1 upward, so GetUpperBound(0) equals the number of
        /// presets while slot 0 keeps default values.
        /// </summary>
        private clsSystem.freqpreset_decimal[] _ArrayOfPresets;
        /// <summary>
        /// Active preset slot; PresetFreq and PresetChannel use it when given an index of zero or
        /// less.
        /// </summary>
        private int _PresetIndex;
        /// <summary>
        /// Kept as a packed ARGB integer so it serializes as a plain int; zero gives a color whose
        /// components are all zero.
        /// </summary>
        private int _Color;
        /// <summary>
        /// GUIDs are kept as strings, and null or empty means unset; ModelID and ContactID treat
        /// that case differently.
        /// </summary>
        private string _ModelId;
        private string _ContactGuid;
        private CoordStatus _Status = CoordStatus.NORMAL;
        /// <summary>
        /// Serialized under _BasicEdition or mvarBasicEdition; as an auto-property it raises no
        /// change notification.
        /// </summary>
        public bool IsBasicEdition { get; set; }
        /// <summary>
        /// _Candidate and _PreBuilt are in neither serialized layout, so they are false on every
        /// loaded object; only CopyTo carries them over.
        /// </summary>
        private bool _Candidate;
        private bool _isLinear;
        private bool _isRadcom;
        private bool _PreBuilt;
        /// <summary>
        /// The UDM properties are neither serialized nor copied by CopyTo.
        /// </summary>
        internal bool UDM_Modified { get; set; }
        internal string UDM_FileName { get; set; }
        /// <summary>
        /// Not serialized. During load only the isLinear and Status setters used by the constructor
        /// can set it, when the stored value differs from the default.
        /// </summary>
        internal bool Dirty { get; set; }

        #endregion

        /// <summary>
        /// Runs before GetObjectData. Reading ModelID creates a GUID when none is stored, so both
        /// layouts write a non-empty model id.
        /// </summary>
        [System.Runtime.Serialization.OnSerializing]
        void Serializing(System.Runtime.Serialization.StreamingContext context)
        {
            _ModelId = ModelID.ToString();
        }
        #region ---CTOR, De-Serialization, Serialization---

        /// <summary>
        /// Leaves every field at its default; getters then supply fallbacks such as Generic for
        /// Model and band defaults for zero IM values.
        /// </summary>
        internal clsSystem()
        {
        }
        private clsSystem(SerializationInfo info, StreamingContext context)
        {
            // Key names are gathered first because SerializationInfo offers no lookup that tests
            // for a key without throwing.
            var names = new List<string>();

            System.Runtime.Serialization.SerializationInfoEnumerator Infoenumerator = info.GetEnumerator();
            while (Infoenumerator.MoveNext())
            {
                names.Add(Infoenumerator.Name);
            }

            // Each required value is read under its current key when present, otherwise under its
            // legacy key; if neither exists, the Get call throws SerializationException.
            _Make = names.Contains("_Make")
                        ? info.GetString("_Make")
                        : info.GetString("mvarMake");
            _Model = names.Contains("_Model")
                        ? info.GetString("_Model")
                        : info.GetString("mvarBaseModel");
            _Range = names.Contains("_Range")
                        ? info.GetString("_Range")
                        : info.GetString("mvarRange");
            // Legacy values are integers scaled by 10000, so a stored 5425000 reads back as 542.5.
            _Freq = names.Contains("_Freq")
                        ? info.GetDecimal("_Freq")
                        : Convert.ToDecimal(info.GetInt32("mvarFreq") / 10000d);
            _Bandwidth = names.Contains("_Bandwidth")
                        ? info.GetDecimal("_Bandwidth")
                        : Convert.ToDecimal(info.GetInt32("mvarBandwidth") / 10000d);
            _IM3 = names.Contains("_IM3")
                        ? info.GetDecimal("_IM3")
                        : Convert.ToDecimal(info.GetInt32("mvarIM3") / 10000d);
            _IM3tx3 = names.Contains("_IM3tx3")
                        ? info.GetDecimal("_IM3tx3")
                        : Convert.ToDecimal(info.GetInt32("mvarIM3tx3") / 10000d);
            _IM5 = names.Contains("_IM5")
                        ? info.GetDecimal("_IM5")
                        : Convert.ToDecimal(info.GetInt32("mvarIM5") / 10000d);
            _IM7 = names.Contains("_IM7")
                        ? info.GetDecimal("_IM7")
                        : Convert.ToDecimal(info.GetInt32("mvarIM7") / 10000d);
            _UpperRangeLimit = names.Contains("_UpperRangeLimit")
                        ? info.GetDecimal("_UpperRangeLimit")
                        : Convert.ToDecimal(info.GetInt32("mvarUpperRangeLimit") / 10000d);
            _LowerRangeLimit = names.Contains("_LowerRangeLimit")
                        ? info.GetDecimal("_LowerRangeLimit")
                        : Convert.ToDecimal(info.GetInt32("mvarLowerRangeLimit") / 10000d);
            _FreqStep = names.Contains("_FreqStep")
                        ? info.GetDecimal("_FreqStep")
                        : Convert.ToDecimal(info.GetInt32("mvarFreqStep") / 10000d);
            _Name = names.Contains("_Name")
                        ? info.GetString("_Name")
                        : info.GetString("mvarsName");
            _Zone = names.Contains("_Zone")
                        ? info.GetString("_Zone")
                        : info.GetString("mvarZone");
            _Assignment = names.Contains("_Assignment")
                             ? info.GetString("_Assignment")
                             : info.GetString("mvarAssignment");
            _Channel = names.Contains("_Channel")
                             ? info.GetString("_Channel")
                             : info.GetString("mvarChannel");
            IsBasicEdition = names.Contains("_BasicEdition")
                             ? info.GetBoolean("_BasicEdition")
                             : info.GetBoolean("mvarBasicEdition");
            // The optional values below are read only when their key is present; otherwise the
            // field keeps its default.
            if (names.Contains("_PresetIndex"))
            {
                _PresetIndex = info.GetInt16("_PresetIndex");
            }
            else if (names.Contains("marrayPresetIndex"))
            {
                _PresetIndex = info.GetInt16("marrayPresetIndex");
            }
            if (names.Contains("_Color"))
            {
                _Color = info.GetInt32("_Color");
            }
            if (names.Contains("_isLinear"))
            {
                // Goes through the isLinear setter, so a stored true also raises PropertyChanged
                // and sets Dirty; the Status setter below behaves the same for a non-NORMAL value.
                this.isLinear = info.GetBoolean("_isLinear");
            }
            if (names.Contains("_isRadcom"))
            {
                _isRadcom = info.GetBoolean("_isRadcom");
            }
            if (names.Contains("_Status"))
            {
                Status = (CoordStatus)info.GetInt32("_Status");
            }
            if (names.Contains("_LockStatus"))
            {
                _LockStatus = (LockStatus)info.GetInt32("_LockStatus");
            }

            // Handled after _LockStatus, so when a stream carries both keys the boolean wins. True
            // maps to LOCKED and false to UNLOCKED, never to INHERIT.
            if (names.Contains("_isLocked"))
            {
                // Conversion code....
                // Preserves old lock state....
                //
                if (info.GetBoolean("_isLocked"))
                {
                    _LockStatus = LockStatus.LOCKED;
                }
                else
                {
                    _LockStatus = LockStatus.UNLOCKED;
                }
            }


            // _Guid is preferred over _ModelId. When neither is present _ModelId stays null, and
            // ModelID generates a fresh GUID on its next read.
            if (names.Contains("_Guid"))
            {
                _ModelId = info.GetString("_Guid");
            }
            else if (names.Contains("_ModelId"))
            {
                _ModelId = info.GetString("_ModelId");
            }

            if (names.Contains("_ContactGuid"))
            {
                _ContactGuid = info.GetString("_ContactGuid");
            }

            // Current streams hold the decimal preset array directly; legacy streams hold scaled
            // integer presets that are converted slot by slot.
            if (names.Contains("_ArrayOfPresets"))
            {
                var obj = info.GetValue("_ArrayOfPresets", typeof(Array));
                this._ArrayOfPresets = (DRALAVIA.clsSystem.freqpreset_decimal[])obj;
            }
            else
            {
                if (names.Contains("marrayPreset"))
                {
                    var obj = info.GetValue("marrayPreset", typeof(Array));
                    var _array = (DRALAVIA.clsSystem.freqpreset[])obj;
                    if (_array != null)
                    {
                        // The new array has the legacy array's length, and the loop starts at 1,
                        // so slot 0 stays default as in every other preset array.
                        this._ArrayOfPresets = new freqpreset_decimal[_array.GetUpperBound(0) + 1];
                        for (int i = 1;i <= _array.GetUpperBound(0);i++)
                        {
                            this._ArrayOfPresets[i]._PresetChannel = _array[i].mvarPresetChannel;
                            this._ArrayOfPresets[i]._PresetFreq = Convert.ToDecimal(_array[i].mvarPresetFreq / 10000d);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// The SaveAsVer4 flag on the coordination singleton selects the layout for every system
        /// written while it is set.
        /// </summary>
        void System.Runtime.Serialization.ISerializable.GetObjectData(SerializationInfo info, StreamingContext context)
        {
            if (clsCoordination.GetSingleton().SaveAsVer4)
            {
                SaveAsV4(info);
            }
            else
            {
                this.ISerializable_GetObjectData(info);
            }
        }
        /// <summary>
        /// Writes the current layout, with decimals and enums as they are and the preset array as
        /// one value. _LockStatus, _ContactGuid, _isLinear and _isRadcom appear only in this
        /// layout.
        /// </summary>
        private void ISerializable_GetObjectData(SerializationInfo info)
        {
            info.AddValue("_Make", _Make);
            info.AddValue("_Model", _Model);
            info.AddValue("_Range", _Range);
            info.AddValue("_Freq", _Freq);
            info.AddValue("_Bandwidth", _Bandwidth);
            info.AddValue("_Name", _Name);
            info.AddValue("_Zone", _Zone);
            info.AddValue("_Assignment", _Assignment);
            info.AddValue("_Channel", _Channel);
            info.AddValue("_IM3", _IM3);
            info.AddValue("_IM3tx3", _IM3tx3);
            info.AddValue("_IM5", _IM5);
            info.AddValue("_IM7", _IM7);
            info.AddValue("_UpperRangeLimit", _UpperRangeLimit);
            info.AddValue("_LowerRangeLimit", _LowerRangeLimit);
            info.AddValue("_FreqStep", _FreqStep);
            info.AddValue("_PresetIndex", _PresetIndex);
            info.AddValue("_BasicEdition", IsBasicEdition);
            info.AddValue("_Color", _Color);
            info.AddValue("_ModelId", _ModelId);
            info.AddValue("_Status", Status);
            info.AddValue("_ContactGuid", _ContactGuid);
            info.AddValue("_ArrayOfPresets", _ArrayOfPresets);
            info.AddValue("_LockStatus", _LockStatus);
            info.AddValue("_isLinear", _isLinear);
            info.AddValue("_isRadcom", _isRadcom);
        }

        #region SaveAsV4 for backwards compatibility

        /// <summary>
        /// Writes the legacy layout that the constructor reads back through its mvar fallbacks.
        /// Decimals are multiplied by 10000 and rounded to int, so 542.12346 becomes 5421235 and
        /// later reads as 542.1235.
        /// </summary>
        private void SaveAsV4(SerializationInfo info)
        {
            // Setting AssemblyName and FullTypeName changes the type identity recorded in the
            // stream for this object.
            info.AssemblyName = "Intermodulation%20Analysis%20.Net%2C%20Version%3D4.8.8.0%2C%20Culture%3Dneutral%2C%20PublicKeyToken%3Dnull";
            info.FullTypeName = "DRALAVIA.clsSystem";
            info.AddValue("mvarMake", _Make);
            info.AddValue("mvarBaseModel", _Model);
            info.AddValue("mvarRange", _Range);
            info.AddValue("mvarFreq", Convert.ToInt32(this._Freq * 10000m));
            info.AddValue("mvarBandwidth", Convert.ToInt32(this._Bandwidth * 10000m));
            info.AddValue("mvarsName", _Name);
            info.AddValue("mvarZone", _Zone);
            info.AddValue("mvarAssignment", _Assignment);
            info.AddValue("mvarChannel", _Channel);
            info.AddValue("mvarIM3", Convert.ToInt32(_IM3 * 10000m));
            info.AddValue("mvarIM3tx3", Convert.ToInt32(_IM3tx3 * 10000m));
            info.AddValue("mvarIM5", Convert.ToInt32(_IM5 * 10000m));
            info.AddValue("mvarIM7", Convert.ToInt32(_IM7 * 10000m));
            info.AddValue("mvarUpperRangeLimit", Convert.ToInt32(_UpperRangeLimit * 10000m));
            info.AddValue("mvarLowerRangeLimit", Convert.ToInt32(_LowerRangeLimit * 10000m));
            info.AddValue("mvarFreqStep", Convert.ToInt32(_FreqStep * 10000m));
            // The legacy layout carries these two keys with fixed zero values; the constructor
            // never reads them.
            info.AddValue("mvarXtal_Offset", 0);
            info.AddValue("mvarXtal_Multiplier", 0);

            // Stays null when there are no presets, and null is written as is; otherwise each slot
            // from 1 is scaled into the integer struct.
            DRALAVIA.clsSystem.freqpreset[] presetarray = null;
            if (_ArrayOfPresets != null)
            {
                presetarray = new freqpreset[_ArrayOfPresets.GetUpperBound(0) + 1];
                for (int i = 1;i <= _ArrayOfPresets.GetUpperBound(0);i++)
                {
                    presetarray[i].mvarPresetChannel = _ArrayOfPresets[i]._PresetChannel;
                    presetarray[i].mvarPresetFreq = Convert.ToInt32(_ArrayOfPresets[i]._PresetFreq * 10000m);
                }
            }
            info.AddValue("marrayPreset", presetarray);
            // Always written as 0, so reading a legacy stream back sets _PresetIndex to 0.
            info.AddValue("marrayPresetIndex", 0);

            info.AddValue("mvarBasicEdition", IsBasicEdition);
            // Color and status keep their current key names here; the model id goes under _Guid,
            // which the constructor checks first.
            info.AddValue("_Color", _Color);
            info.AddValue("_Guid", _ModelId);
            info.AddValue("_Status", (int)Status);
        }
        #endregion

        #endregion

        #region ---NotifyPropertyHandler---
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        /// <summary>
        /// Called by most setters with the property name; the null check skips the call when
        /// nothing is subscribed.
        /// </summary>
        protected void OnPropertyChanged(string name)
        {
            if (this.PropertyChanged != null)
            {
                this.PropertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(name));
            }
        }
        #endregion

        #region ---Comparison routine---------------
        /// <summary>
        /// Writes the fields below straight onto Destination and returns it. Destination therefore
        /// raises no PropertyChanged, the coordination range is not extended, and Dirty is copied
        /// rather than set. _PresetIndex and the UDM properties are not copied.
        /// </summary>
        public clsSystem CopyTo(clsSystem Destination)
        {
            Destination._Assignment = _Assignment;
            Destination.IsBasicEdition = IsBasicEdition;
            Destination._Candidate = _Candidate;
            Destination._Channel = _Channel;
            Destination._Color = _Color;
            Destination.Dirty = Dirty;
            Destination._FreqStep = _FreqStep;
            Destination._IM3 = _IM3;
            Destination._IM3tx3 = _IM3tx3;
            Destination._IM5 = _IM5;
            Destination._IM7 = _IM7;
            Destination._LowerRangeLimit = _LowerRangeLimit;
            Destination._Make = _Make;
            Destination._Model = _Model;
            Destination._ModelId = _ModelId;
            Destination._Bandwidth = _Bandwidth;
            Destination._Freq = _Freq;
            Destination._PreBuilt = _PreBuilt;
            // Assigns the array reference, so source and destination share one preset array until
            // either replaces it.
            Destination._ArrayOfPresets = _ArrayOfPresets;
            Destination._Range = _Range;
            Destination._Name = _Name;
            Destination._UpperRangeLimit = _UpperRangeLimit;
            Destination._Zone = _Zone;
            Destination._Status = this._Status;
            Destination._ContactGuid = _ContactGuid;
            Destination._LockStatus = this._LockStatus;
            Destination._isRadcom = _isRadcom;
            Destination._isLinear = _isLinear;
            return Destination;
        }
        /// <summary>
        /// Builds a fresh object and fills it through CopyTo, so the clone shares the preset array
        /// and carries the source's Dirty value.
        /// </summary>
        public clsSystem Clone()
        {
            clsSystem Destination = new clsSystem();
            return CopyTo(Destination);
        }
        #endregion

        #region ---Specific routines----------
        /// <summary>
        /// A one-slot array has upper bound 0, so PresetCount becomes 0 and the preset loops, which
        /// start at 1, do nothing.
        /// </summary>
        internal void PresetChannels_Clear()
        {
            _ArrayOfPresets = new freqpreset_decimal[1];
        }
        /// <summary>
        /// Adds offset straight to the backing field. Unlike the Freq setter, it raises no
        /// PropertyChanged, leaves Dirty alone and does not extend the coordination range; 542.5
        /// with the default offset gives 542.5001.
        /// </summary>
        internal decimal Increment_Freq_by_Offset(decimal offset = 0.0001m)
        { // Do not use Inc() as this may result in rounding errors.....
            _Freq += offset;
            return Freq;
        }

        #endregion

        #region ---Public methods------------
        /// <summary>
        /// Builds a new array the size of PresetsArray and copies slots from 1. Each channel is cut
        /// to ChannelLength before spaces are trimmed. A null channel leaves that slot's channel
        /// null, but its frequency is still copied.
        /// </summary>
        internal void LoadPresets(DRALAVIA.udtPresets[] PresetsArray)
        {
            int ChannelLenText = clsCoordination.ChannelLength;
            _ArrayOfPresets = new freqpreset_decimal[PresetsArray.GetUpperBound(0) + 1];

            for (int i = 1;i <= PresetsArray.GetUpperBound(0); i++)
            {
                if (PresetsArray[i].Ch != null)
                {
                    if (PresetsArray[i].Ch.Length > ChannelLenText)
                    {
                        _ArrayOfPresets[i]._PresetChannel = PresetsArray[i].Ch.Substring(0, ChannelLenText).Trim(' ');
                    }
                    else
                    {
                        _ArrayOfPresets[i]._PresetChannel = PresetsArray[i].Ch.Trim(' ');
                    }
                }
                _ArrayOfPresets[i]._PresetFreq = PresetsArray[i].Freq;
            }
            _PresetIndex = 1; // Set to first one loaded.
            Dirty = true;
        }
        /// <summary>
        /// Indices outside the array are ignored without notice, while slot 0 passes because the
        /// lower bound is 0. Frequency and channel go to backing fields, so neither PropertyChanged
        /// nor Dirty follows.
        /// </summary>
        internal void SetPresetActive(int PresetIndex)
        {
            if ((PresetIndex >= _ArrayOfPresets.GetLowerBound(0)) && (PresetIndex <= _ArrayOfPresets.GetUpperBound(0)))
            {
                _PresetIndex = PresetIndex;
                _Freq = _ArrayOfPresets[PresetIndex]._PresetFreq;
                _Channel = _ArrayOfPresets[PresetIndex]._PresetChannel;
            }
        }

        /// <summary>
        /// Adds the contact to the shared collection when absent, then stores only its ID; the
        /// ContactID setter raises the change and sets Dirty.
        /// </summary>
        public void SetContact(DRALAVIA.clsContact ContactObject)
        {
            if (!clsCoordination.GetSingleton().ContactCollection.Contains(ContactObject))
            {
                clsCoordination.GetSingleton().ContactCollection.Add(ContactObject);
            }
            ContactID = ContactObject.ContactID;
        }

        #endregion

        #region ---Properties-----------------------

        /// <summary>
        /// A real change also passes the new value to ExtendCoordinationRange on the coordination
        /// singleton, before PropertyChanged and Dirty.
        /// </summary>
        [GlobalizedCategory("InstanceDefinition")]
        public decimal Freq
        {
            get
            {
                return _Freq;
            }
            set
            {
                if (_Freq != value)
                {
                    _Freq = value;
                    clsCoordination.GetSingleton().ExtendCoordinationRange(Freq);
                    OnPropertyChanged(nameof(Freq));
                    this.Dirty = true;
                }
            }
        }
        /// <summary>
        /// Stored as a string, and null or empty reads as Guid.Empty. The setter compares string
        /// forms, so assigning Guid.Empty over a null value still counts as a change.
        /// </summary>
        public Guid ContactID
        {
            get
            {
                if ((_ContactGuid != null ? _ContactGuid.Length : 0) != 0)
                {
                    return new Guid(_ContactGuid);
                }
                return Guid.Empty;
            }
            set
            {
                if (value.ToString() != _ContactGuid)
                {
                    _ContactGuid = value.ToString();
                    OnPropertyChanged(nameof(ContactID));
                    this.Dirty = true;
                }
            }
        }
        /// <summary>
        /// A read with no model stored writes Generic into the field, so the first read fills
        /// _Model. The setter compares before truncating to ModelLength, so each assignment of an
        /// overlong value counts as a change even when its truncation matches.
        /// </summary>
        [GlobalizedCategory("ModelDefinition")]
        public string Model
        {
            get
            {
                if ((_Model != null ? _Model.Length : 0) == 0)
                {
                    _Model = "Generic";
                }
                return _Model;
            }
            set
            {
                if (value != _Model)
                {
                    if (value.Length > clsCoordination.ModelLength)
                    {
                        _Model = value.Substring(0, clsCoordination.ModelLength);
                    }
                    else
                    {
                        _Model = value;
                    }
                    OnPropertyChanged(nameof(Model));
                    this.Dirty = true;
                }
            }
        }
        /// <summary>
        /// Same compare-then-truncate order as Model, using MakeLength; unlike Model, an unset make
        /// reads as null.
        /// </summary>
        [GlobalizedCategory("ModelDefinition")]
        public string Make
        {
            get { return _Make; }
            set
            {
                if (value != _Make)
                {
                    if (value.Length > clsCoordination.MakeLength)
                    {
                        _Make = value.Substring(0, clsCoordination.MakeLength);
                    }
                    else
                    {
                        _Make = value;
                    }
                    OnPropertyChanged(nameof(Make));
                    this.Dirty = true;
                }
            }
        }
        /// <summary>
        /// Same pattern using RangeLength; Model_and_Range_Text treats a range of a single space as
        /// Generic.
        /// </summary>
        [GlobalizedCategory("ModelDefinition")]
        public string Range
        {
            get { return _Range; }
            set
            {
                if (value != _Range)
                {
                    if (value.Length > clsCoordination.RangeLength)
                    {
                        _Range = value.Substring(0, clsCoordination.RangeLength);
                    }
                    else
                    {
                        _Range = value;
                    }
                    OnPropertyChanged(nameof(Range));
                    this.Dirty = true;
                }
            }
        }
        /// <summary>
        /// A stored zero means use the band default: the UHF or VHF IMD3 value from the
        /// coordination singleton, chosen by isUHF. Negative values are returned as stored.
        /// </summary>
        [GlobalizedCategory("ModelDefinition")]
        public decimal IM3
        {
            get
            {
                if (_IM3 == 0)
                {
                    return this.isUHF ? clsCoordination.GetSingleton().UHFIMD3 : clsCoordination.GetSingleton().VHFIMD3;
                }
                else
                {
                    return _IM3;
                }
            }
            set
            {
                if (value != _IM3)
                {
                    _IM3 = value;
                    OnPropertyChanged(nameof(IM3));
                    this.Dirty = true;
                }
            }
        }
        /// <summary>
        /// Same zero-means-default rule as IM3, using the singleton's IMD3tx3 values.
        /// </summary>
        [GlobalizedCategory("ModelDefinition")]
        public decimal IM3tx3
        {
            get
            {
                if (_IM3tx3 == 0)
                {
                    return this.isUHF ? clsCoordination.GetSingleton().UHFIMD3tx3 : clsCoordination.GetSingleton().VHFIMD3tx3;
                }
                else
                {
                    return _IM3tx3;
                }
            }
            set
            {
                if (value != _IM3tx3)
                {
                    _IM3tx3 = value;
                    OnPropertyChanged(nameof(IM3tx3));
                    this.Dirty = true;
                }
            }
        }
        /// <summary>
        /// Same zero-means-default rule as IM3, using the IMD5 values.
        /// </summary>
        [GlobalizedCategory("ModelDefinition")]
        public decimal IM5
        {
            get
            {
                if (_IM5 == 0)
                {
                    return this.isUHF ? clsCoordination.GetSingleton().UHFIMD5 : clsCoordination.GetSingleton().VHFIMD5;
                }
                else
                {
                    return _IM5;
                }
            }
            set
            {
                if (value != _IM5)
                {
                    _IM5 = value;
                    OnPropertyChanged(nameof(IM5));
                    this.Dirty = true;
                }
            }
        }
        /// <summary>
        /// Same zero-means-default rule as IM3, using the IMD7 values.
        /// </summary>
        [GlobalizedCategory("ModelDefinition")]
        public decimal IM7
        {
            get
            {
                if (_IM7 == 0)
                {
                    return this.isUHF ? clsCoordination.GetSingleton().UHFIMD7 : clsCoordination.GetSingleton().VHFIMD7;
                }
                else
                {
                    return _IM7;
                }
            }
            set
            {
                if (value != _IM7)
                {
                    _IM7 = value;
                    OnPropertyChanged(nameof(IM7));
                    this.Dirty = true;
                }
            }
        }
        /// <summary>
        /// A stored zero returns FrequencyStep from the application settings, which TunableFreqs
        /// then divides by.
        /// </summary>
        [GlobalizedCategory("ModelDefinition")]
        public decimal FreqStep
        {
            get
            {
                if (_FreqStep == decimal.Zero)
                {
                    return DRALAVIA.Properties.Settings.Default.FrequencyStep;
                }
                else
                {
                    return _FreqStep;
                }
            }
            set
            {
                if (value != _FreqStep)
                {
                    _FreqStep = value;
                    OnPropertyChanged(nameof(FreqStep));
                    Dirty = true;
                }
            }
        }
        /// <summary>
        /// Compares ARGB integers, so a named color and a FromArgb color with the same channels
        /// count as equal.
        /// </summary>
        [GlobalizedCategory("ModelDefinition")]
        public Color Color
        {
            get { return Color.FromArgb(_Color); }
            set
            {
                if (value.ToArgb() != _Color)
                {
                    _Color = value.ToArgb();
                    OnPropertyChanged(nameof(Color));
                    this.Dirty = true;
                }
            }
        }
        /// <summary>
        /// An empty zone reads as a copy of the singleton's active zone name on every read until
        /// one is stored. The setter truncates before comparing, unlike Model, and reads
        /// value.Length first, so value must not be null.
        /// </summary>
        [GlobalizedCategory("InstanceDefinition")]
        public string Zone
        {
            get
            {
                if ((_Zone != null ? _Zone.Length : 0) > 0)
                {
                    return _Zone;
                }
                else
                {
                    return string.Copy(clsCoordination.GetSingleton().ActiveZoneName);
                }
            }
            set
            {
                string newValue;

                if (value.Length > clsCoordination.ZoneLength)
                {
                    newValue = value.Substring(0, clsCoordination.ZoneLength);
                }
                else
                {
                    newValue = value;
                }

                if (newValue != _Zone)
                {
                    _Zone = newValue;
                    OnPropertyChanged(nameof(Zone));
                    this.Dirty = true;
                }
            }
        }
        /// <summary>
        /// Empty reads as clsCoordination.DEFAULTASSIGNMENT; the setter truncates to
        /// AssignmentLength before comparing, as Zone does.
        /// </summary>
        [GlobalizedCategory("InstanceDefinition")]
        public string Assignment
        {
            get
            {
                if ((_Assignment != null ? _Assignment.Length : 0) > 0)
                {
                    return _Assignment;
                }
                else
                {
                    return clsCoordination.DEFAULTASSIGNMENT;
                }
            }
            set
            {
                string newValue;

                if (value.Length > clsCoordination.AssignmentLength)
                {
                    newValue = value.Substring(0, clsCoordination.AssignmentLength);
                }
                else
                {
                    newValue = value;
                }

                if (newValue != _Assignment)
                {
                    _Assignment = newValue;
                    OnPropertyChanged(nameof(Assignment));
                    this.Dirty = true;
                }
            }
        }
        /// <summary>
        /// Both branches return the stored value, so zero comes back as zero instead of a default;
        /// TunableFreqs uses both limits when there are no presets.
        /// </summary>
        [GlobalizedCategory("ModelDefinition")]
        public decimal UpperRangeLimit
        {
            get
            {
                if (_UpperRangeLimit == decimal.Zero)
                {
                    return decimal.Zero;
                }
                else
                {
                    return _UpperRangeLimit;
                }
            }
            set
            {
                if (value != _UpperRangeLimit)
                {
                    _UpperRangeLimit = value;
                    OnPropertyChanged(nameof(UpperRangeLimit));
                    this.Dirty = true;
                }
            }
        }
        [GlobalizedCategory("ModelDefinition")]
        public decimal LowerRangeLimit
        {
            get
            {
                if (_LowerRangeLimit == 0)
                {
                    return decimal.Zero;
                }
                else
                {
                    return _LowerRangeLimit;
                }
            }
            set
            {
                if (value != _LowerRangeLimit)
                {
                    _LowerRangeLimit = value;
                    OnPropertyChanged(nameof(LowerRangeLimit));
                    this.Dirty = true;
                }
            }
        }
        /// <summary>
        /// A stored zero returns the UHF or VHF default bandwidth; BandwidthString tests the raw
        /// field so it can show the default text instead.
        /// </summary>
        [GlobalizedCategory("ModelDefinition")]
        public decimal Bandwidth
        {
            get
            {
                decimal tmpBandwidth = default;

                if (_Bandwidth == 0)
                {
                    return isUHF ? clsCoordination.GetSingleton().UHFBANDWIDTH : clsCoordination.GetSingleton().VHFBANDWIDTH;
                }

                tmpBandwidth = _Bandwidth;

                return tmpBandwidth;
            }
            set
            {
                if (value != _Bandwidth)
                {
                    _Bandwidth = value;
                    OnPropertyChanged(nameof(Bandwidth));
                    this.Dirty = true;
                }
            }
        }
        /// <summary>
        /// Null is ignored and other values are truncated to sNameLength; this setter neither
        /// raises PropertyChanged nor sets Dirty.
        /// </summary>
        [GlobalizedCategory("InstanceDefinition")]
        public string Name
        {
            get { return _Name; }
            set
            {
                if (value != null)
                {
                    if (value.Length > clsCoordination.sNameLength)
                    {
                        _Name = value.Substring(0, clsCoordination.sNameLength);
                    }
                    else
                    {
                        _Name = value;
                    }
                }
            }
        }
        /// <summary>
        /// A combination such as CHANGED | NOT_COORDINATED is stored as is, but StatusString only
        /// names single values.
        /// </summary>
        [GlobalizedCategory("InstanceDefinition")]
        public CoordStatus Status
        {
            get
            {
                return _Status;
            }

            set
            {
                if (value != _Status)
                {
                    this.Dirty = true;
                    _Status = value;
                    OnPropertyChanged(nameof(Status));
                }
            }
        }

        /// <summary>
        /// Serialized as _LockStatus in the current layout only; legacy streams give it through
        /// _isLocked or leave INHERIT.
        /// </summary>
        [GlobalizedCategory("InstanceDefinition")]
        public LockStatus LockStatus
        {
            get
            {
                return _LockStatus;
            }
            set
            {
                if (value != _LockStatus)
                {
                    this.Dirty = true;
                    OnPropertyChanged(nameof(LockStatus));
                    _LockStatus = value;
                }
            }
        }

        /// <summary>
        /// Only LOCKED gives true; INHERIT and any other value give false.
        /// </summary>
        [GlobalizedCategory("InstanceDefinition")]
        public bool isLocked
        {
            get
            {
                bool temp = false;
                if (_LockStatus == LockStatus.INHERIT)
                {
                    temp = false;
                }
                else if (_LockStatus == LockStatus.LOCKED)
                {
                    temp = true;
                }
                else
                {
                    temp = false;
                }
                return temp;
            }
        }

        /// <summary>
        /// Written only in the current layout, so a legacy stream leaves it false.
        /// </summary>
        [GlobalizedCategory("InstanceDefinition")]
        public bool isRadcom
        {
            get
            {
                return _isRadcom;
            }

            set
            {
                if (value != _isRadcom)
                {
                    this.Dirty = true;
                    OnPropertyChanged(nameof(isRadcom));
                    _isRadcom = value;
                }
            }
        }

        #endregion

        #region ---Internal properties----------
        /// <summary>
        /// Exposed as Array; the setter casts back to freqpreset_decimal[], so another array type
        /// throws InvalidCastException. Every assignment raises PropertyChanged and sets Dirty
        /// without comparing.
        /// </summary>
        internal Array Preset_Array
        {
            get { return _ArrayOfPresets; }
            set
            {
                _ArrayOfPresets = (DRALAVIA.clsSystem.freqpreset_decimal[])value;
                OnPropertyChanged(nameof(Preset_Array));
                this.Dirty = true;
            }
        }
        /// <summary>
        /// Not serialized, so it is false after load; CopyTo carries it between objects.
        /// </summary>
        internal bool IsPrebuilt
        {
            get { return _PreBuilt; }
            set
            {
                if (_PreBuilt != value)
                {
                    _PreBuilt = value;
                    OnPropertyChanged("PreBuilt");
                    this.Dirty = true;
                }
            }
        }
        /// <summary>
        /// Null is ignored, and other values are truncated to ChannelLength and announced, but
        /// Dirty is not set.
        /// </summary>
        internal string Channel
        {
            get { return _Channel; }
            set
            {
                if (value != null)
                {
                    if (value.Length > clsCoordination.ChannelLength)
                    {
                        _Channel = value.Substring(0, clsCoordination.ChannelLength);
                    }
                    else
                    {
                        _Channel = value;
                    }
                    OnPropertyChanged(nameof(Channel));
                }
            }
        }
        /// <summary>
        /// A read with no id stored creates a new GUID and keeps it, so the first read fixes the
        /// id; a stored string that is not a GUID makes the Guid constructor throw FormatException.
        /// </summary>
        internal Guid ModelID
        {
            get
            {
                if ((_ModelId != null ? _ModelId.Length : 0) == 0)
                {
                    _ModelId = Guid.NewGuid().ToString();
                }
                return new Guid(_ModelId);
            }
            set
            {
                if (value.ToString() != _ModelId)
                {
                    _ModelId = value.ToString();
                    OnPropertyChanged(nameof(ModelID));
                    this.Dirty = true;
                }
            }
        }
        /// <summary>
        /// Not serialized, so it resets to false on load; CopyTo keeps it.
        /// </summary>
        internal bool isCandidate
        {
            get { return _Candidate; }
            set
            {
                if (value != _Candidate)
                {
                    _Candidate = value;
                    OnPropertyChanged("Candidate");
                    this.Dirty = true;
                }
            }
        }
        /// <summary>
        /// Also set through this setter by the deserializing constructor.
        /// </summary>
        internal bool isLinear
        {
            get { return _isLinear; }
            set
            {
                if (value != _isLinear)
                {
                    _isLinear = value;
                    OnPropertyChanged(nameof(isLinear));
                    this.Dirty = true;
                }
            }
        }
        #endregion

        #region ---Specifically for the Coordination Matrix-----------
        /// <summary>
        /// Matches exact values only, so a combined status such as 0b11 falls to the default branch
        /// and yields an empty string.
        /// </summary>
        internal string StatusString
        {
            get
            {
                switch (Status)
                {
                    case CoordStatus.MANUALLY_ACCEPTED:
                        return Properties.Resources.clsSystemStatusStringManuallyAccepted;
                    case CoordStatus.CHANGED:
                        return Properties.Resources.clsSystemStatusStringFrequencyChanged;
                    case CoordStatus.NORMAL:
                        return Properties.Resources.clsSystemStatusStringNormal;
                    case CoordStatus.NOT_COORDINATED:
                        return Properties.Resources.clsSystemStatusStringNotCoordinated;
                    default:
                        return string.Empty;
                }
            }
        }
        /// <summary>
        /// An index of zero or less means the active preset at _PresetIndex; an index past the
        /// array bounds throws IndexOutOfRangeException.
        /// </summary>
        internal decimal PresetFreq(int Index)
        {
            if (Index <= 0)
            {
                Index = _PresetIndex;
            }

            int Lower = Index;

            int Upper = _ArrayOfPresets.GetUpperBound(0);

            return _ArrayOfPresets[Index]._PresetFreq;
        }
        /// <summary>
        /// Same index rule as PresetFreq, returning the channel text, which is null for a slot
        /// loaded without one.
        /// </summary>
        internal string PresetChannel(int Index)
        {
            if (Index <= 0)
            {
                Index = _PresetIndex;
            }
            
            int Lower = Index;

            int Upper = _ArrayOfPresets.GetUpperBound(0);
            
            return _ArrayOfPresets[Index]._PresetChannel;
        }
        /// <summary>
        /// Built anew on every read, so changes to the returned list do not reach the presets.
        /// </summary>
        internal List<string> PresetChannels
        {
            get
            {
                var list = new List<string>();
                // A model without presets (Generic) may have no array, as PresetCount allows.
                if (_ArrayOfPresets == null)
                {
                    return list;
                }
                var freqpresetdecimal = _ArrayOfPresets.ToList();

                foreach (freqpreset_decimal fpd in freqpresetdecimal)
                {
                    // Slots with no positive frequency are skipped, which always includes slot 0.
                    // For example, 542.5 with channel "A1" gives "542.500, A1".
                    if (fpd._PresetFreq > decimal.Zero)
                    {
                        list.Add(string.Format("{0}, {1}", fpd._PresetFreq.ToString("##0.000##"), fpd._PresetChannel));
                    }
                }


                return list;

            }
        }
        /// <summary>
        /// With no model stored it shows Model, which becomes Generic and fills _Model; otherwise
        /// it shows make, model and range. For 542.5 with Generic and no channel or name, TrimEnd
        /// drops the trailing separators and leaves "542.500, Generic".
        /// </summary>
        internal string System_Text
        {
            get
            {
                string MakeModelstring = (_Model != null ? _Model.Length : 0) == 0 ? Model : Model_and_Range_Text;
                return string.Format("{0}, {1}, {2}, {3}", _Freq.ToString("##0.000##"), MakeModelstring, _Channel, _Name).TrimEnd(',', ' ');
            }
        }
        /// <summary>
        /// Returns just Model when make and model are Generic and range is a single space.
        /// Otherwise it joins make, model and range with spaces and trims, so Make "X", Model "Y "
        /// and Range "" give "X Y".
        /// </summary>
        public string Model_and_Range_Text
        {
            get
            {
                if (Model == "Generic" && Make == "Generic" && Range == " ")
                {
                    return Model;
                }
                return string.Format("{0} {1} {2}", Make, Model.Trim(' '), Range).TrimEnd(',', ' ').Trim(' ');
            }
        }
        /// <summary>
        /// Same Generic test as Model_and_Range_Text, but the range is left out of the joined text.
        /// </summary>
        internal string Model_Text
        {
            get
            {
                if (Model == "Generic" && Make == "Generic" && Range == " ")
                {
                    return Model;
                }
                return string.Format("{0} {1}", Make, Model.Trim(' ')).TrimEnd(',', ' ').Trim(' ');
            }
        }
        /// <summary>
        /// Tests the raw field, so an unset bandwidth shows the default-text resource where
        /// Bandwidth would return the band default; 0.2 formats as "0.200".
        /// </summary>
        internal string BandwidthString
        {
            get
            {
                if (_Bandwidth == decimal.Zero)
                {
                    return (Properties.Resources.clssystemDefaultTextString);
                }
                return Bandwidth.ToString("##0.000##");
            }
        }
        /// <summary>
        /// Uses the frequency when set, where values above 300 count as UHF and exactly 300 does
        /// not. With no frequency it uses the lower range limit, and with neither set it returns
        /// true. So _Freq 0 with lower limit 174 gives false, and _Freq 542.5 gives true.
        /// </summary>
        internal bool isUHF
        {
            get
            {
                if (_Freq == 0)
                {
                    if (_LowerRangeLimit == 0)
                    {
                        return true;
                    }
                    if (_LowerRangeLimit > 300)
                    {
                        return (true);
                    }
                    else
                    {
                        return (false);
                    }
                }
                if (_Freq > 300)
                {
                    return (true);
                }
                else
                {
                    return (false);
                }
            }
        }
        /// <summary>
        /// Zero shows the default-text resource, a negative value shows the disabled-text resource,
        /// and a positive value shows the formatted IM3.
        /// </summary>
        internal string IM3String
        {
            get
            {
                if (_IM3 == 0)
                {
                    return Properties.Resources.clssystemDefaultTextString;
                }
                if (_IM3 < 0)
                {
                    return (Properties.Resources.clssystemDisabledTextString);
                }
                else
                {
                    return IM3.ToString("##0.000##");
                }
            }
        }
        /// <summary>
        /// Same three cases as IM3String, for IM3tx3.
        /// </summary>
        internal string IM3TX3String
        {
            get
            {
                if (_IM3tx3 == 0)
                {
                    return Properties.Resources.clssystemDefaultTextString;
                }
                if (_IM3tx3 < 0)
                {
                    return (Properties.Resources.clssystemDisabledTextString);
                }
                else
                {
                    return IM3tx3.ToString("##0.000##");
                }
            }
        }
        /// <summary>
        /// Same three cases as IM3String, for IM5.
        /// </summary>
        internal string IM5String
        {
            get
            {
                if (_IM5 == 0)
                {
                    return Properties.Resources.clssystemDefaultTextString;
                }
                if (_IM5 < 0)
                {
                    return (Properties.Resources.clssystemDisabledTextString);
                }
                else
                {
                    return IM5.ToString("##0.000##");
                }
            }
        }
        /// <summary>
        /// Same three cases as IM3String, for IM7.
        /// </summary>
        internal string IM7String
        {
            get
            {
                if (_IM7 == 0)
                {
                    return Properties.Resources.clssystemDefaultTextString;
                }
                if (_IM7 < 0)
                {
                    return (Properties.Resources.clssystemDisabledTextString);
                }
                else
                {
                    return IM7.ToString("##0.000##");
                }
            }
        }
        /// <summary>
        /// The upper bound counts the used slots because slot 0 is never filled: a four-slot array
        /// holds three presets. A null array gives 0, and a zero-length array's upper bound of -1
        /// is returned as is.
        /// </summary>
        internal int PresetCount
        {
            get
            {
                try
                {
                    return (_ArrayOfPresets == null) ? 0 : _ArrayOfPresets.GetUpperBound(0);
                }
                catch (Exception)
                {
                    return 0;
                }
            }
        }
        /// <summary>
        /// With presets it returns their count. Otherwise it divides the range by FreqStep and
        /// rounds, so 470 to 608 in steps of 0.025 gives 5520. Results below 1 become 1.
        /// </summary>
        internal int TunableFreqs
        {
            get
            {
                int function_outcome = (PresetCount > 0) ? PresetCount : Convert.ToInt32((UpperRangeLimit - LowerRangeLimit) / FreqStep);

                return function_outcome >= 1 ? function_outcome : 1;
            }
        }
        /// <summary>
        /// Searches from slot 1 by exact decimal equality; the first match wins, and -1 means no
        /// preset has that frequency.
        /// </summary>
        internal int GetPresetIndex(decimal freq)
        {
            for (int index = 1;index <= _ArrayOfPresets.GetUpperBound(0);index++)
            {
                if (_ArrayOfPresets[index]._PresetFreq == freq)
                {
                    return index;
                }
            }

            return -1;
        }
        #endregion

        #region Version 4 Structures
        /// <summary>
        /// Legacy preset form, holding the frequency as an integer scaled by 10000; SaveAsV4 writes
        /// it and the constructor converts it.
        /// </summary>
        [Serializable()]
        internal struct freqpreset
        {
            internal string mvarPresetChannel;
            internal int mvarPresetFreq;
        }

        /// <summary>
        /// Current preset form, kept in _ArrayOfPresets and serialized as an array of these
        /// structs.
        /// </summary>
        [Serializable()]
        internal struct freqpreset_decimal
        {
            internal string _PresetChannel;
            internal decimal _PresetFreq;
        }
        #endregion
    }

}
