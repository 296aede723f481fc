using System;
using System.Runtime.Serialization;

namespace DRALAVIA
{
    /// <summary>
    /// Reads data files written by earlier builds of the program. Their types carry the old
    /// assembly name ("Intermodulation Analysis .Net, Version=4.8.8.0" and others) and the old
    /// settings class DRALAVIA.clsParameters; each program type is bound to the type of the same
    /// name in this assembly, and clsParameters to clsCoordination. Anything else keeps the
    /// formatter's default binding.
    /// </summary>
    internal sealed class DRALAVIAClassBinder : SerializationBinder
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
            return null;
        }
    }
}
