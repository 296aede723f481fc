/*
 * Keeps contacts in a dictionary keyed by contact GUID and exposes them for data binding through
 * IListSource, for enumeration, and through per-field getters and setters that take a GUID.
 * Unknown GUIDs give empty strings from the getters and are ignored by the setters, while Add and
 * Item throw on duplicate or missing keys. Adds, removals and field updates set Dirty, and only
 * the caller clears it.
 */
using System;
using System.Linq;
using System.Collections.Generic;
using System.Windows.Forms;
using System.ComponentModel;
using System.Collections;

namespace DRALAVIA
{
    public class colContacts : IEnumerable, IListSource
    {
        private readonly Dictionary<Guid, clsContact> mcol;

        /// <summary>
        /// Builds a new BindingList from the dictionary values on each call. Adding or removing
        /// list entries does not change the collection, but the contact objects are the same
        /// instances.
        /// </summary>
        public IList GetList()
        {
            BindingList<clsContact> bl = new BindingList<clsContact>();
            foreach (clsContact spectrumZone in mcol.Values)
            {
                bl.Add(spectrumZone);
            }

            return bl;

        }

        public bool ContainsListCollection
        {
            get { return true; }
        }

        /// <summary>
        /// Enumerates the dictionary, so each item is a KeyValuePair of Guid and clsContact, not a
        /// clsContact.
        /// </summary>
        public virtual IEnumerator GetEnumerator()
        {
            return mcol.GetEnumerator();
        }

        /// <summary>
        /// An empty GUID, the default, is replaced by a new one. The GUID is passed to clsContact
        /// as text so the contact's ContactID matches its key. A GUID already present makes
        /// Dictionary.Add throw ArgumentException.
        /// </summary>
        public Guid Add(string Name, string Organization = "", string Phone = "", string email = "", Guid ContactID = new Guid())
        {
            if (ContactID == new Guid()) ContactID = Guid.NewGuid();
            mcol.Add(ContactID, new clsContact(Name, Organization, Phone, email, ContactID.ToString()));
            Dirty = true;
            return ContactID;
        }

        /// <summary>
        /// Keyed by the contact's own ContactID; a duplicate throws ArgumentException.
        /// </summary>
        public Guid Add(clsContact ContactEntry)
        {
            mcol.Add(ContactEntry.ContactID, ContactEntry);
            Dirty = true;
            return ContactEntry.ContactID;
        }

        //Default Method for Retrieving a clsContact object
        public clsContact Item(Guid ContactID)
        {
            // Throws KeyNotFoundException for an unknown GUID, unlike the per-field getters.
            return mcol[ContactID];
        }

        /// <summary>
        /// Marks the collection dirty even when the GUID was not present.
        /// </summary>
        public void RemoveContact(Guid ContactID)
        {
            if (mcol.ContainsKey(ContactID))
            {
                mcol.Remove(ContactID);
            }

            Dirty = true;
        }

        public bool Contains(clsContact ContactObject)
        {
            return mcol.ContainsKey(ContactObject.ContactID);
        }
        public bool Contains(Guid ContactID)
        {
            return mcol.ContainsKey(ContactID);
        }

        /// <summary>
        /// This getter and the matching ones below return an empty string for an unknown GUID. Each
        /// Set_ method ignores unknown GUIDs and sets Dirty only when a contact was changed.
        /// </summary>
        public string Name(Guid ContactID)
        {
            if (!mcol.ContainsKey(ContactID))
            {
                return string.Empty;
            }
            else
            {
                return mcol[ContactID].Name;
            }
        }
        public void Set_Name(Guid ContactID, string value)
        {
            if (mcol.ContainsKey(ContactID))
            {
                mcol[ContactID].Name = value;
                Dirty = true;
            }
        }

        public string Organization(Guid ContactID)
        {
            if (!mcol.ContainsKey(ContactID))
            {
                return string.Empty;
            }
            else
            {
                return mcol[ContactID].Organization;
            }
        }
        public void Set_Organization(Guid ContactID, string value)
        {
            if (mcol.ContainsKey(ContactID))
            {
                mcol[ContactID].Organization = value;
                Dirty = true;
            }
        }

        public string Phone(Guid ContactID)
        {
            if (!mcol.ContainsKey(ContactID))
            {
                return string.Empty;
            }
            else
            {
                return mcol[ContactID].Phone;
            }
        }
        public void Set_Phone(Guid ContactID, string value)
        {
            if (mcol.ContainsKey(ContactID))
            {
                mcol[ContactID].Phone = value;
                Dirty = true;
            }
        }

        public string Email(Guid ContactID)
        {
            if (!mcol.ContainsKey(ContactID))
            {
                return string.Empty;
            }
            else
            {
                return mcol[ContactID].Email;
            }
        }
        public void Set_Email(Guid ContactID, string value)
        {
            if (mcol.ContainsKey(ContactID))
            {
                mcol[ContactID].Email = value;
                Dirty = true;
            }
        }

        public bool Dirty { get; set; }

        public List<clsContact> ToList
        {
            get
            {
                return mcol.Values.ToList();
            }
        }

        public int Count
        {
            get
            {
                return mcol.Count;
            }
        }

        //clears the collection
        public void Clear()
        {
            // Does not set Dirty, unlike adds and removals.
            mcol.Clear();
        }


        public colContacts()
        {
            mcol = new Dictionary<Guid, clsContact>();
        }
    }

}
