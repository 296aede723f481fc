/*
 * Holds zone assignments. colZone_Assignments wraps a list and raises a Dirty flag on Add and on a
 * Clear of a non-empty list. clsZone_Assignment is one serializable entry naming a zone and an
 * assignment, with a lock status, an expanded flag and a GUID string. Its ISerializable code
 * writes fields by name and reads back only the names present, so streams missing later-added
 * fields still load with default values.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;

namespace DRALAVIA
{
    internal class colZone_Assignments
    {

        #region Class-level Variables
        private List<DRALAVIA.clsZone_Assignment> _list = new List<clsZone_Assignment>();
        // PUBLIC ACCESSORS
        public int Count { get { return this._list.Count(); } }
        /// <summary>
        /// Hands out the live list, so changes made through it do not set Dirty.
        /// </summary>
        public List<clsZone_Assignment> ToList { get { return this._list; } }
        public bool Dirty { get; set; }
        #endregion
        /// <summary>
        /// Clear all items from the Collection of Zone Assignments
        /// </summary>
        public void Clear() 
        {
            // Clearing an already empty collection leaves Dirty untouched.
            if (this._list.Count > 0) { this.Dirty = true; }
            this._list.Clear(); 
        }
        /// <summary>
        /// Add a Zone Assignment to the Collection
        /// </summary>
        /// <param name="Item"></param>
        public void Add(clsZone_Assignment Item) 
        {
            this._list.Add(Item);
            this.Dirty = true;
        }

    }



    [Serializable()]
    public class clsZone_Assignment : System.Runtime.Serialization.ISerializable
    {
        #region Class-level Variables
        private string _Guid; // need a GUID to maintain a unique ID even if I change the zonename, assignment name, etc.
        private LockStatus _LockStatus;
        private bool _IsExpanded;
        private string _ZoneName;
        private string _AssignmentName;
        #endregion

        public clsZone_Assignment(string ZoneName, string AssignmentName = "", bool IsExpanded = true, LockStatus lockstatus = LockStatus.INHERIT)
        {
            this._ZoneName = ZoneName;
            this._AssignmentName = AssignmentName;
            this._IsExpanded = IsExpanded;
            this._LockStatus = lockstatus;
            // Stored as a string so it serializes as one; each new instance gets a fresh ID.
            this._Guid = Guid.NewGuid().ToString();
        }
        #region Accessors
        /// <summary>
        /// The inequality checks change nothing, so each setter behaves as a plain assignment.
        /// </summary>
        public LockStatus LockStatus { get { return this._LockStatus; } set { if (this._LockStatus != value) { this._LockStatus = value; } } }
        public bool IsExpanded { get { return this._IsExpanded; } set { if (this._IsExpanded != value) {this._IsExpanded = value; } } }
        public string ZoneName { get { return this._ZoneName; } set { if (this._ZoneName != value) { this._ZoneName = value; } } }
        public string AssignmentName { get { return this._AssignmentName; } set { if (this._AssignmentName != value) { this._AssignmentName = value; } } }
        public Guid ID
        {
            // An empty or missing string, as after deserializing data without _Guid, is replaced
            // once and kept, so later reads return the same ID. A non-empty string that is not a
            // GUID makes the Guid constructor throw.
            get { if ( String.IsNullOrEmpty(this._Guid)) { this._Guid = Guid.NewGuid().ToString(); } return new Guid(this._Guid); }
        }
        #endregion

        #region ISerializable "versioning support" (for when I add new member variables)
        private clsZone_Assignment(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context)
        {
            // Collects the stored names first because SerializationInfo getters throw on a missing
            // name.
            List<string> props = new List<string>();
            System.Runtime.Serialization.SerializationInfoEnumerator e = info.GetEnumerator();
            while (e.MoveNext()) { props.Add(e.Name); }

            // The enum is read back as its integer value and cast.
            if (props.Contains("_LockStatus")) { this._LockStatus = (LockStatus)info.GetInt32("_LockStatus"); }
            if (props.Contains("_IsExpanded")) { this._IsExpanded = info.GetBoolean("_IsExpanded"); }
            if (props.Contains("_ZoneName")) { this._ZoneName = info.GetString("_ZoneName"); }
            if (props.Contains("_AssignmentName")) { this._AssignmentName = info.GetString("_AssignmentName"); }
            if (props.Contains("_Guid")) { this._Guid = info.GetString("_Guid"); } // in case of null do not overwrite local value
        }

        void System.Runtime.Serialization.ISerializable.GetObjectData(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context)
        {
            info.AddValue("_ZoneName", this._ZoneName);
            info.AddValue("_AssignmentName", this._AssignmentName);
            // Written as the enum value; the constructor reads it back with GetInt32.
            info.AddValue("_LockStatus", this._LockStatus);
            info.AddValue("_IsExpanded", this._IsExpanded);
            info.AddValue("_Guid", this._Guid);
        }

        #endregion
    }
}
