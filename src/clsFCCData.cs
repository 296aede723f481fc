using System;
using System.Globalization;
using System.Reflection;
using System.Runtime.Serialization;

namespace DRALAVIA
{
    /// <summary>
    /// A TV station record of older coordination files (colBroadcastData.Add turns it into a
    /// clsBroadcastData). Older files store its fields under their own names (mvarCity, _City,
    /// City), so each stored member is matched to a property by name, ignoring case.
    /// </summary>
    [Serializable()]
    public class clsFCCData : ISerializable
    {
        public int KeyIndex { get; set; }
        public string ServiceType { get; set; }
        public string VSD_Service { get; set; }
        public short Channel { get; set; }
        public string Call_Sign { get; set; }
        public string City { get; set; }
        public string State { get; set; }
        public string FAC_Status_Date { get; set; }
        public string TV_Dom_Status { get; set; }
        public double Latitude { get; set; }
        public double Longitude { get; set; }
        public double ERP { get; set; }
        public double Distance { get; set; }

        public clsFCCData() { }

        protected clsFCCData(SerializationInfo info, StreamingContext context)
        {
            foreach (SerializationEntry Entry in info)
            {
                // "clsBase+mvarCity", "<City>k__BackingField", "_City" and "mvarCity" all give "City".
                string strName = Entry.Name.Substring(Entry.Name.LastIndexOf('+') + 1).Trim('<', '_');
                strName = strName.Split('>')[0];
                if (strName.StartsWith("mvar", StringComparison.OrdinalIgnoreCase))
                {
                    strName = strName.Substring(4);
                }

                PropertyInfo Property = GetType().GetProperty(strName, BindingFlags.Public | BindingFlags.Instance | BindingFlags.IgnoreCase);
                if (Property != null && Entry.Value != null)
                {
                    Property.SetValue(this, Entry.Value is IConvertible ? Convert.ChangeType(Entry.Value, Property.PropertyType, CultureInfo.InvariantCulture) : Entry.Value.ToString());
                }
            }
        }

        public void GetObjectData(SerializationInfo info, StreamingContext context)
        {
            foreach (PropertyInfo Property in GetType().GetProperties())
            {
                info.AddValue(Property.Name, Property.GetValue(this));
            }
        }
    }
}
