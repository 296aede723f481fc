/*
 * Wraps an existing property descriptor so a property grid shows localized names, descriptions and
 * categories, while values are read, written and reset through the wrapped descriptor unchanged.
 * Name and description are looked up in the program's resources under a "Table_Resource" key. The
 * table comes from the property's GlobalizedPropertyAttribute, else the class's
 * GlobalizedObjectAttribute, else the class name. Category text goes through
 * GlobalizedCategoryAttribute, whose table name is set each time Attributes is read.
 */
using System;
using System.ComponentModel;
using System.Drawing.Design;
using System.Globalization;
using System.Resources;

namespace DRALAVIA
{
    public class GlobalizedPropertyDescriptor : PropertyDescriptor
    {
        /// <summary>
        /// Every override reads from this descriptor, and only the public constructor sets it.
        /// </summary>
        private PropertyDescriptor basePropertyDescriptor;
        /// <summary>
        /// Hold the last looked-up texts; the getters recompute them on every read, so these are
        /// never used as a cache.
        /// </summary>
        private string localizedDescription;
        private string localizedName;

        public GlobalizedPropertyDescriptor(PropertyDescriptor basePropertyDescriptor)
            : base(basePropertyDescriptor)
        {
            localizedName = string.Empty;
            localizedDescription = string.Empty;
            this.basePropertyDescriptor = basePropertyDescriptor;
        }

        protected GlobalizedPropertyDescriptor(string name, Attribute[] attrs)
            : base(name, attrs)
        {
        }

        protected GlobalizedPropertyDescriptor(MemberDescriptor descr)
            : base(descr)
        {
        }

        protected GlobalizedPropertyDescriptor(MemberDescriptor descr, Attribute[] attrs)
            : base(descr, attrs)
        {
        }

        public override bool CanResetValue(object component)
        {
            return basePropertyDescriptor.CanResetValue(component);
        }

        public override object GetValue(object component)
        {
            return basePropertyDescriptor.GetValue(component);
        }

        public override void ResetValue(object component)
        {
            basePropertyDescriptor.ResetValue(component);
        }

        public override void SetValue(object component, object value)
        {
            basePropertyDescriptor.SetValue(component, value);
        }

        public override bool ShouldSerializeValue(object component)
        {
            return basePropertyDescriptor.ShouldSerializeValue(component);
        }

        /// <summary>
        /// Sets TableName on any GlobalizedCategoryAttribute to the component's class name before
        /// returning, so category keys look like "clsRadio_General". The attribute objects are
        /// changed in place. Unlike DisplayName and Description, this ignores
        /// GlobalizedObjectAttribute.
        /// </summary>
        public override AttributeCollection Attributes
        {
            get
            {
                AttributeCollection atts = basePropertyDescriptor.Attributes;
                foreach (Attribute att in atts)
                {
                    if (att is GlobalizedCategoryAttribute)
                    {
                        ((GlobalizedCategoryAttribute)att).TableName = this.basePropertyDescriptor.ComponentType.Name;
                    }
                }
                return atts;
            }
        }

        public override Type ComponentType
        {
            get { return basePropertyDescriptor.ComponentType; }
        }

        public override string Description
        {
            get
            {
                string Table = string.Empty;
                string Resource = string.Empty;

                // The exact type test means subclasses of GlobalizedPropertyAttribute are not
                // recognized here.
                foreach (Attribute att in basePropertyDescriptor.Attributes)
                {
                    if (att.GetType().Equals(typeof(GlobalizedPropertyAttribute)))
                    {
                        Resource = ((GlobalizedPropertyAttribute)att).Description;
                        Table = ((GlobalizedPropertyAttribute)att).Table;
                    }
                }

                if (Table.Length == 0)
                {
                    // Passing false for inherit reads only attributes declared directly on the
                    // component's class.
                    GlobalizedObjectAttribute[] attrs = (GlobalizedObjectAttribute[])basePropertyDescriptor.ComponentType.GetCustomAttributes(typeof(GlobalizedObjectAttribute), false);
                    if (attrs.Length > 0)
                    {
                        Table = ((GlobalizedObjectAttribute)attrs[0]).Table;
                    }
                }

                if (Table.Length == 0)
                {
                    Table = basePropertyDescriptor.ComponentType.Name;
                }

                // Without an explicit key, the resource name is the wrapped display name plus
                // "_Description". For class clsRadio and property Power the key becomes
                // "clsRadio_Power_Description".
                if (Resource.Length == 0)
                {
                    Resource = basePropertyDescriptor.DisplayName + "_Description";
                }

                string ResourcesString = DRALAVIA.Properties.Resources.ResourceManager.GetString(string.Format("{0}_{1}", Table, Resource), CultureInfo.CurrentCulture);
                // A missing resource yields an empty description, not null.
                localizedDescription = Convert.ToString(ResourcesString ?? "");
                return localizedDescription;
            }
        }

        public override string DisplayName
        {
            get
            {
                string Table = string.Empty;
                string Resource = string.Empty;
                foreach (Attribute att in basePropertyDescriptor.Attributes)
                {
                    if (att.GetType().Equals(typeof(GlobalizedPropertyAttribute)))
                    {
                        Resource = ((GlobalizedPropertyAttribute)att).Name;
                        Table = ((GlobalizedPropertyAttribute)att).Table;
                    }
                }

                if (Table.Length == 0)
                {
                    GlobalizedObjectAttribute[] attrs = (GlobalizedObjectAttribute[])basePropertyDescriptor.ComponentType.GetCustomAttributes(typeof(GlobalizedObjectAttribute), false);
                    if (attrs.Length > 0)
                    {
                        Table = ((GlobalizedObjectAttribute)attrs[0]).Table;
                    }
                }

                if (Table.Length == 0)
                {
                    Table = basePropertyDescriptor.ComponentType.Name;
                }

                if (Resource.Length == 0)
                {
                    // Uses the wrapped descriptor's DisplayName, not this override, so the getter
                    // does not call itself.
                    Resource = basePropertyDescriptor.DisplayName;
                }

                string ResourcesString = DRALAVIA.Properties.Resources.ResourceManager.GetString(string.Format("{0}_{1}", Table, Resource), CultureInfo.CurrentCulture);
                // A missing resource falls back to the unlocalized name. For example, if key
                // "clsRadio_Power" is not found, the grid shows "Power".
                localizedName = Convert.ToString(ResourcesString ?? basePropertyDescriptor.DisplayName);
                return localizedName;
            }
        }

        public override bool IsReadOnly
        {
            get { return basePropertyDescriptor.IsReadOnly; }
        }

        public override string Name
        {
            get { return basePropertyDescriptor.Name; }
        }

        public override Type PropertyType
        {
            get { return basePropertyDescriptor.PropertyType; }
        }
    }
}
