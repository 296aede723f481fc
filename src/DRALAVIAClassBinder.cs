using System;
using System.Collections;
using System.Runtime.Serialization;

namespace DRALAVIA
{
    /// <summary>
    /// Reads data files written by earlier builds of the program. Their types carry the old
    /// assembly name ("Intermodulation Analysis .Net, Version=4.8.8.0" and others) and the old
    /// settings class DRALAVIA.clsParameters; each program type is bound to the type of the same
    /// name in this assembly, and clsParameters to clsCoordination. The ArrayList that holds them
    /// is the only other type a data file may build; any other type is refused.
    /// </summary>
    public sealed class DRALAVIAClassBinder : SerializationBinder
    {
        private const string LegacySettingsType = "DRALAVIA.clsParameters";

        public override Type BindToType(string assemblyName, string typeName)
        {
            if (typeName == LegacySettingsType)
            {
                return typeof(clsCoordination);
            }
            if (typeName.StartsWith("DRALAVIA.", StringComparison.Ordinal))
            {
                return typeof(clsCoordination).Assembly.GetType(typeName, false);
            }
            if (typeName == typeof(ArrayList).FullName)
            {
                return typeof(ArrayList);
            }
            throw new SerializationException("The file holds a type that is not one of the program's data types: " + typeName);
        }
    }
}
