using System;
using System.ComponentModel;

namespace DRALAVIA
{
    /// <summary>
    /// Base class for objects shown in a PropertyGrid: every property is wrapped in a
    /// GlobalizedPropertyDescriptor, so names, descriptions and categories come from the resources.
    /// The rest of the type description is the default one.
    /// </summary>
    [Serializable]
    public class GlobalizedObject : ICustomTypeDescriptor
    {
        public AttributeCollection GetAttributes() => TypeDescriptor.GetAttributes(this, true);
        public string GetClassName() => TypeDescriptor.GetClassName(this, true);
        public string GetComponentName() => TypeDescriptor.GetComponentName(this, true);
        public TypeConverter GetConverter() => TypeDescriptor.GetConverter(this, true);
        public EventDescriptor GetDefaultEvent() => TypeDescriptor.GetDefaultEvent(this, true);
        public PropertyDescriptor GetDefaultProperty() => TypeDescriptor.GetDefaultProperty(this, true);
        public object GetEditor(Type editorBaseType) => TypeDescriptor.GetEditor(this, editorBaseType, true);
        public EventDescriptorCollection GetEvents() => TypeDescriptor.GetEvents(this, true);
        public EventDescriptorCollection GetEvents(Attribute[] attributes) => TypeDescriptor.GetEvents(this, attributes, true);
        public object GetPropertyOwner(PropertyDescriptor pd) => this;

        public PropertyDescriptorCollection GetProperties() => GetProperties(null);

        public PropertyDescriptorCollection GetProperties(Attribute[] attributes)
        {
            var globalizedProps = new PropertyDescriptorCollection(null);
            foreach (PropertyDescriptor baseProp in TypeDescriptor.GetProperties(this, attributes, true))
            {
                globalizedProps.Add(new GlobalizedPropertyDescriptor(baseProp));
            }
            return globalizedProps;
        }
    }
}
