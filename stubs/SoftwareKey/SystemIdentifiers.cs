// Stand-in for SoftwareKey Protection PLUS (PLUSManaged), com.softwarekey.Client.Licensing:
// the system identifier algorithms, computed on this machine.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net.NetworkInformation;
using System.Runtime.InteropServices;
using System.Text;

namespace com.softwarekey.Client.Licensing
{
    /// <summary>One kind of identifier of this machine; a licence stores them and counts matches.</summary>
    public abstract class SystemIdentifierAlgorithm
    {
        internal abstract IEnumerable<string> GetIdentifiers();
    }

    /// <summary>MAC addresses of the network cards (loopback and tunnels left out).</summary>
    public class NicIdentifierAlgorithm : SystemIdentifierAlgorithm
    {
        internal override IEnumerable<string> GetIdentifiers()
        {
            try
            {
                return NetworkInterface.GetAllNetworkInterfaces()
                    .Where(n => n.NetworkInterfaceType != NetworkInterfaceType.Loopback && n.NetworkInterfaceType != NetworkInterfaceType.Tunnel)
                    .Select(n => n.GetPhysicalAddress().ToString())
                    .Where(mac => mac.Trim('0').Length > 0)
                    .Distinct().ToList();
            }
            catch (NetworkInformationException)
            {
                return new string[0];
            }
        }
    }

    /// <summary>Serial of the system volume (Windows) or the file system id of "/" (Mono on Unix).</summary>
    public class HardDiskVolumeSerialIdentifierAlgorithm : SystemIdentifierAlgorithm
    {
        [DllImport("kernel32.dll", CharSet = CharSet.Unicode)]
        private static extern bool GetVolumeInformation(string root, StringBuilder name, int nameSize, out uint serial,
            out uint maxComponent, out uint flags, StringBuilder fsName, int fsNameSize);

        [DllImport("libc")]
        private static extern int statvfs(string path, [Out] ulong[] buf);

        internal override IEnumerable<string> GetIdentifiers()
        {
            try
            {
                if (Environment.OSVersion.Platform == PlatformID.Win32NT)
                {
                    uint serial, maxComponent, flags;
                    if (GetVolumeInformation(Path.GetPathRoot(Environment.SystemDirectory), null, 0, out serial, out maxComponent, out flags, null, 0) && serial != 0)
                        return new[] { serial.ToString("X8") };
                }
                else
                {
                    // struct statvfs: eight unsigned longs, then f_fsid.
                    var buf = new ulong[32];
                    if (statvfs("/", buf) == 0 && buf[8] != 0)
                        return new[] { buf[8].ToString("X16") };
                }
            }
            catch (Exception ex) when (ex is DllNotFoundException || ex is EntryPointNotFoundException)
            {
            }
            return new string[0];
        }
    }
}
