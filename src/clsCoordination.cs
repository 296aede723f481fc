using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Runtime.Serialization;
using System.Runtime.Serialization.Formatters.Soap;
using System.Windows.Forms;
using System.Xml;
using System.Xml.Linq;

namespace DRALAVIA
{
    /// <summary>
    /// Because the class implements ISerializable, the formatter calls GetObjectData and the
    /// (SerializationInfo, StreamingContext) constructor instead of copying fields. Only the
    /// settings listed there are stored with the object; the collections travel as separate items
    /// of the saved ArrayList.
    /// </summary>
    [Serializable]
    public class clsCoordination
        : IDisposable
        , INotifyPropertyChanged, ISerializable
    {
        // _BroadcastContainer
        // The _BroadcastContainer object is an instantiation of the 
        // clsBroadcastContainer class whose scope and lifespan is the 
        // duration of the application (as defined in Main() for 
        // this project) and encapsulates user defined settings 
        // for IMD minimum separations, readoption of 3rd order IMDs, 
        // display color carrier positions, and graphic display rangesv
        //
        // It is needed because most parameters in basParameters are 
        // unique for each parameters set while the BroadcastContainer 
        // needs to be applied to all parameter sets within an 
        // application run.
        //
        // Most properties/methods in clsBroadcastContainer have 
        // something added to their name (such as "UHF" or "blnTestIMD3") 
        // which indicate which properties/methods were covered in 
        // "Coordination Settings tab in Preferences.
        //
        // It also contains the six basic collections used in DRALAVIA:
        // DTV, NTSC, FCC, custumor, sweep and systems.
        public DRALAVIA.clsPlusManaged ppManaged = DRALAVIA.clsPlusManaged.GetSingleton();

        /// <summary>
        /// Created once per instance and never recreated by NewCoordination. Its PropertyChanged is
        /// relayed through Settings_PropertyChanged, and Dispose(true) disposes it and sets the
        /// field to null.
        /// </summary>
        private clsBroadcastContainer _BroadcastContainer = new clsBroadcastContainer();
        //NOTE: !!!THIS IS A BAD LEGACY REMNANT!!!
        //Originally in Legacy DRALAVIA, as deemed necessary, you could increment Undo "Count Back"
        //by pushing the button multiple times.
        //A better approach would have been for "Undo" to simply to put the data back the
        //way it had been at the time of last save.

        //However, this would be problematic in the Excel Add-in case because it would
        //only represent the last state of the OpenFileForm, not the underlying DRALAVIA data itself
        private readonly List<colSystem> OldCollections = new List<colSystem>();

        /// <summary>
        /// Backing field for TestColorCarrier, which raises PropertyChanged only when the value
        /// actually changes.
        /// </summary>
        private bool _testColorCarrier;
        /// <summary>
        /// Path of the last file read or written. It is set to empty by NewCoordination, and
        /// Save_As offers it as the file name before anything else.
        /// </summary>
        private string _dataFileName;
        /// <summary>
        /// Public const, so its value of 30 is compiled into any assembly that references it;
        /// BasicEditionSystemsLimit returns the same number.
        /// </summary>
        public const int constBasicEditionSystems = 30;
        /// <summary>
        /// Zone name given to a new coordination by NewCoordination and exposed through
        /// DEFAULTZONE.
        /// </summary>
        private const string constDEFAULTZONE = "Zone 1";
        private const string constDEFAULTASSIGNMENT = "Unassigned";
        /// <summary>
        /// Maximum text lengths for system and customer fields; the static properties further down
        /// return several of them.
        /// </summary>
        private const int constZoneLength = 50, constAssignmentLength = 50, constModelLength = 20, constsNameLength = 25, constMakeLength = 15, constRangeLength = 15, constChannelLength = 15, constCustomerLength = 50, constContactNameLength = 30, constPhoneNumberLength = 20, constFaxNumberLength = 20, constEmailLength = 50, constShowNameLength = 50;
        private const string constIMDSettings = "Default_IMD_Settings";
        /// <summary>
        /// Exposed through TVDataExtension; the open and save dialogs in this class use the
        /// .dralavia extension instead.
        /// </summary>
        private const string constTVDataExtension = ".tvDat2";
        /// <summary>
        /// Its PropertyChanged and ProgressChanged events are relayed outward by SubscribeToEvents,
        /// and RangeSearchExistingModel passes this coordination to it.
        /// </summary>
        internal clsCalculations Calculations = new clsCalculations();

        //Variables
        private static clsCoordination _thisInstance;

        // Class Declares - complex objects managed in this class.
        private colSystem _RFSystemCollection;
        /// <summary>
        /// Replaced by the deserialized customer during a load, and the new object is subscribed
        /// again at that point.
        /// </summary>
        private clsCustomer _Customer;

        //The strait assignment to a colSystem collection overwrites a never ending list of collected changes,
        // and the collection object can't be cleared because the sub then points back to an empty collection.
        private colZone_Assignments _Zone_Assignments;
        /// <summary>
        /// Recreated from the analog type whenever AnalogBroadcastType changes and in every
        /// NewCoordination.
        /// </summary>
        private colCellularBlocks _Cellular_Blocks;
        /// <summary>
        /// One hit list for each IMD order, created in NewCoordination and emptied by ClearIMDHits.
        /// </summary>
        private colIMDHits _colIMD3hits, _colIMD3tx3hits, _colIMD5hits;
        private colSweepDataSets _SweepDataCollection;
        private colContacts _ContactCollection;
        private colNTSC _NTSCCollection;
        private colDTV _DTVCollection;
        private colActiveSpectrumZones _Active_Zones;
        /// <summary>
        /// Backing field for CanUndo; it is true while OldCollections holds at least one snapshot.
        /// </summary>
        private bool _CanUndo;

        /// <summary>
        /// Set to true only while Store_Deserialized_Data_in_Collections runs, and read through
        /// isLoadingData.
        /// </summary>
        private bool _isLoadingData;

        //DRALAVIA Settings that are saved withthe data files
        public decimal UHFIMD3;        // UHF IMD separation (2 TX 3rd Order) in kHz
        public decimal UHFIMD3tx3;     // UHF IMD separation (3 TX 3rd Order) in kHz
        public decimal UHFIMD5;        // UHF IMD separation (2 TX 5th Order) in kHz
        public decimal UHFIMD7;        // UHF IMD separation (2 TX 7th Order) in kHz
        public decimal UHFBANDWIDTH;   // Frequency range to guard band in kHz
        public decimal VHFIMD3;        // VHF IMD separation (2 TX 3rd Order) in kHz
        public decimal VHFIMD3tx3;     // VHF IMD separation (3 TX 3rd Order) in kHz
        public decimal VHFIMD5;        // VHF IMD separation (2 TX 5th Order) in kHz
        public decimal VHFIMD7;        // VHF IMD separation (2 TX 7th Order) in kHz
        public decimal VHFBANDWIDTH;   // Frequency range to guard band in kHz
        public bool TestIMD3, TestIMD3tx3;          // True if 3rd order IMDs are tested
        public bool TestIMD5, TestIMD7;                 // True if 5th order IMDs are tested
        public bool TestActiveSpectrum;       // True if active zones are tested
        /// <summary>
        /// A loaded file with PictureLowSep and PictureHighSep both 10000 and ColorSep 0 makes the
        /// load offer to replace these three values with the application defaults.
        /// </summary>
        public decimal PictureLowSep;       // Minimum separation in kHz between low level picture carriers
        public decimal PictureHighSep;      // Minimum separation in kHz between high level picture carriers
        public decimal ColorSep;            // Minimum separation in kHz for color sub-carriers
        /// <summary>
        /// In the version 4 format both bypass windows are written as integers scaled by 10000 and
        /// are divided back by 10000 on read.
        /// </summary>
        public decimal IMDWindow;           // IMD separation used to bypass the RF systems list
        public bool EnableIMDWindow;        // True if the IMD bypass is enabled.
        public decimal IMDWindow_3TX3;      // IMD separation used to bypass the RF systems list
        public bool Enable3TXIMDWindow;     // True if the IMD bypass is enabled.

        /// <summary>
        /// Starts at NTSC (value 0). The AnalogBroadcastType setter works only when the value
        /// changes, so setting NTSC on a fresh object does nothing.
        /// </summary>
        private Analog_Broadcast_Type _AnalogBroadcastType;
        private Digital_Broadcast_Type _DigitalBroadcastType;
        /// <summary>
        /// A value of zero or below means the range is not set; the Range getters then store and
        /// return the graph limit from the application settings.
        /// </summary>
        private decimal _UHFRangeStart;
        private decimal _UHFRangeEnd;
        private decimal _VHFRangeStart;
        private decimal _VHFRangeEnd;
        /// <summary>
        /// Written directly by NewCoordination and by the deserializing constructor, so those paths
        /// raise no ActiveZoneName event.
        /// </summary>
        private string _ActiveZoneName;
        public event PropertyChangedEventHandler PropertyChanged;
        /// <summary>
        /// Carries a percentage from 0 to 100. Save, load and import routines raise 0 when they
        /// finish so that listeners can reset their progress display.
        /// </summary>
        public event ProgressChangedEventHandler ProgressChanged;
        public delegate void ProgressChangedEventHandler(object sender, ProgressChangedEventArgs e);

        #region " Classes "
        #region "Public Classes"

        #endregion

        #region "Private Classes"

        /// <summary>
        /// These values are stored as integers in the application settings, so reordering the
        /// members changes what saved settings mean. Analog_Type_Name returns an empty string for
        /// CELLULAR.
        /// </summary>
        internal enum Analog_Broadcast_Type
        {
            NTSC,
            PAL_BG,
            PAL_NM,
            PAL_I,
            PAL_DK,
            PAL_Aus,
            CELLULAR
        }

        /// <summary>
        /// The explicit numbers leave 4 unassigned. The numbers are stored in the application
        /// settings, and CleanSoapStream turns enum values in files into their numbers, so
        /// renumbering a member changes how existing settings and files load.
        /// </summary>
        internal enum Digital_Broadcast_Type
        {
            ATSC,
            DVB_T_6,
            DVB_T_7,
            DVB_T_8,
            ISDB_Tb = 5,
            ISDB_T_6 = 6,
            ISDB_T_7 = 7,
            ISDB_T_8 = 8
        }

        /// <summary>
        /// Compared against the integer PrintFormat setting in PrintFormatName; Normal_FreqsOnly
        /// and TelexFootball fall through to its empty-string default.
        /// </summary>
        internal enum PrintFormat_enum
        {
            Normal = 0,
            Normal_FreqsOnly = 1,
            MasterList = 2,
            MasterList_WithContacts = 3,
            MasterList_Combined = 4,
            MasterList_Complete = 5,
            // Could be Word Master List
            TelexFootball = 10 // 13
        }

        // 
        // Dispose objects.
        public void Dispose()
        {
            // The whole cleanup runs on the disposing path, after which the finalizer is
            // suppressed.
            Dispose(true);

            //tell the GC that the Finalize process no longer needs
            //to be run for this object.
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Only the disposing path does any work: it disposes the broadcast container and clears
        /// the static singleton reference, so the next GetSingleton call builds a new coordination.
        /// When disposing is false, as from the finalizer, nothing is released.
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
            //When _thisInstance is dumped, better also to clear its disposable members,
            //which are added below.
            //And clearing _thisInstance is also 
            //precursor to better garbage collection, because there is no other
            //reference to it..

            if (disposing)
            {
                if (_BroadcastContainer != null)
                {
                    _BroadcastContainer.Dispose();
                    _BroadcastContainer = null;
                }

                // Free up any managed objects that implement the Dispose method
                // if DEBUG assert here, this is a bad way to reference the 
                // singleton while disposing and should use the reference
                // of the already resolved singlegon, if any.
                if (_thisInstance != null)
                {
                    _thisInstance = null;
                }
                // Free up any unmanaged objects directly owned by this object
                if (_thisInstance != null)
                {
                    _thisInstance.Dispose();
                    _thisInstance = null;
                }
            }


        }

        /// <summary>
        /// Calls Dispose(false), which leaves every member as it is.
        /// </summary>
        ~clsCoordination()
        {
            //if we're already dispose this does nothing
            // generally much better to use protected virtual dispose
            Dispose(false);
        }

        #endregion

        #endregion // CLASSES
        //-- End of Class Definitions --//

        #region " Constructors "

        public clsCoordination()
        {
            //Constructor - runs on instantiation
            Initialize_Coordination_Settings_From_My_Settings();
            // Runs after Initialize_Coordination_Settings_From_My_Settings has set the broadcast
            // types, so the collections built here use the analog and digital types from the saved
            // settings.
            this.NewCoordination();
        }

        //Called by "New Coordination" < Collections [Form1] & FileMenu [clsMenus]> 
        internal void NewCoordination()
        {
            // Assigns the field rather than the property, so no ActiveZoneName change is raised
            // here.
            _ActiveZoneName = constDEFAULTZONE;
            _Customer = new clsCustomer();
            _Zone_Assignments = new colZone_Assignments();
            //add previously created FCC collection.
            _DTVCollection = new colDTV(AnalogBroadcastType, this.DigitalBroadcastType);
            _NTSCCollection = new colNTSC(AnalogBroadcastType);
            _RFSystemCollection = new colSystem();
            FCCDataCollection = new colBroadcastData();
            _SweepDataCollection = new colSweepDataSets();
            _ContactCollection = new colContacts();
            _Active_Zones = new colActiveSpectrumZones();
            // A new coordination starts with the default active zones for its analog type; a load
            // clears these and adds the stored zones.
            _Active_Zones.CreateDefaultZones(AnalogBroadcastType);
            _Cellular_Blocks = new colCellularBlocks(AnalogBroadcastType);

            // With an empty name, Save_As suggests the customer's show name and Read_Data opens
            // its dialog without a preset name.
            DataFileName = string.Empty;
            // Snapshots of the previous coordination's systems must not be restored into the new
            // one, so the undo list is emptied and CanUndo becomes false.
            Clear_Undo_List();
            _colIMD3hits = new colIMDHits(colIMDHits.IMDOrder.TwoTX3rd);
            _colIMD3tx3hits = new colIMDHits(colIMDHits.IMDOrder.ThreeTX3rd);
            _colIMD5hits = new colIMDHits(colIMDHits.IMDOrder.TwoTX5th);

            // Must run after every collection above exists, because it attaches handlers to each
            // of them.
            SubscribeToEvents();

            // The collections are freshly built, so IsDirty reads false until the user changes
            // something.
            Clear_Dirty();

            // PropertyChanged causes pnlMain to switch from Excel to Coordination.
            if (PropertyChanged != null)
            {
                PropertyChanged(this, new PropertyChangedEventArgs("NewCollections"));
            }
        }

        /// <summary>
        /// Routes changes from the collections, the customer, the broadcast container and the
        /// calculations into this object's PropertyChanged, keeping the original sender, and routes
        /// calculation progress into ProgressChanged. Active zone collection changes arrive as the
        /// property name "ActiveZonesChanged".
        /// </summary>
        private void SubscribeToEvents()
        {
            //Collections changed
            _Active_Zones.CollectionChanged +=
                new System.Collections.Specialized.NotifyCollectionChangedEventHandler(
                    Active_Zones_Collection_Changed);

            _BroadcastContainer.PropertyChanged += 
                new PropertyChangedEventHandler(Settings_PropertyChanged);

            _SweepDataCollection.PropertyChanged +=
               new PropertyChangedEventHandler(Settings_PropertyChanged);

            _Customer.PropertyChanged += new PropertyChangedEventHandler(Settings_PropertyChanged);
            Calculations.PropertyChanged += new PropertyChangedEventHandler(Settings_PropertyChanged);
            _RFSystemCollection.PropertyChanged += new PropertyChangedEventHandler(Settings_PropertyChanged);
            _DTVCollection.PropertyChanged += new PropertyChangedEventHandler(Settings_PropertyChanged);
            _NTSCCollection.PropertyChanged += new PropertyChangedEventHandler(Settings_PropertyChanged);

            //Progress
            Calculations.ProgressChanged += new clsCalculations.ProgressChangedEventHandler(Calculations_ProgressChanged);
        }

        /// <summary>
        /// Resets the same ten flags that IsDirty combines. A collection added to one of these two
        /// methods must be added to the other, or the dirty state will not clear or will not be
        /// seen.
        /// </summary>
        private void Clear_Dirty()
        {
            _Customer.Dirty = false;
            _DTVCollection.Dirty = false;
            _NTSCCollection.Dirty = false;
            _RFSystemCollection.Dirty = false;
            FCCDataCollection.Dirty = false;
            _SweepDataCollection.Dirty = false;
            _ContactCollection.Dirty = false;
            _Active_Zones.Dirty = false;
            _Zone_Assignments.Dirty = false;
            _Cellular_Blocks.Dirty = false;
        }

        #endregion // CONSTRUCTORS

        /// <summary>
        /// Empties the three IMD hit lists and tells the RF system collection to clear its
        /// candidates, which PackageDataToSerialize would skip anyway.
        /// </summary>
        public void ClearIMDHits()
        {
            _colIMD3hits.Clear();
            _colIMD5hits.Clear();
            _colIMD3tx3hits.Clear();
            _RFSystemCollection.ClearCandidates();
        }

        /// <summary>
        /// Builds a short code for a channel string. It gives "N " or "P " when the channel is in
        /// the analog list ("N " only for NTSC), adds "D" when the channel is in the digital list,
        /// and gives an empty string when it is in neither. For example, channel "7" present in
        /// both lists under NTSC gives "N D", and present only in the digital list gives "D".
        /// </summary>
        public string TVChannelType(string TVChannel)
        {
            string TVStatus = string.Empty;

            List<clsNTSC> list = _NTSCCollection.ToList;
            foreach (clsNTSC NTSC in list)
            {
                if (NTSC.Channel_String == TVChannel)
                {
                    if (_AnalogBroadcastType == Analog_Broadcast_Type.NTSC)
                    {
                        TVStatus = "N ";
                    }
                    else
                    {
                        TVStatus = "P ";
                    }
                    break;
                }
            }

            List<clsDTV> dtvlist = _DTVCollection.ToList;
            foreach (clsDTV DTV in dtvlist)
            {
                if (DTV.Channel_string == TVChannel)
                {
                    TVStatus += "D";
                    break;
                }
            }

            return TVStatus;
        }

        #region " Logic "
        #region " Properties "
            #region "Global Shared Functions";

        /// <summary>
        /// The first call builds the instance through the public constructor, which loads the saved
        /// settings and creates empty collections; later calls return that same object.
        /// </summary>
        public static clsCoordination GetSingleton()
        {
            if (_thisInstance == null)
            {
                _thisInstance = new clsCoordination();
            }
            return _thisInstance;
        }

        /// <summary>
        /// Raises "SuspendGraphUpdates" for true. For false it raises "ResumeGraphUpdates" and then
        /// "Graph_Display", so listeners resume before they are asked to redraw.
        /// </summary>
        public void SuspendGraphUpdates(bool state)
        {
            if (state)
            {
                if (PropertyChanged != null)
                {
                    PropertyChanged(this, new PropertyChangedEventArgs("SuspendGraphUpdates"));
                }
            }
            else
            {
                if (PropertyChanged != null)
                {
                    PropertyChanged(this, new PropertyChangedEventArgs("ResumeGraphUpdates"));
                }
                if (PropertyChanged != null)
                {
                    PropertyChanged(this, new PropertyChangedEventArgs("Graph_Display"));
                }
            }
        }

            #endregion

            #region "Internal Properties"
        /// <summary>
        /// Raises PropertyChanged only when the name actually changes. Write_Data sets it after a
        /// successful copy, Read_Data after a successful load, and NewCoordination clears it.
        /// </summary>
        public string DataFileName
        {
            get { return _dataFileName; }
            set { 
            if (_dataFileName != value) {
                _dataFileName = value;
                if (PropertyChanged != null)
                {
                    PropertyChanged(this, new PropertyChangedEventArgs("DataFileName"));
                }
            }
            }
        }

        /// <summary>
        /// Raises "CanUndo" only on a real change, so pushing a second snapshot does not notify
        /// again.
        /// </summary>
        public bool CanUndo
        {
            get { return _CanUndo; }
            set { 
            if (_CanUndo != value) {
                _CanUndo = value;
                if (PropertyChanged != null)
                {
                    PropertyChanged(this, new PropertyChangedEventArgs("CanUndo"));
                }
            }
            }
        }

            #endregion

            #region "Friend Properties"

        /// <summary>
        /// The field behind this property is replaced by Retrieve_OldRFSystem_from_undo and by
        /// Import_Zone when the list is empty, so callers should read it again rather than keep an
        /// old reference.
        /// </summary>
        internal colSystem RFSystemCollection
        {
            get { return _RFSystemCollection; }
        }

        internal colSweepDataSets SweepDataCollection
        {
            get { return _SweepDataCollection; }
        }

        internal clsCustomer Customer
        {
            get { return _Customer; }
        }

        internal colNTSC NTSCCollection
        {
            get { return _NTSCCollection; }
        }

        internal colDTV DTVCollection
        {
            get { return _DTVCollection; }
        }

        /// <summary>
        /// Recreated in every NewCoordination. It is included in IsDirty and Clear_Dirty but left
        /// out of version 4 saves.
        /// </summary>
        internal colBroadcastData FCCDataCollection { get; set; }

        internal clsBroadcastContainer BroadcastContainer
        {
            get { return _BroadcastContainer; }
        }

        internal colIMDHits IMD3hits
        {
            get { return _colIMD3hits; }
        }        

        internal colIMDHits IMD3tx3hits
        {
            get { return _colIMD3tx3hits; }
        }

        internal colIMDHits IMD5hits
        {
            get { return _colIMD5hits; }
        }

        internal colActiveSpectrumZones Active_Zones
        {
            get { return _Active_Zones; }
        }

        internal colContacts ContactCollection
        {
            get { return _ContactCollection; }
        }

        internal colZone_Assignments Zone_Assignments
        {
            get { return _Zone_Assignments; }
        }

        internal colCellularBlocks CellularBlocks
        {
            get { return _Cellular_Blocks; }
        }

            #endregion

        /// <summary>
        /// Raises PropertyChanged through OnPropertyChanged only when the name differs from the
        /// current one.
        /// </summary>
        public string ActiveZoneName
        {
            get { return _ActiveZoneName; }
            set { if (_ActiveZoneName != value) {
                _ActiveZoneName = value;
                OnPropertyChanged("ActiveZoneName");
            }
            }
        }
        internal string UserName { get; set; }
        internal string UserPassword { get; set; }
        internal string UserDomain { get; set; }

        #region "Public Properties"

        /// <summary>
        /// Changing the analog type brings the dependent collections into line with it. It updates
        /// the analog and digital TV collections in place, or creates them when they are null. It
        /// rebuilds the default active zones, or creates an empty zone collection when there is
        /// none, and always recreates the cellular blocks. Any exception is shown in a message box
        /// instead of being thrown.
        /// </summary>
        internal Analog_Broadcast_Type AnalogBroadcastType
        {
            get { return _AnalogBroadcastType; }
            set
            {
                try
                {
                    // Setting the current value again leaves every collection untouched.
                    if (value != _AnalogBroadcastType)
                    {
                        _AnalogBroadcastType = value;
                        if (_NTSCCollection == null)
                        {
                            _NTSCCollection = new colNTSC(_AnalogBroadcastType);
                        } else
                        {
                            _NTSCCollection.AnalogBroadcastType = _AnalogBroadcastType;
                        }
                        if (_DTVCollection == null)
                        {
                            // When the digital collection is built here, it takes the current
                            // digital type, which is the field default ATSC if nothing has been
                            // set yet.
                            _DTVCollection = new colDTV(_AnalogBroadcastType, DigitalBroadcastType);
                        }
                        else
                        {
                            _DTVCollection.AnalogBroadcastType = _AnalogBroadcastType;
                        }
                        if (_Active_Zones == null)
                        {
                            // A zone collection created on this path has no default zones, unlike
                            // the existing-collection path below.
                            _Active_Zones = new colActiveSpectrumZones();
                        } else
                        {
                            // Replaces the active zones with the defaults for the new type, which
                            // is why the load clears the zones only after it has set the broadcast
                            // type.
                            _Active_Zones.CreateDefaultZones(AnalogBroadcastType);
                        }
                        _Cellular_Blocks = new colCellularBlocks(_AnalogBroadcastType);
                    }
                }
                catch (Exception e)
                {
                    MessageBox.Show(e.Message, string.Empty, MessageBoxButtons.OK, MessageBoxIcon.Error);
                }

            }
        }

        /// <summary>
        /// Writes through to _DTVCollection without a null check, so the DTV collection must exist
        /// before this setter runs with a new value.
        /// </summary>
        internal Digital_Broadcast_Type DigitalBroadcastType
        {
            get
            {
                return _DigitalBroadcastType;
            }
            set
            {
                if (value != _DigitalBroadcastType)
                {
                    _DigitalBroadcastType = value;
                    _DTVCollection.DigitalBroadcastType = _DigitalBroadcastType;
                }
            }
        }
        /// <summary>
        /// Raises PropertyChanged only on a real change.
        /// </summary>
        [GlobalizedCategory("Coordination Options")]
        public bool TestColorCarrier
        {
            get { return _testColorCarrier; }
            set
            {
                if (_testColorCarrier != value)
                {
                    _testColorCarrier = value;
                    if (PropertyChanged != null)
                    {
                        PropertyChanged(this, new PropertyChangedEventArgs("TestColorCarrier"));
                    }
                }
            }
        }

        /// <summary>
        /// Getter: a stored value of zero or below is replaced by the UHFGraphLow setting, which is
        /// also kept in the field. For example, after a file with a range start of 0 is loaded, the
        /// first read returns and stores the setting. The other three range properties follow the
        /// same rule with their own settings.
        /// </summary>
        internal decimal RangeUHFStart
        {
            get
            {
                if (_UHFRangeStart <= 0)
                {
                    _UHFRangeStart = Properties.Settings.Default.UHFGraphLow;
                }
                return _UHFRangeStart;
            }
            set
            {
                _UHFRangeStart = value;
            }
        }


        internal decimal RangeUHFEnd
        {
            get
            {
                if (_UHFRangeEnd <= 0)
                {
                    _UHFRangeEnd = Properties.Settings.Default.UHFGraphHigh;
                }
                return _UHFRangeEnd;
            }
            set
            {
                _UHFRangeEnd = value;
            }
        }


        internal decimal RangeVHFStart
        {
            get
            {
                if (_VHFRangeStart <= 0)
                {
                    _VHFRangeStart = Properties.Settings.Default.VHFGraphLow;
                }
                return _VHFRangeStart;
            }
            set
            {
                _VHFRangeStart = value;
            }
        }


        internal decimal RangeVHFEnd
        {
            get
            {
                if (_VHFRangeEnd <= 0)
                {
                    _VHFRangeEnd = Properties.Settings.Default.VHFGraphHigh;
                }
                return _VHFRangeEnd;
            }
            set
            {
                _VHFRangeEnd = value;
            }
        }

        /// <summary>
        /// Makes sure the download address ends with one "/". For example, a setting of "abc" reads
        /// as "abc/" while "abc/" is returned unchanged. When the setting is null the length stays
        /// 0 and the result is "/". The setter stores the value unchanged.
        /// </summary>
        [GlobalizedCategory("Advanced Options")]
        public static string FCC_Data_URL
        {
            get
            {
                int url_length = 0;
                if (Properties.Settings.Default.TVDataDownloadURL !=
                        null)
                {
                    url_length =
                                        Properties.Settings.Default.TVDataDownloadURL.Length;
                }

                if (url_length > 0 && Properties.Settings.Default.TVDataDownloadURL.Substring(url_length - 1, 1) == "/")
                {
                    return Properties.Settings.Default.TVDataDownloadURL;
                }
                else
                {
                    return Properties.Settings.Default.TVDataDownloadURL + "/";
                }
            }
            set
            {
                Properties.Settings.Default.TVDataDownloadURL = value;
            }
        }

        /// <summary>
        /// Translates the integer PrintFormat setting into a resource string; any value without a
        /// case, such as 1 or 10, gives an empty string.
        /// </summary>
        internal static string PrintFormatName
        {
            get
            {
                switch (Properties.Settings.Default.PrintFormat)
                {
                    case (int)PrintFormat_enum.Normal:
                        return Properties.Resources.clsParametersReportFormat_Normal;
                    case (int)PrintFormat_enum.MasterList:
                        return Properties.Resources.clsParametersReportFormat_MasterList;
                    case (int)PrintFormat_enum.MasterList_WithContacts:
                        return Properties.Resources.clsParametersReportFormat_MasterWithContacts;
                    case (int)PrintFormat_enum.MasterList_Combined:
                        return Properties.Resources.clsParametersReportFormat_Combined;
                    case (int)PrintFormat_enum.MasterList_Complete:
                        return Properties.Resources.clsParametersReportFormat_Complete;
                    default:
                        return string.Empty;
                }
            }
        }

        #endregion

            #region "Friend Properties"

        /// <summary>
        /// Set only by Save_As when the user picks the version 4 filter and confirms. While it is
        /// true, PackageDataToSerialize leaves out the newer collections and GetObjectData writes
        /// the version 4 keys. Write_Data clears it again after serializing.
        /// </summary>
        bool _SaveAsVer4 = false;
        internal bool SaveAsVer4
        { get { return _SaveAsVer4; } }

        internal string AnalogBroadcastTypeName
        {
            get
            {
                return (Analog_Type_Name(AnalogBroadcastType));
            }
        }
        /// <summary>
        /// Returns a display name for each analog member except CELLULAR, which falls through to
        /// the empty string.
        /// </summary>
        internal static string Analog_Type_Name(Analog_Broadcast_Type Type)
        {
            string TVType = string.Empty;
            switch (Type)
            {
                case Analog_Broadcast_Type.NTSC:
                    return "NTSC";
                case Analog_Broadcast_Type.PAL_BG:
                    return "PAL B/G, B/H";
                case Analog_Broadcast_Type.PAL_I:
                    return "PAL I";
                case Analog_Broadcast_Type.PAL_NM:
                    return "PAL N/M";
                case Analog_Broadcast_Type.PAL_DK:
                    return "PAL D/K";
                case Analog_Broadcast_Type.PAL_Aus:
                    return "PAL Australia";
                default:
                    return TVType;
            }
        }

        internal string DigitalBroadcastTypeName
        {
            get
            {
                return (Digital_Type_Name(DigitalBroadcastType));
            }
        }

        /// <summary>
        /// Returns a display name that includes the channel width for each digital member; any
        /// other number gives an empty string.
        /// </summary>
        internal static string Digital_Type_Name(Digital_Broadcast_Type Type)
        {
            string TVType = string.Empty;
            switch (Type)
            {
                case Digital_Broadcast_Type.ATSC:
                    return "ATSC (DTV)";
                case Digital_Broadcast_Type.DVB_T_6:
                    return "DVB-T (6 MHz)";
                case Digital_Broadcast_Type.DVB_T_7:
                    return "DVB-T (7 MHz)";
                case Digital_Broadcast_Type.DVB_T_8:
                    return "DVB-T (8 MHz)";
                case Digital_Broadcast_Type.ISDB_Tb:
                    return "ISDB-Tb (6 MHz)";
                case Digital_Broadcast_Type.ISDB_T_6:
                    return "ISDB-T (6 MHz)";
                case Digital_Broadcast_Type.ISDB_T_7:
                    return "ISDB-T (7 MHz)";
                case Digital_Broadcast_Type.ISDB_T_8:
                    return "ISDB-T (8 MHz)";
                default:
                    return TVType;
            }
        }
            #endregion

            #region "Global Shared Properties"

        /// <summary>
        /// Root of Application Data Folder
        /// 
        /// Windows 8.1 or later:  c:\ProgramData\Intermodulation Analysis\DRALAVIA
        /// 
        /// Windows XP, Vista or Windows 7 - C:\Documents and Settings\All Users\Application Data\Intermodulation Analysis\DRALAVIA
        /// 
        /// 
        /// </summary>
        public static string CommonAppDataPath
        {
            // Built from the shared application data folder, the application's company name, and
            // the product name with " Ver 5.0" added, so the folder follows those two application
            // attributes.
            get
            {
                string path = System.IO.Path.Combine(
                    Environment.GetFolderPath(
                        Environment.SpecialFolder.CommonApplicationData),
                            Application.CompanyName,
                                Application.ProductName + " Ver 5.0");

                return path;
            }
        }

        /// <summary>
        /// Ends in a directory separator, so callers can append a file name directly.
        /// </summary>
        internal static string PathModelInfo
        {
            get
            {
                return System.IO.Path.Combine(CommonAppDataPath, @"Model Definitions\");
            }
        }

        /// <summary>
        /// Same layout as CommonAppDataPath but with " .Net" after the product name.
        /// </summary>
        private static string LegacyAppDataPath
        {
            get
            {
                string path = System.IO.Path.Combine(
                    Environment.GetFolderPath(
                        Environment.SpecialFolder.CommonApplicationData),
                            Application.CompanyName,
                                Application.ProductName + " .Net");

                return path;
            }
        }

        internal static string LegacyPathModelInfo
        {
            get
            {
                return System.IO.Path.Combine(LegacyAppDataPath, @"Model Definitions\");
            }
        }

        public static int BasicEditionSystemsLimit {
            get
            {
                return constBasicEditionSystems;
            }
        }

        /// <summary>
        /// A high limit less than 0.001 above the low limit is raised once by 0.001 and written
        /// back to the setting, so equal limits of 100 become 100 and 100.001 and the range
        /// returned is 0.001. Only the in-memory setting changes here; nothing is saved.
        /// </summary>
        internal static double VHFGraphRange
        {
            get
            {
                if (Properties.Settings.Default.VHFGraphHigh
                        -
                        Properties.Settings.Default.VHFGraphLow
                        <
                        0.001M)
                {
                    Properties.Settings.Default.VHFGraphHigh =
                               Properties.Settings.Default.VHFGraphHigh
                                +
                                0.001M;
                }

                return Convert.ToDouble(Properties.Settings.Default.VHFGraphHigh
                                -
                                Properties.Settings.Default.VHFGraphLow);

            }
        }


        internal static double UHFGraphRange
        {
            get
            {
                if (Properties.Settings.Default.UHFGraphHigh
                        -
                        Properties.Settings.Default.UHFGraphLow
                        <
                        0.001M)
                {
                    Properties.Settings.Default.UHFGraphHigh =
                               Properties.Settings.Default.UHFGraphHigh
                                +
                                0.001M;
                }

                return Convert.ToDouble(Properties.Settings.Default.UHFGraphHigh
                                -
                                Properties.Settings.Default.UHFGraphLow);

            }
        }

        /// <summary>
        /// These read-only accessors return the length constants declared above, so the limits live
        /// in one place.
        /// </summary>
        public static int RangeLength
        {
            get { return constRangeLength; }
        }

        public static int MakeLength
        {
            get { return constMakeLength; }
        }

        public static int ModelLength
        {
            get { return constModelLength; }
        }

        public static int AssignmentLength
        {
            get { return constAssignmentLength; }
        }

        public static int sNameLength
        {
            get { return constsNameLength; }
        }

        public static int ZoneLength
        {
            get { return constZoneLength; }
        }

        public static int ChannelLength
        {
            get { return constChannelLength; }
        }

        public static string DEFAULTZONE
        {
            get { return constDEFAULTZONE; }
        }

        public static string DEFAULTASSIGNMENT
        {
            get { return constDEFAULTASSIGNMENT; }
        }

        public static string IMDSettings
        {
            get { return constIMDSettings; }
        }

        public static string TVDataExtension
        {
            get { return constTVDataExtension; }
        }
            #endregion
        #endregion

        #region "Supporting Procedures"
        public bool isLoadingData
        {
            get {
                return _isLoadingData;
            }
        }
        /// <summary>
        /// Combines the ten dirty flags with the non-short-circuit operator; any single changed
        /// collection makes the coordination dirty.
        /// </summary>
        public bool IsDirty
        {

            get
            {
                if (_DTVCollection.Dirty | _NTSCCollection.Dirty |
                     _Customer.Dirty | _RFSystemCollection.Dirty |
                     FCCDataCollection.Dirty | _SweepDataCollection.Dirty
                     | _ContactCollection.Dirty | _Active_Zones.Dirty |
                     _Zone_Assignments.Dirty | _Cellular_Blocks.Dirty)
                {
                    return true;
                }
                else
                {
                    return false;
                }
            }
        }

        /// <summary>
        /// Pushes a clone of the current systems onto OldCollections, which works as a stack with
        /// the newest snapshot at the end, and sets CanUndo. It returns the clone, not the live
        /// collection, so edits made through the returned object do not reach RFSystemCollection.
        /// </summary>
        internal colSystem Store_RFSystems_for_Undo()
        {
            //Store copy of colSystem in case user wants to use "Undo" later.
            //The CanUndo switch Is key, else would wreck up the Undo stack

            colSystem newRFSystems = RFSystemCollection.Clone();
            OldCollections.Add(newRFSystems);

            CanUndo = true;
            return newRFSystems;
        }

        /// <summary>
        /// CountBack = 1 implies that the CURRENT colSystems is popped off 
        /// the stack, and the one before is retrieved.
        /// </summary>
        /// <param name="CountBack"></param>
        internal void Retrieve_OldRFSystem_from_undo(int CountBack = 1)
        {
            // A count below 1 is treated as 1.
            if (CountBack < 1) { CountBack = 1; }
            // A count larger than the stack is cut down to the stack size. For example, with 3
            // snapshots a CountBack of 5 becomes 3.
            if (OldCollections.Count - CountBack < 0) { CountBack = OldCollections.Count; }

            // Restores the snapshot CountBack places from the end. With 3 snapshots, CountBack 1
            // restores index 2 and CountBack 3 restores index 0.
            _RFSystemCollection = OldCollections[OldCollections.Count - CountBack];
            // The restored snapshot becomes the live collection, so it is subscribed to relay its
            // changes the same way the replaced collection did.
            _RFSystemCollection.PropertyChanged += new PropertyChangedEventHandler(Settings_PropertyChanged);
            // Removes the restored snapshot and every newer one. Three snapshots with CountBack 1
            // leave 2; with CountBack 3 they leave none.
            for (int i = 1; i <= CountBack; i++)
            {
                OldCollections.RemoveAt(OldCollections.Count - 1);
            }

            // Once the stack is empty, CanUndo is set false.
            if (OldCollections.Count == 0) { CanUndo = false; }            
        }

        /// <summary>
        /// Drops every snapshot; NewCoordination calls it so undo cannot cross into another
        /// coordination.
        /// </summary>
        public void Clear_Undo_List()
        {
            OldCollections.Clear();
            CanUndo = false;
        }

        /// <summary>
        /// Returns true with no dialog when the path is set and its directory exists. An empty path
        /// or a missing directory opens Save_As, which may replace the path through the ref
        /// parameter and may set the version 4 flag. Cancelling there returns false.
        /// </summary>
        public bool ValidateFilename(ref string FilePathName)
        {
            // New files will be created in the users "Shared Documents" directory in Windows XP.
            // Existing files will be saved in the same directory as the exting file.
            // Users will be given an opportunity to edit the file name and extension
            // by browsing the directory.
            //
            // Determine whether the file is a new file or an existing file and
            // whether or not the directory exists.

            if (String.IsNullOrEmpty(FilePathName))
            {
                // This is a new file;
                // Use the named from the "Save As" dialog.
                // The "Save As" dialog will look to the usershared directory in Windows XP

                if (!Save_As(ref FilePathName))
                {
                    return false;
                }
            }
            else
            {
                System.IO.FileInfo NewLocation = new FileInfo(FilePathName);
                if (System.IO.Directory.Exists(NewLocation.DirectoryName)) // If the directory exists
                {
                    // This is an existing file name in an existing directory.
                }
                else
                {
                    // The directory does not exist.
                    // Use the named from the "Save As" dialog.
                    // The "Save As" dialog will look to the usershared directory in Windows XP
                    if (!Save_As(ref FilePathName))
                    {
                        return false;
                    }
                }
            }

            return true;

        }

        /// <summary>
        /// Always asks for a name first. Save_As fills the name from DataFileName or the show name,
        /// and the chosen path then passes ValidateFilename without a second dialog because its
        /// directory exists.
        /// </summary>
        public void Write_Data()
        {
            string strFileName = String.Empty;
            if (!Save_As(ref strFileName)) return;

            Write_Data(strFileName);
        }

        /// <summary>
        /// The steps must run in this order: validate the name, serialize into a temporary folder,
        /// optionally rewrite for version 4, zip, then copy over the target. The dirty flags and
        /// DataFileName change only when the copy succeeds, so a failed save leaves IsDirty true
        /// and the old file name.
        /// </summary>
        public void Write_Data(string FileName)
        {



            if (!ValidateFilename(ref FileName))
            {
                return;
            }



            // Must run while SaveAsVer4 still holds the chosen format, because both the package
            // contents and GetObjectData read that flag.
            ArrayList appData = PackageDataToSerialize();

            FileInfo TVDataFile = new FileInfo(FileName);
            // GetTempFileName creates an empty file with a unique name; deleting it and creating a
            // folder with the same path gives a unique scratch folder.
            string tempDirPath = Path.GetTempFileName();
            if (File.Exists(tempDirPath)) { File.Delete(tempDirPath); }
            Directory.CreateDirectory(tempDirPath);
            // The inner entry name must match the name Read_Data extracts, or saved files will not
            // load.
            string fs = tempDirPath + @"\DRALAVIADataFile.dralavia";
            using (FileStream fileStream = new FileStream(fs, FileMode.Create, FileAccess.Write))
            {
                SoapFormatter soapFormatter = new SoapFormatter();
                try
                {
                    soapFormatter.Serialize(fileStream, appData);
                }
                catch (SerializationException Exception)
                {
                    Console.WriteLine(string.Format(Properties.Resources.consoleMsgValue01, Exception.Message));
                    throw;
                }
            }

            // The namespace rewrite has to happen after serializing and before zipping, and the
            // flag is cleared only after GetObjectData and PackageDataToSerialize have used it.
            if (SaveAsVer4)
            {
                CleanupVersion4Namespaces(fs);
                // Assume user is using this function once
                //   but don't rely on that assumption
                _SaveAsVer4 = false;
            }

            // Builds the zip inside the scratch folder under the target file's name, from the SOAP
            // entry written above.
            Program.CreateZipFile(tempDirPath + @"\" + TVDataFile.Name, tempDirPath, "DRALAVIADataFile.dralavia");

            try
            {
                // Overwrites any existing target, then deletes the scratch folder with its
                // contents.
                File.Copy(tempDirPath + @"\" + TVDataFile.Name, FileName, true);
                Directory.Delete(tempDirPath, true);
                Clear_Dirty();
                DataFileName = FileName;
            }
            catch (Exception ex)
            {
                // Copy or cleanup failures are reported to the user instead of thrown.
                // Serialization failures above are rethrown and never reach this point.
                MessageBox.Show(string.Format(Properties.Resources.ErrorWhileTryingToSaveFile, Environment.NewLine, ex.Message), Properties.Resources.AnErrorOccurred, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            // Resets any progress display to 0 whether or not the copy succeeded.
            ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(0, null));
        }

        /// <summary>
        /// Runs only for version 4 saves. It scans SOAP-encoding Array elements for namespace
        /// declarations whose value contains the assembly name fragment, and replaces each with a
        /// fixed value built from the same assembly name and version text that SaveAsV4 writes into
        /// AssemblyName. The file is saved again only if at least one declaration changed.
        /// </summary>
        private static void CleanupVersion4Namespaces(string fs)
        {
            XDocument adoc = XDocument.Load(fs);
            bool dirty = false;
            foreach (XElement elem in (from item in adoc.Descendants(System.Xml.Linq.XName.Get("Array", "http://schemas.xmlsoap.org/soap/encoding/")) select item))
            {
                foreach (XAttribute attrib in elem.Attributes())
                {
                    if (attrib.IsNamespaceDeclaration && attrib.Value.Contains("Intermodulation%20Analysis%20.Net"))
                    {
                        attrib.Value =
                                "http" + "://"
                                + "schemas.microsoft.com" + "/"
                                + "clr" + "/"
                                + "nsassem" + "/"
                                + "DRALAVIA" + "/"
                                // A strong name
                                + "Intermodulation%20Analysis%20.Net"
                                + "%2C%20"
                                + "Version%3D4.8.8.0" + "%2C%20"
                                + "Culture%3Dneutral" + "%2C%20"
                                + "PublicKeyToken%3Dnull"
                                 ;
                        dirty = true;
                    }
                }
            }
            if (dirty)
            {
                adoc.Save(fs);
            }
        }

        /// <summary>
        /// Returns true only when a file was read and loaded into the collections. A missing name,
        /// a cancelled dialog, a missing file or an unreadable SOAP document returns false and
        /// leaves the current coordination as it is.
        /// </summary>
        public bool Read_Data(string Filename = "", bool NoDialog = false)
        {

            // With no name given, the current data file is used as the default.
            if (string.IsNullOrEmpty(Filename) && !string.IsNullOrEmpty(DataFileName) )
            {
                Filename = DataFileName;
            }
            // Without a dialog there is no other way to get a name, so the method gives up.
            if (NoDialog && string.IsNullOrEmpty(Filename))
            {
                return false;
            }
            
            if (!NoDialog)
            {
                OpenFileDialog TVOpen = new OpenFileDialog
                {
                    Multiselect = false,
                    Title = Properties.Resources.baspersistanceOpenDialog,
                    Filter = "Intermod Analysis Files (*.dralavia)|*.dralavia|All files (*.*)|*.*",
                    DefaultExt = ".dralavia",
                    AddExtension = true,
                    FileName = Filename
                };

                using (TVOpen)
                {
                    // A dialog result other than OK or Cancel keeps the name that was passed in.
                    int restore_dia_result = (int)TVOpen.ShowDialog();
                    if (restore_dia_result == (int)DialogResult.OK)
                    {
                        Filename = TVOpen.FileName;
                    }
                    else if (restore_dia_result == (int)DialogResult.Cancel)
                    {
                        return false;
                    }
                }
            }


            // Also catches a name typed into the dialog that does not exist.
            if (!File.Exists(Filename)) // If Restore File Does not Exist
            {
                return false; // EXIT ON ERROR
            }

            // Normal entry from a menu action of "Restore"
            string Fs = String.Empty;
            string tempDirPath = String.Empty;
            bool IsZipped = false;
            try
            {
                // A unique scratch folder is made the same way as in Write_Data, and the fixed
                // entry is extracted into it.
                tempDirPath = Path.GetTempFileName();
                if (File.Exists(tempDirPath)) { File.Delete(tempDirPath); }
                Directory.CreateDirectory(tempDirPath);
                Fs = tempDirPath + @"\DRALAVIADataFile.dralavia";            
                Program.ExtractZipFile(Filename, tempDirPath, "DRALAVIADataFile.dralavia", true);
                IsZipped = true;
            }
            catch(DRALAVIAZipParseException)
            {
                // A file that is not a zip is read directly as SOAP XML, and the empty scratch
                // folder is removed.
                if(Directory.Exists(tempDirPath)) { Directory.Delete(tempDirPath); }
                IsZipped = false;
            }

            string FNameToLoad = IsZipped ? Fs : Filename;
            String FullFilePath = FNameToLoad;

            ArrayList appSettings = new ArrayList();
            FileStream fileStream = null;
            try
            {
                // Inside the try: a damaged file fails here, in the XML reader.
                FullFilePath = CleanSoapStream(FNameToLoad);
                fileStream = new FileStream(FullFilePath, FileMode.Open, FileAccess.Read);
                SoapFormatter soapFormatter = new SoapFormatter();
                // Type names found in the file are resolved through DRALAVIAClassBinder, not by
                // the formatter's default lookup.
                soapFormatter.Binder = new DRALAVIAClassBinder();
                appSettings = (ArrayList)soapFormatter.Deserialize(fileStream);
            }
            catch (SerializationException Exception)
            {
                MessageBox.Show(string.Format(Properties.Resources.baspersistanceReadDataMsgboxValue01, Environment.NewLine, Exception.Message), string.Empty, MessageBoxButtons.OK, MessageBoxIcon.Error);
                // A null result is what tells the code below that the load failed, after the user
                // has been shown the message.
                appSettings = null;
            }
            catch (XmlException xe)
            {
                MessageBox.Show(string.Format(Properties.Resources.baspersistanceReadDataMsgboxValue02, Environment.NewLine, xe.Message), string.Empty, MessageBoxButtons.OK, MessageBoxIcon.Error);
                appSettings = null;
            }
            finally
            {
                fileStream?.Close();
            }

            // CleanSoapStream returns a different path only when it wrote a rewritten temporary
            // copy; that copy is deleted, while the extracted file or the user's own file is left
            // to the folder cleanup or kept.
            if (FullFilePath != FNameToLoad)
            {
                if (File.Exists(FullFilePath)) { File.Delete(FullFilePath); }
            }

            // Failure to remove the scratch folder is ignored so that it cannot undo a successful
            // read.
            try
            { if (IsZipped) { Directory.Delete(tempDirPath, true); } }
            catch (Exception)
            { }

            // A file that could not be read has been reported; the open coordination stays.
            if (appSettings == null)
            {
                return false;
            }

            // Replaces the whole coordination with the file's contents; only after that are the
            // file name and the "NewDataLoaded" event updated.
            Store_Deserialized_Data_in_Collections(appSettings);
            DataFileName = Filename;

            PropertyChanged?.Invoke(this, new PropertyChangedEventArgs("NewDataLoaded"));
            ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(0, null));
            return true;
        }

        /// <summary>
        /// Builds the list that is serialized, in this order: this object (for its settings), the
        /// customer, the analog and digital channels, then contacts and zone assignments unless
        /// saving as version 4, then every RF system that is not a candidate, then broadcast data,
        /// active zones and sweep sets unless saving as version 4. Progress is raised along the
        /// way, but only when the running step count reaches a multiple of 10.
        /// </summary>
        private ArrayList PackageDataToSerialize()
        {
            // Estimates the number of progress steps. For example, 10 analog and 5 digital
            // channels, 4 zones, 80 systems and 1 assignment with nothing else give 2 + 10 + 5 + 4
            // + 80 + 1 + 10 = 112.
            int TotalSteps = 2  //clsCoordination Settings
                + NTSCCollection.Count + DTVCollection.Count + Active_Zones.Count
                + RFSystemCollection.Count + FCCDataCollection.Count
                + SweepDataCollection.Count + ContactCollection.Count
                + _Zone_Assignments.Count
                + 10;  // Cell Blocks and Customer

            int Step = 0;
            ArrayList appData = new ArrayList();

            // Stored first so that GetObjectData writes the settings. On load, the item of this
            // type is found by its type, not by its position.
            appData.Add(this);
            // At step 0 the percentage is 0 and 0 % 10 is 0, so the first report is always 0.
            // Later, with 112 steps, step 20 reports Convert.ToInt32(17.86) = 18.
            int ProgressPercentage = Convert.ToInt32((double)(Step / (double)TotalSteps) * 100);
            if (Step % 10 == 0) // Update progress bar only once for every 10 progress steps
            {   //SaveMenuStrip will reset progress bar to 0.
                ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(ProgressPercentage, null));
            }

            appData.Add(Customer);
            Step++;
            ProgressPercentage = Convert.ToInt32((double)(Step / (double)TotalSteps) * 100);
            if (Step % 10 == 0)  {
                ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(ProgressPercentage, null));
            }

            foreach (clsNTSC NTSC in _NTSCCollection.ToList)
            {
                appData.Add(NTSC);
            }
            Step = Step + NTSCCollection.Count;
            ProgressPercentage = Convert.ToInt32((double)(Step / (double)TotalSteps) * 100);
            if (Step % 10 == 0)  {
                ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(ProgressPercentage, null));
            }

            foreach (clsDTV DTV in _DTVCollection.ToList)
            {
                appData.Add(DTV);
            }
            Step = Step + DTVCollection.Count;
            ProgressPercentage = Convert.ToInt32((double)(Step / (double)TotalSteps) * 100);
            if (Step % 10 == 0)  {
                ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(ProgressPercentage, null));
            }

            // Version 4 files leave out contacts and zone assignments, and their steps are not
            // counted either.
            if (!SaveAsVer4)
            {
                foreach (clsContact ContactsList in _ContactCollection.ToList)
                {
                    appData.Add(ContactsList);
                }
                Step = Step + _ContactCollection.Count;
                ProgressPercentage = Convert.ToInt32((double)(Step / (double)TotalSteps) * 100);
                if (Step % 10 == 0)
                {
                    ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(ProgressPercentage, null));
                }

                foreach (clsZone_Assignment assignment in _Zone_Assignments.ToList)
                {
                    appData.Add(assignment);
                }
                Step = Step + _Zone_Assignments.Count;
                ProgressPercentage = Convert.ToInt32((double)(Step / (double)TotalSteps) * 100);
                if (Step % 10 == 0)
                {
                    ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(ProgressPercentage, null));
                }
            }

            int ProgressStep = 0;
            //Updating the percentage complete label on each progress step
            // can cause consderable performance degredation.  Doing this
            // only for every ten steps for the last two collections
            // with around 1,000 points in each speeds up load time
            // for these collections
            int ReportingSpeed = _RFSystemCollection.Count > 100 ? 10 : 2;
            // Candidates are skipped, so only real systems are saved and counted toward progress.
            foreach (clsSystem System in _RFSystemCollection)
            {
                if(System.isCandidate) { continue; }
                appData.Add(System);
                ProgressStep++;
                if (ProgressStep % ReportingSpeed == 0)
                {
                    // Progress moves in blocks of ReportingSpeed systems. With 150 systems it
                    // grows by 10 after every 10th saved system; with 60 systems it grows by 2
                    // after every 2nd. A last partial block is not added to the count.
                    Step = Step + ReportingSpeed;
                    ProgressPercentage = Convert.ToInt32((double)(Step / (double)TotalSteps) * 100);
                    if (Step % 10 == 0)
                    {
                        ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(ProgressPercentage, null));
                    }
                }
            }

            // Broadcast data, active zones and sweep sets are left out of version 4 files, so a
            // version 4 file loads with default zones.
            if (!SaveAsVer4)
            {
                ProgressStep = 0;
                ReportingSpeed = FCCDataCollection.Count > 100 ? 10 : 5;
                foreach (clsBroadcastData FCC in FCCDataCollection.ToList())
                {
                    appData.Add(FCC);
                    ProgressStep++;
                    if (ProgressStep % ReportingSpeed == 0)
                    {
                        Step = Step + ReportingSpeed;
                        ProgressPercentage = Convert.ToInt32((double)(Step / (double)TotalSteps) * 100);
                        if (Step % 10 == 0)
                        {
                            ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(ProgressPercentage, null));
                        }
                    }
                }

                foreach (clsActiveSpectrumZone zone in _Active_Zones.ToList)
                {
                    appData.Add(zone);
                }

                Step = Step + Active_Zones.Count;
                ProgressPercentage = Convert.ToInt32((double)(Step / (double)TotalSteps) * 100);
                if (Step % 10 == 0)
                {
                    ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(ProgressPercentage, null));
                }

                //_SweepDataCollection has been initialized so everything will copy over
                foreach (clsSweepDataSet SweepData in _SweepDataCollection.ToList)
                {
                    appData.Add(SweepData);
                }
                Step = Step + SweepDataCollection.Count;
                ProgressPercentage = Convert.ToInt32((double)(Step / (double)TotalSteps) * 100);
                if (Step % 10 == 0)
                {
                    ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(ProgressPercentage, null));
                }
            }

            return appData;
        }

        /// <summary>
        /// Rebuilds the coordination from a deserialized list. It resets everything with
        /// NewCoordination, applies the settings and broadcast types from the stored coordination
        /// object, then sorts each remaining item into a collection by its exact runtime type.
        /// Afterwards it fixes up the sweep points, separations and zones, and clears the dirty
        /// flags. _isLoadingData is true for the duration.
        /// </summary>
        private void Store_Deserialized_Data_in_Collections(ArrayList appData)
        {
            NewCoordination();     //Sets the PropertyChanged for new collection issue

            // These objects serve only as type samples for the exact GetType comparisons below; a
            // subclass of one of these types matches no branch and is dropped.
            clsDTV DTV = new clsDTV();
            clsNTSC NTSC = new clsNTSC();
            clsFCCData FCC = new clsFCCData();
            clsActiveSpectrumZone Active_Zone = new clsActiveSpectrumZone("Temp", 0, 0, false);
            clsBroadcastData FCCData = new clsBroadcastData();
            clsSweepDataPoint con_SweepData = new clsSweepDataPoint(0f, 0f);
            clsSweepDataSet SweepData = new clsSweepDataSet();
            clsContact Contacts = new clsContact(string.Empty, string.Empty, string.Empty, "", "");
            clsZone_Assignment Zone_Assignment = new clsZone_Assignment("x", "", true, LockStatus.INHERIT);
            clsSystem tmpSystem = new clsSystem();

            //Initialize default incase they don't exixt in the selected data file
            AnalogBroadcastType = Analog_Broadcast_Type.NTSC;
            // Defaults apply when the file holds no coordination object. The analog type is set
            // first because it rebuilds the collections that the digital setter writes to.
            DigitalBroadcastType = Digital_Broadcast_Type.ATSC;

            ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(0, null));

            // Exposed through isLoadingData, so other code can tell that a load is in progress.
            _isLoadingData = true; //Prevents some tedioius recalculations.

            bool Has_Zones = false;

            int ProgressStep = 0;
            // If the manageable data from the Invoke is packaged as the collection
            // appSettings, then each element if that array must have been retrieved
            // by the serializer (SOAP) as a separate entity based on its type.

            // Deserialize the parameters object first.
            // The object must be extracted from appSettings and cast as clsCoordination.
            foreach (object item in appData)
            {
                // This item was built by the deserializing constructor, which already read the
                // settings from the file. Only the first such item is used.
                if (item.GetType() == this.GetType()) // this = clsCoordination
                {
                    clsCoordination tmpCoordination = (clsCoordination)item;
                    AnalogBroadcastType = tmpCoordination.AnalogBroadcastType;
                    DigitalBroadcastType = tmpCoordination.DigitalBroadcastType;
                    ActiveZoneName = tmpCoordination.ActiveZoneName;

                    // Copies the loaded settings into this live object; the broadcast types and
                    // zone name are copied just above because MergeWith leaves them out.
                    tmpCoordination.MergeWith(this);

                    ProgressStep++;
                    break;
                }
            }
            // After the broadcast type, whose change recreates the default zones.
            _Active_Zones.Clear();

            // A second pass over every item, including the coordination object, which matches no
            // branch but still counts toward progress.
            foreach (object item in appData)
            {
                // Only the channel of each stored digital or analog entry is passed to Add, not
                // the stored object itself.
                if (item.GetType() == DTV.GetType())
                {
                    _DTVCollection.Add(((clsDTV)item).Channel);
                }
                else if (item.GetType() == NTSC.GetType())
                {
                    _NTSCCollection.Add(((clsNTSC)item).Channel);
                }
                else if (item.GetType() == Active_Zone.GetType())
                {
                    _Active_Zones.Add((clsActiveSpectrumZone)item);
                    Has_Zones = true;
                }
                else if (item.GetType() == FCC.GetType())
                {
                    // This burdensome routing is not anticipated for any
                    // newly created datafile, only for older datafiles.
                    FCCDataCollection.Add((clsFCCData)item);
                }
                else if (item.GetType() == FCCData.GetType())
                {
                    FCCDataCollection.Add((clsBroadcastData)item);
                }
                else if (item.GetType() == Customer.GetType())
                {
                    // The loaded customer replaces the one NewCoordination created, so it is
                    // subscribed again to keep its changes relayed.
                    _Customer = (clsCustomer)item;
                    _Customer.PropertyChanged += new PropertyChangedEventHandler(Settings_PropertyChanged);
                }
                else if (item.GetType() == tmpSystem.GetType())
                {
                    _RFSystemCollection.Add((clsSystem)item);
                }
                else if (item.GetType() == con_SweepData.GetType())
                {
                    // < Probably obsolete >
                    SweepData.Add((clsSweepDataPoint)item);
                }
                else if (item.GetType() == SweepData.GetType())
                {
                    _SweepDataCollection.Add((clsSweepDataSet)item);
                }
                else if (item.GetType() == Contacts.GetType())
                {
                    // Added 1.9.0.17
                    _ContactCollection.Add((clsContact)item);
                }
                else if (item.GetType() == Zone_Assignment.GetType())
                {
                    // Added 1.9.0.18
                    _Zone_Assignments.Add((clsZone_Assignment)item);
                }

                ProgressStep++;
                // Progress is measured against the total number of items. With 200 items, step 10
                // reports 5 percent. ProgressStep already starts at 1 when a coordination object
                // was found.
                int ProgressPercentage =
                                    Convert.ToInt32((double)ProgressStep / appData.Count * 100);
                if (ProgressStep % 10 == 0) // Update progress bar only once for every 10 progress steps 
                {
                    ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(ProgressPercentage, null));
                }
            }

            // Loose sweep points collected in the loop are grouped into one extra sweep set, added
            // only when there was at least one.
            if (SweepData.Count > 0)
            {
                _SweepDataCollection.Add(SweepData);
            }

            // Separations of exactly 10000, 10000 and 0 are taken as a sign that the file carries
            // no real values, and the user is asked whether to use the application defaults
            // instead.
            if (PictureLowSep == 10000 && PictureHighSep == 10000 && ColorSep == 0)
            {
                if (MessageBox.Show(
                          string.Format(Properties.Resources.baspersistanceReadDataMsgboxValue03, Environment.NewLine),
                          Properties.Resources.baspersistanceReadDataMsgboxTitle03
                          , MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    == DialogResult.Yes)
                {
                    PictureLowSep = Properties.Settings.Default.PICTURELOWSep;
                    PictureHighSep = Properties.Settings.Default.PICTUREHIGHSep;
                    ColorSep = Properties.Settings.Default.COLORSep;
                }
            }

            // A file without zones gets the default zones for the loaded analog type; a file with
            // zones has its cellular blocks detected from those zones.
            if (!Has_Zones)
            {
                _Active_Zones.CreateDefaultZones(AnalogBroadcastType);
            } else
            {
                _Active_Zones.DetectCellularBlocks(CellularBlocks);
            }

            // Runs after every Add, MergeWith and zone change, so the freshly loaded data reads as
            // unchanged.
            Clear_Dirty();


            _isLoadingData = false;
        }

        /// <summary>
        /// Shows the save dialog and returns true only for OK. When the user picks the second
        /// filter it asks for confirmation: OK sets the version 4 flag, Cancel makes the result
        /// false and leaves the flag as it was. The chosen path is passed back through the ref
        /// parameter.
        /// </summary>
        private bool Save_As(ref string FileName)
        {
            // Show the save as dialog box (or the browse dialog box if 
            // SaveAsDialog is false).
            //
            // Wrap with in "using creates the opportunity
            //for the dispose to be implicit. ">_>
            using (SaveFileDialog TVSave = new SaveFileDialog())
            {
                DialogResult result = DialogResult.None;
                bool is_ok = false;
                // The current data file name takes priority over any name passed in. Only when
                // both are empty is the customer's show name used, after Program.Clean_Filename
                // has processed it.
                if (DataFileName != null && !String.IsNullOrEmpty(DataFileName))
                {
                    FileName = DataFileName;  // Replace base name from gstrDataFileName
                }
                else if (String.IsNullOrEmpty(FileName))
                {
                    FileName = Customer.ShowName;
                    Program.Clean_Filename(ref FileName);
                }

                TVSave.Title = Properties.Resources.baspersistanceSaveDialog;
                TVSave.Filter = "Intermod Analysis Files (*.dralavia)|*.dralavia|" +
                    "Intermod Analysis Version 4 Files (*.dralavia)|*.dralavia|All files (*.*)|*.*";
                TVSave.FilterIndex = 1;
                TVSave.DefaultExt = ".dralavia";
                TVSave.AddExtension = true;
                TVSave.FileName = FileName;


                result = TVSave.ShowDialog();

                if (result == DialogResult.OK)
                {
                    is_ok = true;
                    FileName = TVSave.FileName;
                    // 1=DRALAVIA 2=DRALAVIA4 3=All Files
                    if (TVSave.FilterIndex == 2)
                    {
                        // The default button is Cancel, so pressing Enter does not save in the
                        // reduced format.
                        if (MessageBox.Show(
                            "The data file will be saved in a format compatible with DRALAVIA version 4." +
                            $"{Environment.NewLine}Some information related to newer DRALAVIA features will not be saved in this format.{Environment.NewLine}{Environment.NewLine}" +
                            "Choose Cancel to exit without saving or OK to save the file in the older format."
                            , "Confirm Save as Version 4"
                            , MessageBoxButtons.OKCancel
                            , MessageBoxIcon.Question
                            , MessageBoxDefaultButton.Button2
                            ) == DialogResult.OK) {
                            _SaveAsVer4 = true;
                        } else {
                            is_ok = false;
                        }
                    }

                }
                else if (result == DialogResult.Cancel)
                {
                    is_ok = false;
                }

                // A dialog result other than OK or Cancel also returns false.
                return is_ok;
            }
        }

        /// <summary>
        /// Rebuilds a Guid from an element whose children _a to _k hold its parts: an Int32, two
        /// Int16 values and eight bytes, in the order the Guid constructor takes them. A missing
        /// child makes First() throw, and a value out of range for its type makes the conversion
        /// throw.
        /// </summary>
        private static Guid GuidFromString(XElement strGuid)
        {
            System.Guid decodedGuid = new Guid(
                Convert.ToInt32(strGuid.Descendants("_a").First().Value),
                Convert.ToInt16(strGuid.Descendants("_b").First().Value),
                Convert.ToInt16(strGuid.Descendants("_c").First().Value),
                Convert.ToByte(strGuid.Descendants("_d").First().Value),
                Convert.ToByte(strGuid.Descendants("_e").First().Value),
                Convert.ToByte(strGuid.Descendants("_f").First().Value),
                Convert.ToByte(strGuid.Descendants("_g").First().Value),
                Convert.ToByte(strGuid.Descendants("_h").First().Value),
                Convert.ToByte(strGuid.Descendants("_i").First().Value),
                Convert.ToByte(strGuid.Descendants("_j").First().Value),
                Convert.ToByte(strGuid.Descendants("_k").First().Value)
                );
            return decodedGuid;

        }


        /// <summary>
        /// Edit member names and class namespaces to match the new version
        /// </summary>
        private static string CleanSoapStream(string FileName)
        {
            // Rewrites a SOAP file so that it matches the current class layout. Guid parts become
            // a single Guid text, colour structures become one ARGB integer, typed decimals, dates
            // and enums become plain text, whitespace-only text is wrapped in CDATA, and mvarModel
            // becomes mvarBaseModel. It returns a new temporary file when anything changed,
            // otherwise the original path; the caller deletes the temporary copy.
            bool dirty = false;

            //===================================
            // Cleanup GUID's
            //===================================
            XDocument doc = new XDocument();
            doc = XDocument.Load(FileName, LoadOptions.PreserveWhitespace);
            // Each mvarGuid element is replaced by a _Guid element holding the Guid in its
            // standard hyphenated text form.
            var mvarGuids = doc.Descendants("mvarGuid").ToList();
            if (mvarGuids.Count() > 0)
            {
                dirty = true;
                foreach (XElement mvarGuid in mvarGuids)
                {
                    mvarGuid.ReplaceWith(XElement.Parse("<" + "_Guid" + ">" + GuidFromString(mvarGuid) + "</" + "_Guid" + ">"));
                }

            }

            // Contact identifiers get the same treatment, written into _ContactGuid.
            var mvarContactIDs = doc.Descendants("_ContactID").ToList();
            if (mvarContactIDs.Count() > 0)
            {
                dirty = true;
                foreach (XElement mvarContactID in mvarContactIDs)
                {
                    mvarContactID.ReplaceWith(XElement.Parse("<" + "_ContactGuid" + ">" + GuidFromString(mvarContactID) + "</" + "_ContactGuid" + ">"));
                }
            }

            //===================================
            // Cleanup Colors
            //===================================

            var mvarColors = doc.Descendants("mvarColor").ToList();
            // Each colour gets one value by priority: a non-empty name first, then a non-zero
            // known-colour number, then a non-zero ARGB value. When all three are absent it
            // becomes Color.Empty, which writes 0.
            if (mvarColors.Count() > 0)
            {
                foreach (XElement mvarColor in mvarColors)
                {
                    dirty = true;
                    Color colordecoded = Color.Empty;
                    // A field left empty reads as "" or 0. The stored value is the unsigned ARGB.
                    string ColorName = (string)mvarColor.Descendants("name").FirstOrDefault() ?? string.Empty;
                    // A missing knownColor or value child converts from a null string to 0, which
                    // counts as not set.
                    short KnownColorNumber = Convert.ToInt16((string)mvarColor.Descendants("knownColor").FirstOrDefault());
                    long ColorValue = Convert.ToInt64((string)mvarColor.Descendants("value").FirstOrDefault());
                    if (ColorName.Length > 0)
                    {
                        if (colordecoded.IsEmpty) { colordecoded = Color.FromName(ColorName); }
                    }
                    if (KnownColorNumber != 0)
                    {
                        if (colordecoded.IsEmpty) { colordecoded = Color.FromKnownColor((KnownColor)KnownColorNumber); }
                    }
                    if (ColorValue != 0)
                    {
                        if (colordecoded.IsEmpty) { colordecoded = Color.FromArgb((int)ColorValue); }
                    }
                    // The stored number is Color.ToArgb(), a signed 32-bit value.
                    mvarColor.ReplaceWith(XElement.Parse("<" + "_Color" + ">" + colordecoded.ToArgb() + "</" + "_Color" + ">"));
                }
            }

            //===================================
            // Untype decimals, dates and enums: Mono's SoapFormatter reads a typed xsd:decimal or
            // enum as 0 and fails on xsd:dateTime; as text (an enum as its number),
            // SerializationInfo converts them with the invariant culture.
            //===================================
            foreach (XAttribute xsiType in doc.Descendants().Attributes(XName.Get("type", "http://www.w3.org/2001/XMLSchema-instance")).ToList())
            {
                // The type name is the part after the colon, with XML name escapes decoded, looked
                // up in this assembly under the DRALAVIA namespace. A value without a colon is
                // used whole, because IndexOf returns -1.
                Type EnumType = typeof(clsCoordination).Assembly.GetType("DRALAVIA." + XmlConvert.DecodeName(xsiType.Value.Substring(xsiType.Value.IndexOf(':') + 1)));
                if (EnumType != null && EnumType.IsEnum)
                {
                    // An enum's member name is replaced by its number in invariant text; for
                    // example "PAL_I" becomes "3". Enum.Parse in the deserializing constructor
                    // accepts that number.
                    xsiType.Parent.Value = Convert.ToInt32(Enum.Parse(EnumType, xsiType.Parent.Value)).ToString(CultureInfo.InvariantCulture);
                }
                else if (xsiType.Value != "xsd:decimal" && xsiType.Value != "xsd:dateTime")
                {
                    continue;
                }
                // Enum, decimal and dateTime values lose their type attribute; every other type
                // attribute is kept by the continue above.
                xsiType.Remove();
                dirty = true;
            }
            // Mono's reader drops a text of blanks alone (the Generic model's range " "): as CDATA it stays.
            foreach (XElement Blank in doc.Descendants().Where(Leaf => !Leaf.HasElements && Leaf.Value.Length > 0 && Leaf.Value.Trim().Length == 0).ToList())
            {
                // Only leaves whose whole text is whitespace are wrapped; elements with children
                // are never touched.
                Blank.ReplaceNodes(new XCData(Blank.Value));
                dirty = true;
            }

            //===================================
            // Cleanup BaseModels
            //===================================
            var mvarModels = doc.Descendants("mvarModel").ToList();
            // When the parent already holds an mvarBaseModel, the mvarModel element is removed;
            // otherwise it is renamed to mvarBaseModel with the same text.
            if (mvarModels.Count() > 0)
            {
                foreach (XElement mvarModel in mvarModels)
                {
                    dirty = true;
                    if (mvarModel.Parent.Descendants("mvarBaseModel").ToList().Count() > 0)
                    {
                        mvarModel.Remove();
                    } else
                    {
                        string modelValue = mvarModel.Value;
                        mvarModel.ReplaceWith(XElement.Parse("<" + "mvarBaseModel" + ">" + modelValue + "</" + "mvarBaseModel" + ">"));
                    }
                }
            }


            // The rewritten XML goes to a new temporary file and the input file is never changed.
            if (dirty)
            {
                string UpdatedFile = System.IO.Path.GetTempFileName();
                doc.Save(UpdatedFile);
                return UpdatedFile;
            }
            else
            {
                return FileName;
            }
        }

        /// <summary>
        /// Writes the given systems to an XML file chosen by the user, as a SOAP-serialized
        /// ArrayList with no zip and no version rewrite. The suggested name comes from the first
        /// zone in the collection and the show name, so the collection must list at least one zone.
        /// </summary>
        internal void Export_Zone(colSystem colExport)
        {
            // '''
            // ''' Ported from frmLists where colExport
            // ''' was a collection used for processing.
            // '''

            int Export_Dialog_Result = 0;
            // Normal file save/name
            string Export_File = string.Format(Properties.Resources.baspersistanceExportFileName, colExport.Zone_List[0], Customer.ShowName) ;
            // Program.Clean_Filename may change the suggested name through the ref parameter
            // before the dialog shows it.
            Program.Clean_Filename(ref Export_File);

            ArrayList appSettings = new ArrayList();
            SaveFileDialog Export_Dialog = new SaveFileDialog
            {
                Title = Properties.Resources.baspersistanceSaveDialog,
                Filter = Properties.Resources.basPersistanceXMLFileFilterString,
                DefaultExt = ".xml",
                AddExtension = true,
                FileName = Export_File
            };

            using (Export_Dialog)
            {
                // Cancel returns without writing; any other non-OK result keeps the suggested name
                // and writes to it.
                Export_Dialog_Result = (int)Export_Dialog.ShowDialog();
                if (Export_Dialog_Result == (int)DialogResult.OK)
                {
                    Export_File = Export_Dialog.FileName;
                }
                else if (Export_Dialog_Result == (int)DialogResult.Cancel)
                {
                    return;
                }
            }

            // Only the systems are stored; an import later keeps only items of type clsSystem.
            foreach (clsSystem System in colExport)
            {
                appSettings.Add(System);
            }
            // Write Collection.
            FileStream fileStream = null;
            SoapFormatter SoapFormat = new SoapFormatter();
            try
            {
                // FileMode.Create overwrites an existing file of the same name.
                fileStream = new FileStream(Export_File, FileMode.Create, FileAccess.Write);
                SoapFormat.Serialize(fileStream, appSettings);
            }
            catch (SerializationException Exception)
            {
                Console.WriteLine(string.Format(Properties.Resources.consoleMsgValue01, Exception.Message));
                throw;
            }
            finally
            {
                fileStream.Close();
            }
        }

        /// <summary>
        /// Loads systems from a SOAP XML export and merges them into the current list. A clash with
        /// an existing zone name forces the user to enter a new name. When the list already has
        /// systems, each imported system whose frequency matches an existing one is shifted until
        /// it does not; when the list is empty, the imported collection replaces it.
        /// </summary>
        public void Import_Zone()
        {
            colSystem ImportCollection = new colSystem();
            clsSystem System = new clsSystem();
            ArrayList appSettings = new ArrayList();

            int Restore_Dia_Result = 0;
            // Normal file save/name
            string Import_File = String.Empty;
            string TempFile = string.Empty;
            string Prompt_Rename = string.Empty;
            string Rename = string.Empty;

            OpenFileDialog Import_Dialog = new OpenFileDialog
            {
                Multiselect = false,
                Title = Properties.Resources.baspersistanceOpenDialog,
                Filter = Properties.Resources.basPersistanceXMLFileFilterString,
                DefaultExt = ".xml",
                AddExtension = true,
                FileName = Import_File
            };

            using (Import_Dialog)
            {
                Restore_Dia_Result = (int)Import_Dialog.ShowDialog();
                if (Restore_Dia_Result == (int)DialogResult.OK)
                {
                    Import_File = Import_Dialog.FileName;
                }
                else if (Restore_Dia_Result == (int)DialogResult.Cancel)
                {
                    return;
                }
            }

            if (!File.Exists(Import_File))
            {
                return;
            }

            // The import file passes through the same rewrite as full data files, so older exports
            // load too.
            String FullFilePath = CleanSoapStream(Import_File);

            FileStream fileStream = null;
            try
            {
                fileStream = new FileStream(FullFilePath, FileMode.Open, FileAccess.Read);
                SoapFormatter soapFormatter = new SoapFormatter();
                soapFormatter.Binder = new DRALAVIAClassBinder();
                appSettings = (ArrayList)soapFormatter.Deserialize(fileStream);
            }
            catch (SerializationException Exception)
            {
                Console.WriteLine(string.Format(Properties.Resources.consoleMsgValue03, Exception.Message));
                throw;
            }
            finally
            {
                fileStream.Close();
            }
            // The rewritten temporary copy is deleted; the user's file is never changed.
            if(FullFilePath != Import_File)
            {
                if(File.Exists(FullFilePath)) { File.Delete(FullFilePath); }
            }

            // Two progress steps for each item: one while reading and one while merging. With 50
            // items, reading ends at 50 percent.
            int ImportSteps = appSettings.Count * 2;
            int StepNum = 0;
            // Items of any other type are ignored but still counted toward progress.
            foreach (object item in appSettings)
            {
                if (item.GetType() == System.GetType())
                {
                    ImportCollection.Add((clsSystem)item);
                }
                StepNum++;
                ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(Convert.ToInt32((double)StepNum / (double)ImportSteps * 100), null));
            }

            //' If zone name already exists Or the number of zones exceeds the
            //' validation limit of 25, the axone must be immediately renamed.
            //' If automation conflict detected Then
            //'     the original import file name is clipped to 20 characters
            //'     and a date/time stamp is added.
            foreach (string Zone in RFSystemCollection.Zone_List)
            {
                // Only the first imported zone name is compared with each existing zone.
                if (ImportCollection.Zone_List[0] == Zone)
                {
                    // The suggested new name is the file name without its folder and without a
                    // trailing ".xml" in any case.
                    string[] TempName = Import_File.Split('\\', Path.DirectorySeparatorChar);
                    TempFile = TempName[TempName.GetUpperBound(0)];
                    if (TempFile.EndsWith(".xml", StringComparison.OrdinalIgnoreCase))
                    {
                        TempFile = TempFile.Substring(0, TempFile.Length - 4);
                    }
                    // Asks again while the entry still equals the clashing zone. An empty entry
                    // ends the whole import, and nothing is added.
                    do
                    {
                        Rename = Program.InputBox(
                                string.Format(
                                Properties.Resources.baspersistanceImportZoneInputboxMsgValue
                                , Environment.NewLine)
                                , Properties.Resources.baspersistanceImportZoneInputboxMsgTitle, 
                                TempFile);
                        if (string.IsNullOrEmpty(Rename)) return;
                    } while (Rename == Zone);

                    // Every imported system is moved to the new zone, not only those in the
                    // clashing zone.
                    foreach (clsSystem import in ImportCollection)
                    {
                        System = import;
                        import.Zone = Rename;
                    }
                }
            }

            // Systems are merged one at a time into a non-empty list; each one is checked against
            // the list as it stands, including systems added earlier in this import.
            if (RFSystemCollection.Count > 0)
            {
                //Ported VBA Macro: File--> Append Zones to...
                //Copies the imported system into a Temporary space with a
                //common name set, looks for any frequency copies, shifts over
                //the imported system and adds it to the current world
                foreach (clsSystem _System in ImportCollection)
                {
                    System = _System;

                    //shifts any frequency collision (which will many because we're
                    //looking for any system, but the custom was one step at a time)
                    //
                    //This loop manages to shift a system up/down 100 kHz
                    //while maintaining its "step" from its original entries
                    //in the step of 5k.  There should be some rounding concern...
                    //but there is not.
                    bool gotcoll = false;
                    // Repeats the scan after each shift until no existing system has the same
                    // frequency. For example, with 500.0000 and 500.0001 present, an imported
                    // 500.0000 ends at 500.0002. Each shifted system is marked NOT_COORDINATED,
                    // and one notice is shown at the end.
                    do
                    {
                        gotcoll = false;
                        foreach (clsSystem current in RFSystemCollection)
                        {
                            if (_System.Freq == current.Freq)
                            {
                                _System.Increment_Freq_by_Offset(.0001M);
                                _System.Status = clsSystem.CoordStatus.NOT_COORDINATED;
                                gotcoll = true;
                                Prompt_Rename = string.Format(Properties.Resources.baspersistanceImportZoneStrMsgValue, Environment.NewLine);
                                break;
                            }
                        }
                    } while (gotcoll);
                        
                    // The system object itself is added, so the imported collection and the live
                    // list share the same instances.
                    RFSystemCollection.Add(_System);
                    StepNum++;
                    ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(Convert.ToInt32((double)StepNum / (double)ImportSteps * 100), null));
                }
            } else
            {
                // When the current list is empty, the imported collection becomes the live
                // collection as it is, with no frequency checks.
                _RFSystemCollection = ImportCollection;
                //If World is empty, set the world to the imported
                //data set
                //Prevents having to add a blank zone to the front of a
                //new imported world
            }

            // "Treeview_Init" asks listeners to rebuild their view of the systems; the progress is
            // then reset to 0.
            PropertyChanged?.Invoke(this, new PropertyChangedEventArgs("Treeview_Init"));
            ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(0, null));

            // The notice appears only when at least one frequency was shifted.
            if (!string.IsNullOrEmpty(Prompt_Rename))
            {
                MessageBox.Show(Prompt_Rename, 
                    Properties.Resources.baspersistanceImportZoneStrMsgMsgboxTitle,
                    MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
        }

        /// <summary>
        /// Collection-change notifications from the active zones are turned into a property change
        /// named "ActiveZonesChanged" and relayed like the other changes.
        /// </summary>
        internal void Active_Zones_Collection_Changed(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            Settings_PropertyChanged(sender, new PropertyChangedEventArgs("ActiveZonesChanged"));
        }

        /// <summary>
        /// Passes the event on unchanged, keeping the original sender, so listeners can tell which
        /// object changed.
        /// </summary>
        internal void Settings_PropertyChanged(object sender, PropertyChangedEventArgs e)
        {
            string s = e.PropertyName;
            // Just relay the message from the instantiated objects; mvarActiveZone is the
            // only Coordination variable that needs to be set so that the 
            // graphing can operate on the correct CISPR weighting.

            if (PropertyChanged != null)
            {
                PropertyChanged(sender, e);
            }
        }

        /// <summary>
        /// Simply repeat the progress changed from the object that originated it
        /// and pass it on to any observers
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        internal void Calculations_ProgressChanged(object sender, ProgressChangedEventArgs e)
        {
            // Forwards the calculation progress with the calculations object as sender.
            if (ProgressChanged != null)
            {
                ProgressChanged(sender, e);
            }
        }

        /// <summary>
        /// Raises PropertyChanged with this object as sender.
        /// </summary>
        protected void OnPropertyChanged(string name)
        {
            PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(name));
        }

        #endregion
        #endregion

        #region Serialization
        /// <summary>
        /// Called by SoapFormatter for each stored coordination object. It first builds a complete
        /// default coordination from the saved settings, then overwrites each setting from the
        /// file, reading the current key name when present and otherwise the version 4 name. A
        /// setting missing under both names makes the Get call throw SerializationException, which
        /// Read_Data reports as an unreadable file.
        /// </summary>
        public clsCoordination(SerializationInfo info, StreamingContext context)
        {
            Initialize_Coordination_Settings_From_My_Settings();
            NewCoordination();


            // Step through settings in the Deserialization dataset to populate
            // the new istance.
            List<string> SoapSettings = new List<string>();
            SerializationInfoEnumerator serInfo = info.GetEnumerator();
            // Collects every key in the stream so the code can choose between the current and the
            // version 4 names.
            while (serInfo.MoveNext()) { SoapSettings.Add(serInfo.Name); }

            // The fallback names are exactly those written by SaveAsV4, so a version 4 save reads
            // back through these branches.
            UHFIMD3 = SoapSettings.Contains("_UHFIMD3") ? info.GetDecimal("_UHFIMD3") : info.GetDecimal("sglUHFIMD3");
            UHFIMD3tx3 = SoapSettings.Contains("_UHFIMD3tx3") ? info.GetDecimal("_UHFIMD3tx3") : info.GetDecimal("sglUHFIMD3tx3");
            UHFIMD5 = SoapSettings.Contains("_UHFIMD5") ? info.GetDecimal("_UHFIMD5") : info.GetDecimal("sglUHFIMD5");
            UHFIMD7 = SoapSettings.Contains("_UHFIMD7") ? info.GetDecimal("_UHFIMD7") : info.GetDecimal("sglUHFIMD7");
            UHFBANDWIDTH = SoapSettings.Contains("_UHFBANDWIDTH") ? info.GetDecimal("_UHFBANDWIDTH") : info.GetDecimal("sglUHFBANDWIDTH");
            VHFIMD3 = SoapSettings.Contains("_VHFIMD3") ? info.GetDecimal("_VHFIMD3") : info.GetDecimal("sglVHFIMD3");
            VHFIMD3tx3 = SoapSettings.Contains("_VHFIMD3tx3") ? info.GetDecimal("_VHFIMD3tx3") : info.GetDecimal("sglvHFIMD3tx3");
            VHFIMD5 =    SoapSettings.Contains("_VHFIMD5") ? info.GetDecimal("_VHFIMD5") : info.GetDecimal("sglVHFIMD5");
            VHFIMD7 =    SoapSettings.Contains("_VHFIMD7") ? info.GetDecimal("_VHFIMD7") : info.GetDecimal("sglVHFIMD7");
            VHFBANDWIDTH = SoapSettings.Contains("_VHFBANDWIDTH") ? info.GetDecimal("_VHFBANDWIDTH") : info.GetDecimal("sglVHFBANDWIDTH");
            TestColorCarrier = SoapSettings.Contains("_TestColor") ? info.GetBoolean("_TestColor") : info.GetBoolean("gblnTestColor");
            TestIMD3 = SoapSettings.Contains("_TestIMD3") ? info.GetBoolean("_TestIMD3") : info.GetBoolean("gblnTestIMD3");
            TestIMD3tx3 = SoapSettings.Contains("_TestIMD3tx3") ? info.GetBoolean("_TestIMD3tx3") : info.GetBoolean("gblnTestIMD3tx3");
            TestIMD5 = SoapSettings.Contains("_TestIMD5") ? info.GetBoolean("_TestIMD5") : info.GetBoolean("gblnTestIMD5");
            TestIMD7 = SoapSettings.Contains("_TestIMD7") ? info.GetBoolean("_TestIMD7") : info.GetBoolean("gblnTestIMD7");
            // Version 4 separations are integers scaled by 10000; for example, 15000 reads as 1.5.
            PictureLowSep = SoapSettings.Contains("_PictureLowSep") ? info.GetDecimal("_PictureLowSep") : Convert.ToDecimal(info.GetInt64("glngPictureLowSep") / 10000.0);
            PictureHighSep = SoapSettings.Contains("_PictureHighSep") ? info.GetDecimal("_PictureHighSep") : Convert.ToDecimal(info.GetInt64("glngPictureHighSep") / 10000.0);
            ColorSep = SoapSettings.Contains("_ColorSep") ? info.GetDecimal("_ColorSep") : Convert.ToDecimal(info.GetInt64("glngColorSep") / 10000.0);
            IMDWindow = SoapSettings.Contains("_IMDWindow") ? info.GetDecimal("_IMDWindow") : Convert.ToDecimal(info.GetInt64("glngIMDWindow") / 10000.0);
            EnableIMDWindow = SoapSettings.Contains("_EnableIMDWindow") ? info.GetBoolean("_EnableIMDWindow") : info.GetBoolean("gblnEnableIMDWindow");
            IMDWindow_3TX3 = SoapSettings.Contains("_3TXIMDWindow") ? info.GetDecimal("_3TXIMDWindow") : Convert.ToDecimal(info.GetInt64("glng3TXIMDWindow") / 10000.0);
            Enable3TXIMDWindow = SoapSettings.Contains("_Enable3TXIMDWindow") ? info.GetBoolean("_Enable3TXIMDWindow") : info.GetBoolean("gblnEnable3TXIMDWindow");
            // Version 4 ranges are written as Single values, and GetDecimal converts them when
            // they are read.
            _UHFRangeStart = SoapSettings.Contains("_UHFRangeStart") ? info.GetDecimal("_UHFRangeStart") : info.GetDecimal("mvarsngUHFRangeStart");
            _UHFRangeEnd =   SoapSettings.Contains("_UHFRangeEnd") ? info.GetDecimal("_UHFRangeEnd") : info.GetDecimal("mvarsngUHFRangeEnd");
            _VHFRangeStart = SoapSettings.Contains("_VHFRangeStart") ? info.GetDecimal("_VHFRangeStart") : info.GetDecimal("mvarsngVHFRangeStart");
            _VHFRangeEnd =   SoapSettings.Contains("_VHFRangeEnd") ? info.GetDecimal("_VHFRangeEnd") : info.GetDecimal("mvarsngVHFRangeEnd");

            // Enum.Parse accepts both a member name, as SaveAsV4 writes, and numeric text, as
            // CleanSoapStream leaves for current files. Setting the analog type first rebuilds the
            // collections that depend on it.
            if (SoapSettings.Contains("_AnalogBroadcastType"))
            {
                AnalogBroadcastType = (Analog_Broadcast_Type)Enum.Parse(typeof(Analog_Broadcast_Type), info.GetString("_AnalogBroadcastType"), false);
            }
            else
            {
                AnalogBroadcastType = (Analog_Broadcast_Type)Enum.Parse(typeof(Analog_Broadcast_Type), info.GetString("mvarAnalogBroadcastType"), false);
            }

            if (SoapSettings.Contains("_DigitalBroadcastType"))
            {
                DigitalBroadcastType = (Digital_Broadcast_Type)Enum.Parse(typeof(Digital_Broadcast_Type), info.GetString("_DigitalBroadcastType"), false);
            }
            else
            {
                DigitalBroadcastType = (Digital_Broadcast_Type)Enum.Parse(typeof(Digital_Broadcast_Type), info.GetString("mvarDigitalBroadcastType"), false);
            }

            // Assigns the field directly, so no ActiveZoneName event is raised during
            // deserialization.
            _ActiveZoneName = SoapSettings.Contains("_ActiveZone") ? info.GetString("_ActiveZone") : info.GetString("mvarActiveZone");

            // The key is looked up under the current name, then the version 4 name, and finally
            // falls back to the application setting, so a file missing this flag still loads.
            if (SoapSettings.Contains("_TestActiveSpectrum")) 
                { TestActiveSpectrum = info.GetBoolean("_TestActiveSpectrum");  }
            else if (SoapSettings.Contains("gblnTestActiveSpectrum")) 
                {   TestActiveSpectrum = info.GetBoolean("gblnTestActiveSpectrum");  }
            else { TestActiveSpectrum = Properties.Settings.Default.TestActiveSpectrum; }


            //OK - the tale of TestActiveSpectrum, which is new in DRALAVIA 5.
            // Normal condition, we recently updated DRALAVIA 5 and use option in a new zone
            // Condition 2, we had existing data and use of DRALAVIA5 load converted it from DRALAVIA4.  No Active Zones == have to discard
            // Condition 3, we had existing data and didn't use the active spectrum. Have to discard.
            // Condition 4, we had existing data from a saveas 3.9.5, an existing variable with false

            SubscribeToEvents();
        }

        /// <summary>
        /// The format depends on this instance's SaveAsVer4 flag, which Save_As sets and Write_Data
        /// clears after serializing.
        /// </summary>
        void ISerializable.GetObjectData(SerializationInfo info, StreamingContext context)
        {
            if (SaveAsVer4)
            {
                SaveAsV4(info);
                return;
            }
            ISerializable_GetObjectData(info);
        }

        /// <summary>
        /// Current format: each setting under its underscore name, with decimals, booleans and
        /// enums written as they are.
        /// </summary>
        private void ISerializable_GetObjectData(SerializationInfo info)
        {
            info.AddValue("_UHFIMD3", UHFIMD3);
            info.AddValue("_UHFIMD3tx3", UHFIMD3tx3);
            info.AddValue("_UHFIMD5", UHFIMD5);
            info.AddValue("_UHFIMD7", UHFIMD7);
            info.AddValue("_UHFBANDWIDTH", UHFBANDWIDTH);
            info.AddValue("_VHFIMD3", VHFIMD3);
            info.AddValue("_VHFIMD3tx3", VHFIMD3tx3);
            info.AddValue("_VHFIMD5", VHFIMD5);
            info.AddValue("_VHFIMD7", VHFIMD7);
            info.AddValue("_VHFBANDWIDTH", VHFBANDWIDTH);
            info.AddValue("_TestColor", TestColorCarrier);
            info.AddValue("_TestIMD3", TestIMD3);
            info.AddValue("_TestIMD3tx3", TestIMD3tx3);
            info.AddValue("_TestIMD5", TestIMD5);
            info.AddValue("_TestIMD7", TestIMD7);
            info.AddValue("_TestActiveSpectrum", TestActiveSpectrum);
            info.AddValue("_PictureLowSep", PictureLowSep);
            info.AddValue("_PictureHighSep", PictureHighSep);
            info.AddValue("_ColorSep", ColorSep);
            info.AddValue("_IMDWindow", IMDWindow);
            info.AddValue("_EnableIMDWindow", EnableIMDWindow);
            info.AddValue("_3TXIMDWindow", IMDWindow_3TX3);
            info.AddValue("_Enable3TXIMDWindow", Enable3TXIMDWindow);
            // Written through the getters, so an unset range of zero or below is saved as the
            // default graph limit from the settings.
            info.AddValue("_UHFRangeStart", RangeUHFStart);
            info.AddValue("_UHFRangeEnd", RangeUHFEnd);
            info.AddValue("_VHFRangeStart", RangeVHFStart);
            info.AddValue("_VHFRangeEnd", RangeVHFEnd);
            // Enums are written with their type, and CleanSoapStream turns them into numbers when
            // the file is read again.
            info.AddValue("_AnalogBroadcastType", AnalogBroadcastType);
            info.AddValue("_DigitalBroadcastType", DigitalBroadcastType);
            info.AddValue("_ActiveZone", _ActiveZoneName);
        }

        /// <summary>
        /// Writes the version 4 layout. AssemblyName and FullTypeName are changed so that the
        /// object is recorded as DRALAVIA.clsParameters in the named assembly version, and the
        /// values go under the version 4 key names and types.
        /// </summary>
        private void SaveAsV4(SerializationInfo info)
        {
            // Back to an older version generates nonstandard SOAP namespaces
            // Later xmlSoap versions are compatible, but the older ones wont
            // accept the namespaces used by later releases.
            // Another way to accomplish this would have been to implement
            // ISurrogateSelector in the Formatter
            info.AssemblyName = "Intermodulation%20Analysis%20.Net" +
                            "%2C%20" +
                            "Version%3D4.8.8.0" +
                            "%2C%20" +
                            "Culture%3Dneutral" +
                            "%2C%20" +
                            "PublicKeyToken%3Dnull";
            // With this type name recorded, the object reads back under that name through the
            // class binder and this class's fallback key names.
            info.FullTypeName = "DRALAVIA.clsParameters";


            //Add the serialized information to preserve (in its linear and unencapsulated raw form,
            //the "flat," object data, which can then be accessed from the future image - or serialized copy-
            //of the CURRENT 
            info.AddValue("sglUHFIMD3", UHFIMD3);
            info.AddValue("sglUHFIMD3tx3", UHFIMD3tx3);
            info.AddValue("sglUHFIMD5", UHFIMD5);
            info.AddValue("sglUHFIMD7", UHFIMD7);
            info.AddValue("sglUHFBANDWIDTH", UHFBANDWIDTH);
            info.AddValue("sglVHFIMD3", VHFIMD3);
            info.AddValue("sglvHFIMD3tx3", VHFIMD3tx3);
            info.AddValue("sglVHFIMD5", VHFIMD5);
            info.AddValue("sglVHFIMD7", VHFIMD7);
            info.AddValue("sglVHFBANDWIDTH", VHFBANDWIDTH);
            info.AddValue("gblnTestColor", TestColorCarrier);
            info.AddValue("gblnTestIMD3", TestIMD3);
            info.AddValue("gblnTestIMD3tx3", TestIMD3tx3);
            info.AddValue("gblnTestIMD5", TestIMD5);
            info.AddValue("gblnTestIMD7", TestIMD7);
            // Scaled by 10000 and truncated toward zero: 1.23456 becomes 12345. A value above
            // 214748.3647 makes the cast to int throw OverflowException.
            info.AddValue("glngPictureLowSep", (int)(PictureLowSep * 10000));
            info.AddValue("glngPictureHighSep", (int)(PictureHighSep * 10000));
            info.AddValue("glngColorSep", (int)(ColorSep * 10000));
            info.AddValue("glngIMDWindow", (int)(IMDWindow * 10000));
            info.AddValue("gblnEnableIMDWindow", EnableIMDWindow);
            info.AddValue("glng3TXIMDWindow", (int)(IMDWindow_3TX3 * 10000));
            info.AddValue("gblnEnable3TXIMDWindow", Enable3TXIMDWindow);
            // Written from the raw fields, not the getters, so an unset range is saved as 0 and
            // filled with the default only when it is read.
            info.AddValue("mvarsngUHFRangeStart", Convert.ToSingle(_UHFRangeStart));
            info.AddValue("mvarsngUHFRangeEnd", Convert.ToSingle(_UHFRangeEnd));
            info.AddValue("mvarsngVHFRangeStart", Convert.ToSingle(_VHFRangeStart));
            info.AddValue("mvarsngVHFRangeEnd", Convert.ToSingle(_VHFRangeEnd));
            // Enums are stored as member names, which Enum.Parse reads back in the deserializing
            // constructor.
            info.AddValue("mvarAnalogBroadcastType", AnalogBroadcastType.ToString());
            info.AddValue("mvarDigitalBroadcastType", DigitalBroadcastType.ToString());
            info.AddValue("mvarActiveZone", _ActiveZoneName);
        }

        #endregion


        #region From Original basParameters


        /// <summary>
        /// Assigns this status data to the target object (CopyDestination)
        /// 
        /// Made into a shared method (in Excel based DRALAVIA) because
        /// is is used to persist data as a binary serialized object.  The
        /// advantage is that a clsDRALAVIAStatus can (in the future?) have its own
        /// custom attributes, constructors etc...while just 25 raw doubles
        /// cannot
        /// </summary>

        internal void MergeWith(clsCoordination CopyDestination)
        {
            // Copies the IMD, separation, bypass, test and range settings into the destination.
            // The broadcast types and the active zone name are not copied, so callers copy them
            // separately.
            CopyDestination.UHFIMD3 = UHFIMD3;
            CopyDestination.UHFIMD3tx3 = UHFIMD3tx3;
            CopyDestination.UHFIMD5 = UHFIMD5;
            CopyDestination.UHFIMD7 = UHFIMD7;
            CopyDestination.UHFBANDWIDTH = UHFBANDWIDTH;
            CopyDestination.VHFIMD3 = VHFIMD3;
            CopyDestination.VHFIMD3tx3 =VHFIMD3tx3;
            CopyDestination.VHFIMD5 = VHFIMD5;
            CopyDestination.VHFIMD7 = VHFIMD7;
            CopyDestination.VHFBANDWIDTH = VHFBANDWIDTH;
            CopyDestination.TestColorCarrier = TestColorCarrier;
            CopyDestination.TestIMD3 = TestIMD3;
            CopyDestination.TestIMD3tx3 = TestIMD3tx3;
            CopyDestination.TestIMD5 = TestIMD5;
            CopyDestination.TestIMD7 = TestIMD7;
            CopyDestination.PictureLowSep = PictureLowSep;
            CopyDestination.PictureHighSep = PictureHighSep;
            CopyDestination.ColorSep = ColorSep;
            CopyDestination.IMDWindow = IMDWindow;
            CopyDestination.EnableIMDWindow = EnableIMDWindow;
            CopyDestination.IMDWindow_3TX3 = IMDWindow_3TX3;
            CopyDestination.Enable3TXIMDWindow = Enable3TXIMDWindow;
            CopyDestination.TestActiveSpectrum = TestActiveSpectrum;
            // Ranges pass through the getters and setters, so a source value of zero or below
            // arrives at the destination as the default graph limit.
            CopyDestination.RangeUHFStart = RangeUHFStart;
            CopyDestination.RangeUHFEnd = RangeUHFEnd;
            CopyDestination.RangeVHFStart = RangeVHFStart;
            CopyDestination.RangeVHFEnd = RangeVHFEnd;
        }

        /// <summary>
        /// Loads the user's saved settings into this object. The analog and digital types are
        /// applied first, then the numeric settings and the test flags. The constructors call it
        /// before NewCoordination so that the collections are built for the saved broadcast types.
        /// </summary>
        internal void Initialize_Coordination_Settings_From_My_Settings()
        {
            //Starting with the vanilla setting saved with the application
            //overlay the User Options and peristant settings

            //Ordering is important, the analog and digital types cascade across
            //many settings

            // Briefly set to a legacy type to ensure it is properly intialized
            // Just the setter; update the object directly instead of the property
            // to prevent any out of sync colleactions.
            _NTSCCollection = new colNTSC((Analog_Broadcast_Type)Properties.Settings.Default.AnalogBroadcastType);
            // When the saved type differs from the NTSC field default, the setter updates the
            // analog list created just above, builds a DTV collection and an empty zone
            // collection, and recreates the cellular blocks. When it equals NTSC, the setter does
            // nothing.
            AnalogBroadcastType = (Analog_Broadcast_Type)Properties.Settings.Default.AnalogBroadcastType;
            // Builds the DTV collection for both saved types whatever the setter did, so it exists
            // before the digital type is set.
            _DTVCollection = new colDTV((Analog_Broadcast_Type)Properties.Settings.Default.AnalogBroadcastType, (Digital_Broadcast_Type)Properties.Settings.Default.DigitalBroadcastType);
            // Must follow the line above, because the setter writes into _DTVCollection.
            DigitalBroadcastType = (Digital_Broadcast_Type)Properties.Settings.Default.DigitalBroadcastType;

            UHFIMD3 = Properties.Settings.Default.UHFIMD3;
            UHFIMD3tx3 = Properties.Settings.Default.UHFIMD3TX3;
            UHFIMD5 = Properties.Settings.Default.UHFIMD5;
            UHFIMD7 = Properties.Settings.Default.UHFIMD7;
            UHFBANDWIDTH = Properties.Settings.Default.UHFBANDWIDTH;
            VHFIMD3 = Properties.Settings.Default.VHFIMD3;
            VHFIMD3tx3 = Properties.Settings.Default.VHFIMD3TX3;
            VHFIMD5 = Properties.Settings.Default.VHFIMD5;
            VHFIMD7 = Properties.Settings.Default.VHFIMD7;
            VHFBANDWIDTH = Properties.Settings.Default.VHFBANDWIDTH;
            PictureLowSep = Properties.Settings.Default.PICTURELOWSep;
            PictureHighSep = Properties.Settings.Default.PICTUREHIGHSep;
            ColorSep = Properties.Settings.Default.COLORSep;
            IMDWindow = Properties.Settings.Default.BypassWindow_3rd;
            IMDWindow_3TX3 = Properties.Settings.Default.BypassWindow_3tx3rd;
            EnableIMDWindow = Properties.Settings.Default.Enable3rdBypassWindow;
            Enable3TXIMDWindow = Properties.Settings.Default.Enable3TX3rdBypassWindow;
            TestColorCarrier = Properties.Settings.Default.TestColor;
            TestIMD3 = Properties.Settings.Default.TestIMD3;
            TestIMD3tx3 = Properties.Settings.Default.TestIMD3tx3;
            TestIMD5 = Properties.Settings.Default.TestIMD5;
            TestIMD7 = Properties.Settings.Default.TestIMD7;
            TestActiveSpectrum = Properties.Settings.Default.TestActiveSpectrum;

        }

        /// <summary>
        /// Widens the graph range so that it includes a frequency. Values above 300 adjust the UHF
        /// range and others the VHF range, with 5 of margin and a 300 boundary between the bands.
        /// When a band's range was equal to its saved graph limits before the change, those saved
        /// limits are updated too. The UHF check takes priority, so the VHF limits are written only
        /// when the UHF pair did not match.
        /// </summary>
        internal void ExtendCoordinationRange(decimal NewValue)
        {
            // Compared before any range is changed, so the check reflects the old values.
            bool set_range_to_world = DRALAVIA.Properties.Settings.Default.UHFGraphHigh == RangeUHFEnd &&
                DRALAVIA.Properties.Settings.Default.UHFGraphLow == RangeUHFStart;

            bool set_range_to_world_vhf = DRALAVIA.Properties.Settings.Default.VHFGraphHigh == RangeVHFEnd &&
                DRALAVIA.Properties.Settings.Default.VHFGraphLow == RangeVHFStart;

            // For example, 612 with a UHF range of 470 to 608 extends the end to 617.
            if (NewValue > 300)
            {
                if (NewValue < RangeUHFStart) { RangeUHFStart = NewValue - 5; }
                if (NewValue > RangeUHFEnd) { RangeUHFEnd = NewValue + 5; }
                // A UHF start pulled below the band boundary is clamped: 302 with a start of 470
                // first gives 297, which then becomes 300.
                if (RangeUHFStart < 300) { RangeUHFStart = 300; }
            }
            else
            {
                if (NewValue < RangeVHFStart) { RangeVHFStart = NewValue - 5; }
                if (NewValue > RangeVHFEnd) { RangeVHFEnd = NewValue + 5; }
                // A VHF end is capped the same way: 298 with an end of 216 gives 303, which is
                // then capped to 300.
                if (RangeVHFEnd > 300) { RangeVHFEnd = 300; }
            }

           // The saved graph limits follow the range only when they matched it before the change.
           if(set_range_to_world)
            {
                DRALAVIA.Properties.Settings.Default.UHFGraphLow = RangeUHFStart;
                DRALAVIA.Properties.Settings.Default.UHFGraphHigh = RangeUHFEnd;
            } else
            {
                if(set_range_to_world_vhf)
                {
                    DRALAVIA.Properties.Settings.Default.VHFGraphLow = RangeVHFStart;
                    DRALAVIA.Properties.Settings.Default.VHFGraphHigh = RangeVHFEnd;
                }
            }
            
        }

        /// <summary>
        /// Copies the current settings and broadcast types into the application settings, then
        /// saves them.
        /// </summary>
        internal void Write_User_Parameters_To_My_Settings()
        {
            Properties.Settings.Default.AnalogBroadcastType = (int)_AnalogBroadcastType;
            Properties.Settings.Default.DigitalBroadcastType = (int)_DigitalBroadcastType;
            Properties.Settings.Default.UHFIMD3 = UHFIMD3;
            Properties.Settings.Default.UHFIMD3TX3 = UHFIMD3tx3;
            Properties.Settings.Default.UHFIMD5 = UHFIMD5;
            Properties.Settings.Default.UHFIMD7 = UHFIMD7;
            Properties.Settings.Default.UHFBANDWIDTH = UHFBANDWIDTH;
            Properties.Settings.Default.VHFIMD3 = VHFIMD3;
            Properties.Settings.Default.VHFIMD3TX3 = VHFIMD3tx3;
            Properties.Settings.Default.VHFIMD5 = VHFIMD5;
            Properties.Settings.Default.VHFIMD7 = VHFIMD7;
            Properties.Settings.Default.VHFBANDWIDTH = VHFBANDWIDTH;
            Properties.Settings.Default.PICTURELOWSep = PictureLowSep;
            Properties.Settings.Default.PICTUREHIGHSep = PictureHighSep;
            Properties.Settings.Default.COLORSep = ColorSep;
            Properties.Settings.Default.BypassWindow_3rd = IMDWindow;
            Properties.Settings.Default.BypassWindow_3tx3rd = IMDWindow_3TX3;
            Properties.Settings.Default.Enable3rdBypassWindow = EnableIMDWindow;
            Properties.Settings.Default.Enable3TX3rdBypassWindow = Enable3TXIMDWindow;
            Properties.Settings.Default.TestColor = TestColorCarrier;
            Properties.Settings.Default.TestIMD3 = TestIMD3;
            Properties.Settings.Default.TestIMD3tx3 = TestIMD3tx3;
            Properties.Settings.Default.TestIMD5 = TestIMD5;
            Properties.Settings.Default.TestIMD7 = TestIMD7;
            Properties.Settings.Default.TestActiveSpectrum = TestActiveSpectrum;

            // Listeners run before Save, so any settings they change in response to
            // "Write_MRUList" are saved in the same call.
            PropertyChanged?.Invoke(this, new PropertyChangedEventArgs("Write_MRUList"));
            Properties.Settings.Default.Save();
        }

        #endregion

        #region Model Import

        /// <summary>
        /// Starts a range search only for a system with a non-empty tuning range or with presets;
        /// otherwise it plays the system beep and returns.
        /// </summary>
        internal void RangeSearchExistingModel(clsSystem tmpSystem)
        {
            if (tmpSystem.UpperRangeLimit - tmpSystem.LowerRangeLimit > 0 || tmpSystem.PresetCount > 0)
            {
                // The search works on a clone with name and assignment cleared and status NORMAL,
                // so the caller's system is not changed.
                tmpSystem = tmpSystem.Clone();
                tmpSystem.Name = string.Empty;
                tmpSystem.Assignment = string.Empty;
                tmpSystem.Status = clsSystem.CoordStatus.NORMAL;
                // Searches from the lower to the upper limit in the system's frequency step,
                // within the system's zone, against this coordination.
                Calculations.RangeSearch(tmpSystem.LowerRangeLimit, tmpSystem.UpperRangeLimit, tmpSystem.FreqStep, this, tmpSystem.Zone, tmpSystem, false);
                return;
            }
            // Audible feedback for a system that has nothing to search.
            System.Media.SystemSounds.Beep.Play();
        }

        /// <summary>
        /// Imports frequencies from a delimited text file. A line whose first field is not a number
        /// starts a new zone; each numeric field on a line becomes a system in the current zone,
        /// and all fields on one line share one assignment number. It returns how many systems were
        /// added; a read error shows a message and returns the count so far.
        /// </summary>
        internal int Read_Text_File(string Filename, List<clsSystem> ListOfModels, char DelimitChar)
        {
            int SystemsAdded = 0;
            string ZoneName = string.Empty;
            int AssignmentNumber = 1;
            try
            {
                using (TextReader reader = File.OpenText(Filename))
                {
                    string line = string.Empty;
                    while ((line = reader.ReadLine()) != null)
                    {
                        string[] fields = line.Split(DelimitChar);
                        decimal freq;
                        // AllowDecimalPoint alone permits no sign, no thousands separator and no
                        // surrounding spaces, and the decimal separator is the current culture's.
                        // A field such as " 470.5" therefore does not parse.
                        if (!decimal.TryParse(fields[0], NumberStyles.AllowDecimalPoint, CultureInfo.CurrentCulture, out freq))
                        {
                            // A line that does not start with a frequency names a new zone
                            if (fields[0].Length > 0)
                            {
                                ZoneName = fields[0];
                                AssignmentNumber = 1;
                            }
                        }
                        else
                        {
                            // Numeric fields on a frequency line are imported and all other fields
                            // on the line are skipped.
                            foreach (string field in fields)
                            {
                                if (decimal.TryParse(field, NumberStyles.AllowDecimalPoint, CultureInfo.CurrentCulture, out freq))
                                {
                                    clsSystem newSystem = Determine_Imported_System_Range(freq, ListOfModels);
                                    newSystem.Freq = freq;
                                    newSystem.Zone = ZoneName;
                                    // The "###00" format gives at least two digits: 1 becomes
                                    // "01", 12 stays "12" and 123 stays "123".
                                    newSystem.Assignment = AssignmentNumber.ToString("###00");
                                    newSystem.Status = clsSystem.CoordStatus.NOT_COORDINATED;
                                    // Adds a clone to the shared instance's collection, which is
                                    // not necessarily this object's.
                                    GetSingleton().RFSystemCollection.Add(newSystem.Clone());
                                    SystemsAdded++;
                                }
                            }
                            // The assignment number grows once per frequency line and restarts at
                            // 1 with each new zone line.
                            AssignmentNumber++;
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // Systems added before the error stay in the collection.
                MessageBox.Show(string.Format(Properties.Resources.baspersistanceReadTextFileMsgboxValue, Environment.NewLine, ex.Message), Properties.Resources.baspersistanceReadTextFileMsgboxTitle, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

            // "NewDataLoaded" is raised only when something was added.
            if (SystemsAdded > 0)
            {
                PropertyChanged?.Invoke(this, new PropertyChangedEventArgs("NewDataLoaded"));
            }
            return SystemsAdded;
        }

        /// <summary>
        /// Builds a system for a frequency from the first model, in list order, whose range
        /// contains it, with both limits inclusive. Without a match, a blank clsSystem is used.
        /// </summary>
        internal static clsSystem Determine_Imported_System_Range(decimal freq, List<clsSystem> ListOfModels)
        {
            // A frequency exactly on a model's lower or upper limit counts as a match.
            IEnumerable<clsSystem> matchingModels = ListOfModels.Where(models => freq >= models.LowerRangeLimit && freq <= models.UpperRangeLimit);
            clsSystem importedSystem = new clsSystem();
            // Only the first matching model is used, so the list order decides between overlapping
            // models.
            clsSystem firstModel = matchingModels.ElementAtOrDefault(0);
            if (firstModel != null)
            {
                firstModel.CopyTo(importedSystem);
            }

            // For a preset-based model the frequency has to select a preset.
            if (importedSystem.PresetCount > 0)
            {
                int presetIndex = importedSystem.GetPresetIndex(freq);
                // Only a positive index activates a preset.
                if (presetIndex > 0)
                {
                    importedSystem.SetPresetActive(presetIndex);
                }
                else
                {
                    // A frequency that selects no preset returns a fresh system, so the model's
                    // data is dropped, although the caller still sets the frequency.
                    return new clsSystem();
                }
            }
            else
            {
                // Models without presets take the frequency directly; the caller then assigns it
                // once more.
                importedSystem.Freq = freq;
            }
            return importedSystem;
        }

        #endregion
    }
}
