// Stand-in for the screen-to-video ActiveX control: its audio capture devices and their input
// pins, a plain stand-in of two devices with two pins each. The sound of a pin is a tone that
// Debian's ffmpeg makes (lavfi sine), whose frequency differs by device and pin.
using System.Collections;
using System.Collections.Generic;
using SCREEN2VIDEOLib;

namespace SCREEN2VIDEO
{
    internal class NamedDevice : AudioDevice
    {
        public NamedDevice(string name)
        {
            Name = name;
        }

        public string Name { get; private set; }
    }

    internal class NamedPin : AudioInputPin
    {
        public NamedPin(string name)
        {
            Name = name;
        }

        public string Name { get; private set; }
    }

    internal class AudioDeviceList : AudioDevices
    {
        public static readonly string[] DeviceNames = { "Tone device 1 (stand-in)", "Tone device 2 (stand-in)" };
        public static readonly string[] PinNames = { "Microphone", "Line In" };

        /// <summary>
        /// The tone of a device's pin in Hz (220, 440, 660, 880), or 0 when there is no such pin.
        /// </summary>
        public static int Frequency(short device, short pin)
        {
            if (device < 0 || device >= DeviceNames.Length || pin < 0 || pin >= PinNames.Length)
            {
                return 0;
            }
            return 220 * (1 + device * PinNames.Length + pin);
        }

        public short FindDevice(string strDeviceName)
        {
            return (short)System.Array.IndexOf(DeviceNames, strDeviceName);
        }

        public string FindDeviceName(short index)
        {
            return DeviceNames[index];
        }

        public IEnumerator GetEnumerator()
        {
            List<AudioDevice> devices = new List<AudioDevice>();
            foreach (string name in DeviceNames)
            {
                devices.Add(new NamedDevice(name));
            }
            return devices.GetEnumerator();
        }
    }

    /// <summary>
    /// The input pins of one device; empty when the device does not exist.
    /// </summary>
    internal class AudioInputPinList : AudioInputPins
    {
        private readonly string[] names;

        public AudioInputPinList(short device)
        {
            names = device >= 0 && device < AudioDeviceList.DeviceNames.Length ? AudioDeviceList.PinNames : new string[0];
        }

        public short FindInputPin(string strInputPinName)
        {
            return (short)System.Array.IndexOf(names, strInputPinName);
        }

        public string FindInputPinName(short index)
        {
            return names[index];
        }

        public IEnumerator GetEnumerator()
        {
            List<AudioInputPin> pins = new List<AudioInputPin>();
            foreach (string name in names)
            {
                pins.Add(new NamedPin(name));
            }
            return pins.GetEnumerator();
        }
    }
}
