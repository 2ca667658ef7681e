using System;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Reflection;
using System.Runtime.InteropServices;
namespace SCREEN2VIDEOLib
{
    /// <summary>
    /// The values are set explicitly. Any stored setting or caller that uses the integer depends on
    /// 0 to 3 keeping these meanings, so do not renumber or reorder them.
    /// </summary>
    public enum MYOUTPUT
    {
        AVI = 0,
        WMV = 1,
        SWF = 2,
        FLV = 3,
    }
    /// <summary>
    /// Flag value 38 marks the coclass as creatable, licensed and a control, so creating it may
    /// fail without a license the component accepts.
    /// </summary>
    [TypeLibType((short)38)]
    [Guid("C1E943ED-5A44-4688-944C-9B7C3C82513B")]
    [ClassInterface((short)0)]
    [ComSourceInterfaces("SCREEN2VIDEOLib._DScreen2VideoEvents\0\0")]
    [ComImport]
    public class Screen2VideoClass : _DScreen2Video, Screen2Video, _DScreen2VideoEvents_Event
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(38)]
        public virtual extern bool Start();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(39)]
        public virtual extern void Stop();
        /// <summary>
        /// Width and height come back as 16-bit shorts, so values above 32767 cannot be
        /// represented.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(40)]
        public virtual extern short ScreenWidth();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(41)]
        public virtual extern short ScreenHeight();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(42)]
        public virtual extern bool RefreshAudioInputPin(short iAudioDeviceIndex);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(43)]
        public virtual extern void Pause();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(44)]
        public virtual extern void Resume();
        /// <summary>
        /// DispId -552 is the standard OLE identifier for a control's About box.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-552)]
        public virtual extern void AboutBox();
    }
    /// <summary>
    /// Flag value 2 marks this collection as creatable. Class interface type 0 means no generated
    /// class interface is exposed, only the listed interfaces.
    /// </summary>
    [Guid("849C9515-DA9D-45F4-BEFA-8637DDE0FA83")]
    [TypeLibType((short)2)]
    [ClassInterface((short)0)]
    [ComImport]
    public class AudioDevicesClass : IAudioDevices, AudioDevices, IEnumerable
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern short FindDevice([MarshalAs(UnmanagedType.BStr)] string strDeviceName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FindDeviceName(short index);
        /// <summary>
        /// DispId -4 is the standard new-enumerator identifier. The custom marshaler wraps the
        /// returned IEnumVARIANT as an IEnumerator so foreach works. Flag 1 marks the member as
        /// restricted.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc((short)1)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
    [TypeLibType((short)2)]
    [Guid("BEDF46E9-9669-4375-AC89-E57B86660E5F")]
    [ClassInterface((short)0)]
    [ComImport]
    public class AudioInputPinsClass : IAudioInputPins, AudioInputPins, IEnumerable
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern short FindInputPin([MarshalAs(UnmanagedType.BStr)] string strInputPinName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FindInputPinName(short index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc((short)1)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
    /// <summary>
    /// This class has no enumerator, so unlike the device and pin collections it cannot be used in
    /// foreach. Read its entries through the short-index lookup.
    /// </summary>
    [TypeLibType((short)2)]
    [ClassInterface((short)0)]
    [Guid("5A91308C-0AD5-48B2-8B8E-8E37911E0EA7")]
    [ComImport]
    public class VideoCompressorsClass : IVideoCompressors, VideoCompressors
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern short FindVideoCompressor([MarshalAs(UnmanagedType.BStr)] string strName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FindVideoCompressorName(short index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern bool ShowPropertyPage(short iIndex);
    }
    /// <summary>
    /// Like the compressor collections, this class is not enumerable, and entries are read by short
    /// index.
    /// </summary>
    [TypeLibType((short)2)]
    [Guid("B1AD1EA4-EC1B-4936-8E13-4C6DE4EB5482")]
    [ClassInterface((short)0)]
    [ComImport]
    public class WMVProfilesClass : IWMVProfiles, WMVProfiles
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern short FindWMVProfile([MarshalAs(UnmanagedType.BStr)] string strProfile);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FindWMVProfileDesc(short index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FindWMVProfileName(short index);
    }
    [TypeLibType((short)2)]
    [Guid("5C95974D-387C-4953-A74D-AC433BE80669")]
    [ClassInterface((short)0)]
    [ComImport]
    public class AudioCompressorsClass : IAudioCompressors, AudioCompressors
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern short FindAudioCompressor([MarshalAs(UnmanagedType.BStr)] string strName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FindAudioCompressorName(short index);
    }
    /// <summary>
    /// This is a pure dispatch interface, so every call goes through IDispatch::Invoke using the
    /// DispId. Member order here does not matter, but the DispIds do. Flag value 4112 marks it as
    /// dispatchable and hidden.
    /// </summary>
    [Guid("F3D1AE81-4CFD-4BD4-9E08-53745AD6F97B")]
    [TypeLibType((short)4112)]
    [InterfaceType((short)2)]
    [ComImport]
    public interface _DScreen2Video
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(38)]
        bool Start();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(39)]
        void Stop();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(40)]
        short ScreenWidth();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(41)]
        short ScreenHeight();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(42)]
        bool RefreshAudioInputPin(short iAudioDeviceIndex);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(43)]
        void Pause();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(44)]
        void Resume();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-552)]
        void AboutBox();
    }
    [Guid("E90E2163-9520-43DC-9D8C-A93A13C64EE2")]
    [TypeLibType((short)4096)]
    [InterfaceType((short)2)]
    [ComVisible(false)]
    [ComImport]
    public interface _DScreen2VideoEvents
    {
    }
    /// <summary>
    /// CoClass lets callers write new Screen2Video(), which creates a Screen2VideoClass object from
    /// that class's GUID.
    /// </summary>
    [CoClass(typeof(Screen2VideoClass))]
    [Guid("1954C7DB-FDF6-40C0-8C1A-A3386AB3464B")]
    [TypeLibType((short)4096)]
    [ComImport]
    public interface Screen2Video : _DScreen2Video
    {
    }
    /// <summary>
    /// DispIds 2 and 3 are repeated in AudioCompressorsClass, so both places must change together.
    /// </summary>
    [Guid("E731F993-3E5D-4667-8D77-0B0FA05A2ED7")]
    [TypeLibType((short)4096)]
    [InterfaceType((short)2)]
    [ComImport]
    public interface IAudioCompressors
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        short FindAudioCompressor([MarshalAs(UnmanagedType.BStr)] string strName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FindAudioCompressorName(short index);
    }
    [DefaultMember("Item")]
    [ComVisible(false)]
    [Guid("A24B2E87-B08D-4EA1-9E2F-A471A57EE676")]
    [TypeLibType((short)4112)]
    [InterfaceType((short)2)]
    [ComImport]
    public interface AudioCompressors : IAudioCompressors
    {
    }
    [Guid("FE040250-57B6-4E98-9B81-EF7B954F38E1")]
    [TypeLibType((short)4112)]
    [ComVisible(false)]
    [InterfaceType((short)2)]
    [ComImport]
    public interface _DScreen2VideoEvents_Event
    {
    }
    [DefaultMember("Item")]
    [ComVisible(false)]
    [Guid("C5333FC9-5A23-4FB6-9951-B39FAACB5DC5")]
    [TypeLibType((short)4112)]
    [InterfaceType((short)2)]
    [ComImport]
    public interface AudioDevices : IAudioDevices
    {
    }
    [DefaultMember("Item")]
    [ComVisible(false)]
    [Guid("35BE58AF-2477-47B1-81D2-F2E20E7AC880")]
    [TypeLibType((short)4112)]
    [InterfaceType((short)2)]
    [ComImport]
    public interface AudioInputPins : IAudioInputPins
    {
    }
    [DefaultMember("Item")]
    [Guid("53073FBD-62D1-4B40-9173-632782399A20")]
    [TypeLibType((short)4112)]
    [InterfaceType((short)2)]
    [ComVisible(false)]
    [ComImport]
    public interface WMVProfiles : IWMVProfiles
    {
    }
    [Guid("5960AD91-6764-4C7E-9E56-C867434D44A3")]
    [TypeLibType((short)4096)]
    [InterfaceType((short)2)]
    [ComImport]
    public interface IWMVProfiles
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        short FindWMVProfile([MarshalAs(UnmanagedType.BStr)] string strProfile);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FindWMVProfileDesc(short index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FindWMVProfileName(short index);
    }
    /// <summary>
    /// Extending IEnumerable is what lets foreach over the device collection reach the DispId -4
    /// member below.
    /// </summary>
    [Guid("5288FC41-5762-443F-8FC9-9E3FB38E3C46")]
    [TypeLibType((short)4096)]
    [InterfaceType((short)2)]
    [ComImport]
    public interface IAudioDevices : IEnumerable
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        short FindDevice([MarshalAs(UnmanagedType.BStr)] string strDeviceName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FindDeviceName(short index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc((short)1)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();
    }
    [Guid("D183F4A3-D072-4E3E-A100-003136D6840F")]
    [TypeLibType((short)4096)]
    [InterfaceType((short)2)]
    [ComImport]
    public interface IVideoCompressors
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        short FindVideoCompressor([MarshalAs(UnmanagedType.BStr)] string strName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FindVideoCompressorName(short index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        bool ShowPropertyPage(short iIndex);
    }
    [DefaultMember("Item")]
    [ComVisible(false)]
    [Guid("6097E5DC-9A5F-4C2F-ABCF-BA5BBBFAFF60")]
    [TypeLibType((short)4112)]
    [InterfaceType((short)2)]
    [ComImport]
    public interface VideoCompressors : IVideoCompressors
    {
    }
    /// <summary>
    /// Extending IEnumerable is what lets foreach over the pin collection reach the DispId -4
    /// member below.
    /// </summary>
    [Guid("3F32BC4C-D728-4F25-9678-35A0E74FA96C")]
    [TypeLibType((short)4096)]
    [InterfaceType((short)2)]
    [ComImport]
    public interface IAudioInputPins : IEnumerable
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        short FindInputPin([MarshalAs(UnmanagedType.BStr)] string strInputPinName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FindInputPinName(short index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc((short)1)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();
    }
}
