/*
 * Supplies a property-grid category whose text is looked up in the program's resources under a key
 * built from TableName and the category value. If the lookup throws, the raw value is used
 * instead.
 */
using System;
using System.ComponentModel;
using System.Globalization;
using System.Resources;
using System.Drawing.Design;

namespace DRALAVIA
{
    [AttributeUsage(AttributeTargets.Property, AllowMultiple = false, Inherited = true)]
    class GlobalizedCategoryAttribute : CategoryAttribute
    {
        public string TableName { get; set; }

        public GlobalizedCategoryAttribute()
            : base()
        {
            TableName = string.Empty;
        }

        public GlobalizedCategoryAttribute(string name)
            : base(name)
        {
            TableName = string.Empty;
        }

        /// <summary>
        /// With TableName "clsRadio" and value "General", the key becomes "clsRadio_General". A
        /// missing key makes GetString return null rather than throw, so the catch only handles
        /// lookup failures.
        /// </summary>
        protected override string GetLocalizedString(string value)
        {
            try
            {
                return DRALAVIA.Properties.Resources.ResourceManager.GetString(string.Format("{0}_{1}", TableName, value), CultureInfo.CurrentCulture);
            }
            catch (Exception)
            {
                return value;
            }
        }
    }
}
