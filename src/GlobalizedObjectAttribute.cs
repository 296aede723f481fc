/*
 * Marks a class with the table name that GlobalizedPropertyDescriptor uses as the resource-key
 * prefix when a property names no table of its own.
 */
using System;
using System.Resources;

namespace DRALAVIA
{
    [AttributeUsage(AttributeTargets.Class, AllowMultiple = false, Inherited = true)]
    public class GlobalizedObjectAttribute : Attribute
    {
        private string _Table = string.Empty;

        public GlobalizedObjectAttribute(string name)
            : base()
        {
            _Table = name;
        }

        protected GlobalizedObjectAttribute()
            : base()
        {
        }

        public string Table
        {
            get { return _Table; }
        }
    }
}
