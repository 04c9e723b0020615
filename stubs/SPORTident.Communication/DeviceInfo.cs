// Stand-in for SPORTident.Communication.UsbDevice.DeviceInfo, the SPORTident SDK's list of connected
// USB stations (the SDK and the devices are not to be had here). The connected devices are the
// station lines of the stand-in stations' data file (SI_Comm.StationFile); with no file there are none.
using System.Collections.Generic;
using System.Linq;
using SI_Comm;

namespace SPORTident.Communication.UsbDevice
{
    public class DeviceInfo
    {
        public string DeviceName { get; private set; }

        public override string ToString() => DeviceName;

        public static List<DeviceInfo> GetAvailableDeviceList(bool flag, int count)
        {
            StationFile f = StationFile.Open();
            return f == null ? new List<DeviceInfo>()
                : f.Stations.Select(s => new DeviceInfo { DeviceName = "SPORTident station " + s.Get("no") }).ToList();
        }
    }
}
