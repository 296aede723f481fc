using System;

// This class is need to bind a name to a datasource item because we cannot bind to a datasource item directly
// (eg for combo boxes.
namespace DRALAVIA
{
    /// <summary>
    /// Pairs a display name with a value so lists such as combo boxes can bind to both.
    /// </summary>
    public class NameValueBinder
    {
        public NameValueBinder(Object value, string name)
        {
            Value = value;
            Name = name;
        }

        public Object Value { get; set; }
        public string Name { get; set; }
    }
}
