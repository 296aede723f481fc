/*
 * Turns enum values into name-value pairs for display. The text of each value's Description
 * attribute is used as a key into the application's resource strings. GetValues does this for
 * every value of an enum type.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;

namespace DRALAVIA
{
    public static class EnumExtensions
    {
        public static NameValueBinder ToListItem (this Enum value)
        {
            // The description, or the bare value name when there is none, is the resource key; the
            // pair holds the enum value and the looked-up text.
            string enumDescr = DRALAVIA.Properties.Resources.ResourceManager.GetString(GetDescription (value));

            return new NameValueBinder (value, enumDescr);
        }
        
        /// <summary>
        /// Gets the described attribute of the enumerator.
        /// </summary>
        /// <returns>The description.</returns>
        /// <param name="enumVal">Enum value.</param>
        public static string GetDescription (this Enum enumVal)
        {
        	// The field named after the value is found so its attribute can be read; when no
        	// Description attribute is present, the plain value name is returned.
        	var memInfo = enumVal.GetType ().GetMember (enumVal.ToString ());
        	object [] attributes = memInfo [0].GetCustomAttributes (typeof (DescriptionAttribute), false);
        	foreach (object attribute in attributes) {
        		if (attribute.GetType () == typeof (DescriptionAttribute))
        			return (attribute as DescriptionAttribute).Description;
        	}
        	
        	return enumVal.ToString ();
        }
        
        public static List<NameValueBinder> GetValues (Type type)
        {
            var res = new List<NameValueBinder> ();
            // A type that is not an enum yields an empty list instead of an exception.
            if (type.BaseType != typeof (Enum))
                return res;
                
            foreach (var value in Enum.GetValues(type)) {
                res.Add (ToListItem(value as Enum));
            }

            return res;
        }
    }
}
