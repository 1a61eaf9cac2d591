// Stand-in for the MyUSB HID library and the USB devices themselves: every *.dev file in the folder
// named by MYUSB_DEVICES (default: "usb" beside the executable) is one simulated device.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;

namespace MyUSB
{
    public enum ACPID
    {
        aquaeroRev4 = 0x1001, multiswitchRev141 = 0x1002, tubemeterRev1 = 0x1003, turboplexRev1 = 0x1004,
        AquaPID = tubemeterRev1, Multiswitch_Rev141_Profi = multiswitchRev141
    }

    public struct myDeviceStruct
    {
        public string DevicePathName;
        public int DeviceVID;
        public int DevicePID;
    }

    public class myUserDeviceArray
    {
        readonly myDeviceStruct[] items;
        internal myUserDeviceArray(myDeviceStruct[] items) { this.items = items; }
        public int Count => items.Length;
        public myDeviceStruct this[int index] => items[index];
    }

    public delegate void DeviceListChangedEventHandler(myUserDeviceArray myDeviceArray);
    public delegate void myDeviceDataReceivedEventHandler(int Index, string ReadBuffer, bool Success);
    public delegate void myDeviceRemovedEventHandler(int Index, string Devicename);
    public delegate void DeviceSendEventHandler();

    public class HidControl : Control
    {
        static readonly Encoding Ansi = Encoding.GetEncoding(1252);
        readonly Timer rescan = new Timer { Interval = 1000 };
        myUserDeviceArray devices = new myUserDeviceArray(new myDeviceStruct[0]);
        volatile bool busy;

        public ArrayList PIDArray { get; } = new ArrayList();
        public myUserDeviceArray DeviceArray => devices;
        public bool ControlBusy => busy;

        public event DeviceListChangedEventHandler DeviceListChanged;
        public event myDeviceDataReceivedEventHandler myDeviceDataReceived;
        public event myDeviceRemovedEventHandler myDeviceRemoved;
        public event DeviceSendEventHandler DeviceSendBeginn;
        public event DeviceSendEventHandler DeviceSendEnd;

        public HidControl() { rescan.Tick += Rescan; }

        public void USBInit()
        {
            devices = Scan();
            rescan.Start();
        }

        public void USBShutdown()
        {
            rescan.Stop();
            devices = new myUserDeviceArray(new myDeviceStruct[0]);
        }

        // Each read gives the report the file holds at that moment, so there is no queue of input reports
        // to size or flush: these two have nothing to do.
        public void SetHIDInputBuffer(int index, int n) { }
        public void ClearHIDInputBuffer(int index) { }

        public string DirectReadFromDevice(int index, ref bool success)
        {
            busy = true;
            try
            {
                string hex = Field(File.ReadAllLines(devices[index].DevicePathName), "report");
                hex = string.Concat(hex.Where(c => !char.IsWhiteSpace(c)));
                byte[] report = Enumerable.Range(0, hex.Length / 2).Select(k => Convert.ToByte(hex.Substring(2 * k, 2), 16)).ToArray();
                success = true;
                return Ansi.GetString(report);
            }
            catch (Exception)
            {
                success = false;
                return "";
            }
            finally { busy = false; }
        }

        public bool ReadFromDevice(int index)
        {
            bool ok = false;
            string report = DirectReadFromDevice(index, ref ok);
            MethodInvoker raise = () => myDeviceDataReceived?.Invoke(index, report, ok);
            if (IsHandleCreated) BeginInvoke(raise); else raise();
            return ok;
        }

        public bool WriteToDevice(int index, string data)
        {
            busy = true;
            DeviceSendBeginn?.Invoke();
            try
            {
                string line = BitConverter.ToString(Ansi.GetBytes(data)).Replace('-', ' ');
                File.AppendAllText(Path.ChangeExtension(devices[index].DevicePathName, ".out"), line + "\n");
                return true;
            }
            catch (Exception) { return false; }
            finally
            {
                busy = false;
                DeviceSendEnd?.Invoke();
            }
        }

        void Rescan(object sender, EventArgs e)
        {
            myUserDeviceArray old = devices, now = Scan();
            var oldPaths = Enumerable.Range(0, old.Count).Select(i => old[i].DevicePathName).ToList();
            var nowPaths = Enumerable.Range(0, now.Count).Select(i => now[i].DevicePathName).ToList();
            if (oldPaths.SequenceEqual(nowPaths)) return;
            devices = now;
            for (int i = 0; i < oldPaths.Count; i++)
                if (!nowPaths.Contains(oldPaths[i])) myDeviceRemoved?.Invoke(i, oldPaths[i]);
            DeviceListChanged?.Invoke(devices);
        }

        myUserDeviceArray Scan()
        {
            string folder = Environment.GetEnvironmentVariable("MYUSB_DEVICES");
            if (string.IsNullOrEmpty(folder)) folder = Path.Combine(Application.StartupPath, "usb");
            var found = new List<myDeviceStruct>();
            if (Directory.Exists(folder))
                foreach (string path in Directory.GetFiles(folder, "*.dev").OrderBy(p => p, StringComparer.Ordinal))
                {
                    try
                    {
                        string[] lines = File.ReadAllLines(path);
                        var dev = new myDeviceStruct
                        {
                            DevicePathName = Path.GetFullPath(path),
                            DeviceVID = Convert.ToInt32(Field(lines, "vid"), 16),
                            DevicePID = Convert.ToInt32(Field(lines, "pid"), 16)
                        };
                        if (PIDArray.Contains((ACPID)dev.DevicePID)) found.Add(dev);
                    }
                    catch (Exception) { } // a file being written or deleted right now: seen on the next scan
                }
            return new myUserDeviceArray(found.ToArray());
        }

        static string Field(string[] lines, string key) =>
            lines.Select(l => l.Trim()).First(l => l.StartsWith(key + "=", StringComparison.OrdinalIgnoreCase)).Substring(key.Length + 1);
    }
}
