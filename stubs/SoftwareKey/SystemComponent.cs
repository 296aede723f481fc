// Stand-in for SoftwareKey Protection PLUS (PLUSManaged), com.softwarekey.Client.Utils.SystemComponent:
// what this machine says about its maker and model, and whether that names a virtual machine.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using Microsoft.Win32;

namespace com.softwarekey.Client.Utils.SystemComponent
{
    public class SystemComponentInformation
    {
        internal readonly List<string> Descriptions = new List<string>();

        public SystemComponentInformation()
        {
            if (Environment.OSVersion.Platform == PlatformID.Win32NT)
            {
                using (var bios = Registry.LocalMachine.OpenSubKey(@"HARDWARE\DESCRIPTION\System\BIOS"))
                    if (bios != null)
                        foreach (var name in new[] { "SystemManufacturer", "SystemProductName", "BIOSVendor" })
                            Descriptions.Add(Convert.ToString(bios.GetValue(name)));
            }
            else
            {
                foreach (var name in new[] { "sys_vendor", "product_name", "bios_vendor" })
                {
                    var file = Path.Combine("/sys/class/dmi/id", name);
                    if (File.Exists(file))
                        Descriptions.Add(File.ReadAllText(file).Trim());
                }
            }
        }
    }

    public class VirtualMachineValidation
    {
        private static readonly string[] Markers = { "VMware", "VirtualBox", "innotek", "QEMU", "KVM", "Xen", "Virtual Machine", "Parallels", "Bochs" };
        private readonly SystemComponentInformation _info;

        public VirtualMachineValidation() : this(new SystemComponentInformation())
        {
        }

        public VirtualMachineValidation(SystemComponentInformation info)
        {
            _info = info;
        }

        public bool IsVirtual
        {
            get { return _info.Descriptions.Any(d => Markers.Any(m => d.IndexOf(m, StringComparison.OrdinalIgnoreCase) >= 0)); }
        }
    }
}
