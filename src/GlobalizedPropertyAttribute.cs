/*
 * Lets a property name the resource keys for its localized display name and description, and
 * optionally the table prefix. GlobalizedPropertyDescriptor reads Name, Description and Table, and
 * treats empty strings as not given.
 */
using System;
using System.ComponentModel;
using System.Resources;

namespace DRALAVIA
{
    [AttributeUsage(AttributeTargets.Property, AllowMultiple = false, Inherited = true)]
    public class GlobalizedPropertyAttribute : Attribute
    {
        private string _Description = string.Empty;
        private string _Name = string.Empty;
        /// <summary>
        /// Left empty, the descriptor falls back to the class's GlobalizedObjectAttribute table,
        /// then to the class name.
        /// </summary>
        private string _Table = string.Empty;

        public string Description
        {
            get { return _Description; }
            set { _Description = value; }
        }

        public string Name
        {
            get { return _Name; }
            set { _Name = value; }
        }

        public string Table
        {
            get { return _Table; }
            set { _Table = value; }
        }

        public GlobalizedPropertyAttribute(string name)
        {
            _Name = name;
        }

        public GlobalizedPropertyAttribute(string name, string description)
        {
            _Name = name;
            _Description = description;
        }

        protected GlobalizedPropertyAttribute()
        {
        }
    }
}
