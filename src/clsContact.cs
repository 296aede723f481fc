/*
 * Holds one contact's details, identified by a GUID stored as text and parsed on each read of
 * ContactID. Name, Phone and Email read back as empty strings instead of null.
 */
using System;

namespace DRALAVIA
{
    [Serializable()]
    public class clsContact
    {
        public string Organization { get; set; }

        private readonly string _Guid;
        public Guid ContactID { get { return new Guid(_Guid); } }

        private string _Name;
        public string Name { get { return _Name ?? string.Empty; } set { _Name = value; } }

        private string _Phone;
        public string Phone { get { return _Phone ?? string.Empty; } set { _Phone = value; } }

        private string _Email;
        public string Email { get { return _Email ?? string.Empty; } set { _Email = value; } }

        internal clsContact() { }

        /// <summary>
        /// A null or empty ID makes a fresh GUID. A given ID must be valid GUID text, or reading
        /// ContactID later throws FormatException.
        /// </summary>
        public clsContact(string Name, string Organization = "", string Phone = "", string Email = "", string ID = "")
        {
            if (string.IsNullOrEmpty(ID))
            {
                _Guid = Guid.NewGuid().ToString();
            }
            else
            {
                _Guid = ID;
            }

            _Name = Name;
            this.Organization = Organization;
            _Phone = Phone;
            _Email = Email;
        }
    }
}
