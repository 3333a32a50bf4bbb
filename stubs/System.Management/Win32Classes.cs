// Stand-in for WMI's System.Management (Mono implements no WMI), written from Var's HDDinfo calls:
// the instances of the two WMI classes HDDinfo reads, taken from this machine.
// Win32_NetworkAdapterConfiguration: one per network interface (not loopback) from
//   System.Net.NetworkInformation; IPEnabled = up and holding an IPv4 address, IPAddress = string array
//   (IPv4 first), MacAddress in the Windows "AA:BB:CC:DD:EE:FF" form, DNSDomain = the interface's DNS
//   suffix or null.
// Win32_DiskDrive: one per disk under /sys/block (loop, ram, zram, optical and other devices without
//   hardware are skipped), Model from device/model, or the disk's driver name (DRIVER= in device/uevent)
//   where the device has no model file (virtio disks), else null.
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net.NetworkInformation;
using System.Net.Sockets;

namespace System.Management
{
    internal static class Win32Classes
    {
        internal static List<ManagementObject> Instances(string className)
        {
            if (string.Equals(className, "Win32_NetworkAdapterConfiguration", StringComparison.OrdinalIgnoreCase))
                return NetworkAdapterConfigurations();
            if (string.Equals(className, "Win32_DiskDrive", StringComparison.OrdinalIgnoreCase))
                return DiskDrives();
            throw new ArgumentException("Invalid class", "className");
        }

        private static List<ManagementObject> NetworkAdapterConfigurations()
        {
            var list = new List<ManagementObject>();
            foreach (NetworkInterface nic in NetworkInterface.GetAllNetworkInterfaces())
            {
                if (nic.NetworkInterfaceType == NetworkInterfaceType.Loopback)
                    continue;
                IPInterfaceProperties ip = nic.GetIPProperties();
                string[] addresses = ip.UnicastAddresses
                    .Select(u => u.Address)
                    .OrderBy(a => a.AddressFamily == AddressFamily.InterNetwork ? 0 : 1)
                    .Select(a => a.ToString())
                    .ToArray();
                bool ipEnabled = nic.OperationalStatus == OperationalStatus.Up
                    && ip.UnicastAddresses.Any(u => u.Address.AddressFamily == AddressFamily.InterNetwork);
                byte[] mac = nic.GetPhysicalAddress().GetAddressBytes();

                var p = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
                p["IPEnabled"] = ipEnabled;
                p["IPAddress"] = ipEnabled ? addresses : null;
                p["MacAddress"] = mac.Length == 0 ? null : string.Join(":", mac.Select(b => b.ToString("X2")));
                p["DNSDomain"] = string.IsNullOrEmpty(ip.DnsSuffix) ? null : ip.DnsSuffix;
                list.Add(new ManagementObject(p));
            }
            return list;
        }

        private static List<ManagementObject> DiskDrives()
        {
            var list = new List<ManagementObject>();
            if (!Directory.Exists("/sys/block"))
                return list;
            foreach (string dir in Directory.GetDirectories("/sys/block").OrderBy(d => d, StringComparer.Ordinal))
            {
                string name = Path.GetFileName(dir);
                if (name.StartsWith("loop") || name.StartsWith("ram") || name.StartsWith("zram") || name.StartsWith("sr"))
                    continue;
                string device = Path.Combine(dir, "device");
                if (!Directory.Exists(device))
                    continue;

                string model = null;
                string modelFile = Path.Combine(device, "model");
                if (File.Exists(modelFile))
                    model = File.ReadAllText(modelFile).Trim();
                else
                {
                    string uevent = Path.Combine(device, "uevent");
                    if (File.Exists(uevent))
                        model = File.ReadAllLines(uevent).Where(l => l.StartsWith("DRIVER="))
                            .Select(l => l.Substring("DRIVER=".Length)).FirstOrDefault();
                }

                var p = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
                p["Model"] = model;
                list.Add(new ManagementObject(p));
            }
            return list;
        }
    }
}
