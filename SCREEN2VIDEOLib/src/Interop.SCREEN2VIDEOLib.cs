/*
 * Declares the managed binding for a COM screen-recording control and the collection objects it
 * hands out. .NET code uses it to set a capture area, frame rate, audio source and output format,
 * and to start, pause, resume and stop a recording. Screen2VideoClass is the creatable object, and
 * the Screen2Video interface lets callers construct it directly. Its compressor, profile, device
 * and pin properties return collection objects whose Find methods convert between readable names
 * and the short values held by selector properties such as VideoCompressor and AudioDevice. Every
 * member is late bound through IDispatch by DispId, and each class repeats the DispIds of the
 * interface it implements.
 */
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
        /// <summary>
        /// OutputType on the control reads and writes this enum. It crosses COM as its underlying
        /// 32-bit int, so casting any other int, such as (MYOUTPUT)7, still compiles and reaches
        /// the control as a value with no named member here.
        /// </summary>
        mAVI = 0,
        mWMV = 1,
        mSWF = 2,
        mFLV = 3,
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
        /// <summary>
        /// Holds a short rather than a name. VideoCompressors.FindVideoCompressor turns a name into
        /// a short, and FindVideoCompressorName turns a short back into a name, so those two calls
        /// are how readable compressor names map onto this property's value.
        /// </summary>
        [DispId(1)]
        public virtual extern short VideoCompressor
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] set;
        }
        /// <summary>
        /// The getter returns the collection as a COM interface pointer, not a copy of its entries.
        /// The declared setter takes the same interface type. DispId 2 here must stay equal to the
        /// VideoCompressors member of _DScreen2Video.
        /// </summary>
        [DispId(2)]
        public virtual extern VideoCompressors VideoCompressors
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(2)] [return: MarshalAs(UnmanagedType.Interface)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(2)] [param: MarshalAs(UnmanagedType.Interface)] set;
        }
        /// <summary>
        /// The path crosses as a BSTR, which the marshaler builds from the managed string. A null
        /// string reaches the control as a null BSTR, and whatever the control makes of that is
        /// decided inside the control.
        /// </summary>
        [DispId(3)]
        public virtual extern string FileName
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(3)] [return: MarshalAs(UnmanagedType.BStr)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(3)] [param: MarshalAs(UnmanagedType.BStr)] set;
        }
        [DispId(4)]
        public virtual extern bool UseVideoCompressor
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(4)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(4)] set;
        }
        /// <summary>
        /// This boolean and the other audio settings below (compressor, device, pin and volume) are
        /// independent dispatch members, and nothing on the managed side makes setting one change
        /// another.
        /// </summary>
        [DispId(5)]
        public virtual extern bool CaptureAudio
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(5)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(5)] set;
        }
        /// <summary>
        /// Uses the same name-to-short scheme as VideoCompressor.
        /// AudioCompressors.FindAudioCompressor returns the short for a name, and
        /// FindAudioCompressorName reverses it.
        /// </summary>
        [DispId(6)]
        public virtual extern short AudioCompressor
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(6)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(6)] set;
        }
        [DispId(7)]
        public virtual extern bool UseAudioCompressor
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(7)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(7)] set;
        }
        [DispId(8)]
        public virtual extern AudioCompressors AudioCompressors
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(8)] [return: MarshalAs(UnmanagedType.Interface)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(8)] [param: MarshalAs(UnmanagedType.Interface)] set;
        }
        /// <summary>
        /// A short taken from the WMVProfiles collection. FindWMVProfile maps a profile string to a
        /// short, and that collection has separate Desc and Name lookups for reading a given short
        /// back.
        /// </summary>
        [DispId(9)]
        public virtual extern short WMVProfile
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(9)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(9)] set;
        }
        [DispId(10)]
        public virtual extern WMVProfiles WMVProfiles
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(10)] [return: MarshalAs(UnmanagedType.Interface)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(10)] [param: MarshalAs(UnmanagedType.Interface)] set;
        }
        /// <summary>
        /// A string setting that sits beside the short WMVProfile selector. Both are separate
        /// dispatch members (DispIds 9 and 11), so writing one does not clear the other on the
        /// managed side.
        /// </summary>
        [DispId(11)]
        public virtual extern string WMVCustomProfile
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(11)] [return: MarshalAs(UnmanagedType.BStr)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(11)] [param: MarshalAs(UnmanagedType.BStr)] set;
        }
        /// <summary>
        /// The capture rectangle uses 16-bit shorts, from -32768 to 32767. Code computing a
        /// position as int must cast it. In an unchecked context (short)40000 becomes 40000 - 65536
        /// = -25536, while a checked context throws OverflowException instead.
        /// </summary>
        [DispId(12)]
        public virtual extern short CaptureLeft
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(12)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(12)] set;
        }
        [DispId(13)]
        public virtual extern short CaptureTop
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(13)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(13)] set;
        }
        /// <summary>
        /// Width and height share the short range of the position fields, and ScreenWidth and
        /// ScreenHeight return shorts too. Their results can therefore be assigned here without a
        /// cast, for example CaptureWidth = ScreenWidth() to span the full screen width.
        /// </summary>
        [DispId(14)]
        public virtual extern short CaptureWidth
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(14)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(14)] set;
        }
        [DispId(15)]
        public virtual extern short CaptureHeight
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(15)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(15)] set;
        }
        [DispId(16)]
        public virtual extern string LicenseKey
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(16)] [return: MarshalAs(UnmanagedType.BStr)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(16)] [param: MarshalAs(UnmanagedType.BStr)] set;
        }
        [DispId(17)]
        public virtual extern bool CaptureCursor
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(17)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(17)] set;
        }
        /// <summary>
        /// A short, so any frame rate passed in from an int needs a cast. The shown code enforces
        /// no bound, so whether zero or a negative value is accepted is decided by the control.
        /// </summary>
        [DispId(18)]
        public virtual extern short FPS
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(18)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(18)] set;
        }
        /// <summary>
        /// Returns the pin collection whose FindInputPin yields the short stored in AudioInputPin.
        /// RefreshAudioInputPin takes a short device index, and that value has the same type as
        /// AudioDevice.
        /// </summary>
        [DispId(19)]
        public virtual extern AudioInputPins AudioInputPins
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(19)] [return: MarshalAs(UnmanagedType.Interface)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(19)] [param: MarshalAs(UnmanagedType.Interface)] set;
        }
        /// <summary>
        /// AudioInputPin and AudioDevice are both shorts. The AudioInputPins and AudioDevices
        /// collections supply them through FindInputPin and FindDevice, and read them back as names
        /// through FindInputPinName and FindDeviceName.
        /// </summary>
        [DispId(20)]
        public virtual extern short AudioInputPin
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(20)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(20)] set;
        }
        [DispId(21)]
        public virtual extern short AudioDevice
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(21)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(21)] set;
        }
        [DispId(22)]
        public virtual extern AudioDevices AudioDevices
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(22)] [return: MarshalAs(UnmanagedType.Interface)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(22)] [param: MarshalAs(UnmanagedType.Interface)] set;
        }
        /// <summary>
        /// The window handle travels as a 32-bit int. A caller holding an IntPtr such as
        /// Form.Handle converts it first, and IntPtr.ToInt32 throws OverflowException in a 64-bit
        /// process when the value does not fit.
        /// </summary>
        [DispId(23)]
        public virtual extern int CaptureHWND
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(23)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(23)] set;
        }
        /// <summary>
        /// The SWF settings use DispIds 24 to 29 and the FLV settings use 31 to 36. Bitrates,
        /// channels and sample rates are ints, while output sizes are shorts, so the two kinds need
        /// different casts.
        /// </summary>
        [DispId(24)]
        public virtual extern int SWFAudioBitrate
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(24)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(24)] set;
        }
        [DispId(25)]
        public virtual extern int SWFAudioChannels
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(25)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(25)] set;
        }
        [DispId(26)]
        public virtual extern int SWFAudioSampleRate
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(26)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(26)] set;
        }
        /// <summary>
        /// Declared as a short, unlike the int bitrates beside it, so sizes above 32767 cannot be
        /// passed here.
        /// </summary>
        [DispId(27)]
        public virtual extern short SWFOutputWidth
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(27)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(27)] set;
        }
        [DispId(28)]
        public virtual extern short SWFOutputHeight
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(28)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(28)] set;
        }
        [DispId(29)]
        public virtual extern int SWFVideoBitrate
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(29)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(29)] set;
        }
        /// <summary>
        /// DispId 30 carries the MYOUTPUT enum as its int value. Changing the enum's numbering
        /// changes what the control receives through this member.
        /// </summary>
        [DispId(30)]
        public virtual extern MYOUTPUT OutputType
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(30)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(30)] set;
        }
        [DispId(31)]
        public virtual extern int FLVAudioBitrate
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(31)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(31)] set;
        }
        [DispId(32)]
        public virtual extern int FLVAudioChannels
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(32)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(32)] set;
        }
        [DispId(33)]
        public virtual extern int FLVAudioSampleRate
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(33)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(33)] set;
        }
        [DispId(34)]
        public virtual extern int FLVVideoBitrate
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(34)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(34)] set;
        }
        /// <summary>
        /// FLV height has DispId 35 and width 36, the reverse of the SWF pair, where width is 27
        /// and height 28. Anyone editing or copying these declarations must keep each DispId on its
        /// own name rather than following the SWF order.
        /// </summary>
        [DispId(35)]
        public virtual extern short FLVOutputHeight
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(35)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(35)] set;
        }
        [DispId(36)]
        public virtual extern short FLVOutputWidth
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(36)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(36)] set;
        }
        /// <summary>
        /// The only double in the interface, so it crosses as a COM 8-byte real. The shown code
        /// sets no range for it.
        /// </summary>
        [DispId(37)]
        public virtual extern double AudioInputPinVolume
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(37)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(37)] set;
        }
        /// <summary>
        /// Start reports its result as a bool return value instead of throwing. Callers have to
        /// check that value to learn whether recording began.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(38)]
        public virtual extern bool Start();
        /// <summary>
        /// Stop, Pause and Resume return nothing, so from managed code their outcome shows only
        /// through the control's later state or an exception raised by the COM call.
        /// </summary>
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
        /// <summary>
        /// Takes a device index as a short, the same type FindDevice returns. The bool result is
        /// the only outcome the call reports back.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(42)]
        public virtual extern bool RefreshAudioInputPin(short iAudioDeviceIndex);
        /// <summary>
        /// Pause and Resume are separate members (DispIds 43 and 44) with no arguments. Nothing in
        /// the managed code tracks whether a recording is paused.
        /// </summary>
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
        /// <summary>
        /// Converts a device name into the short used by the AudioDevice property on the control.
        /// FindDeviceName below maps a short back to its name.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern short FindDevice([MarshalAs(UnmanagedType.BStr)] string strDeviceName);
        /// <summary>
        /// The reverse of FindDevice. The name comes back as a BSTR, which the marshaler turns into
        /// a managed string.
        /// </summary>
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
    /// <summary>
    /// Built like AudioDevicesClass: a creatable collection (flag 2) that exposes only its
    /// interfaces and is enumerable through a restricted DispId -4 member.
    /// </summary>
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
        /// <summary>
        /// The enumerator types each element as object. Code that loops over the pins must cast
        /// each element to whatever interface it reads, for example AudioInputPin for Name.
        /// </summary>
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
        /// <summary>
        /// Count comes back as a short, so an index loop such as for (short i = 0; i &lt; Count;
        /// i++) keeps the counter in the same type that FindVideoCompressorName expects.
        /// </summary>
        [DispId(1)]
        public virtual extern short Count
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] get;
        }
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern short FindVideoCompressor([MarshalAs(UnmanagedType.BStr)] string strName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FindVideoCompressorName(short index);
        /// <summary>
        /// The only collection member that takes an index and returns bool instead of a name. It
        /// shares DispId 4 with IVideoCompressors.ShowPropertyPage.
        /// </summary>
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
        /// <summary>
        /// A read-only short count, matching the short index taken by both lookups below.
        /// </summary>
        [DispId(1)]
        public virtual extern short Count
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] get;
        }
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern short FindWMVProfile([MarshalAs(UnmanagedType.BStr)] string strProfile);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FindWMVProfileDesc(short index);
        /// <summary>
        /// Description and name are separate calls with DispIds 3 and 4. Reading both for one
        /// profile therefore means two dispatch calls with the same short.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FindWMVProfileName(short index);
    }
    /// <summary>
    /// The smallest of the compressor collections: a count and two lookups, without the
    /// property-page call of VideoCompressorsClass or an enumerator.
    /// </summary>
    [TypeLibType((short)2)]
    [Guid("5C95974D-387C-4953-A74D-AC433BE80669")]
    [ClassInterface((short)0)]
    [ComImport]
    public class AudioCompressorsClass : IAudioCompressors, AudioCompressors
    {
        [DispId(1)]
        public virtual extern short Count
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] get;
        }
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
        /// <summary>
        /// Screen2VideoClass implements this interface and declares each member again with the same
        /// DispId. A DispId changed here but not there, or there but not here, sends the two views
        /// of the control to different members.
        /// </summary>
        [DispId(1)]
        short VideoCompressor
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] set;
        }
        [DispId(2)]
        VideoCompressors VideoCompressors
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(2)] [return: MarshalAs(UnmanagedType.Interface)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(2)] [param: MarshalAs(UnmanagedType.Interface)] set;
        }
        [DispId(3)]
        string FileName
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(3)] [return: MarshalAs(UnmanagedType.BStr)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(3)] [param: MarshalAs(UnmanagedType.BStr)] set;
        }
        [DispId(4)]
        bool UseVideoCompressor
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(4)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(4)] set;
        }
        [DispId(5)]
        bool CaptureAudio
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(5)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(5)] set;
        }
        [DispId(6)]
        short AudioCompressor
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(6)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(6)] set;
        }
        [DispId(7)]
        bool UseAudioCompressor
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(7)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(7)] set;
        }
        [DispId(8)]
        AudioCompressors AudioCompressors
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(8)] [return: MarshalAs(UnmanagedType.Interface)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(8)] [param: MarshalAs(UnmanagedType.Interface)] set;
        }
        [DispId(9)]
        short WMVProfile
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(9)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(9)] set;
        }
        [DispId(10)]
        WMVProfiles WMVProfiles
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(10)] [return: MarshalAs(UnmanagedType.Interface)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(10)] [param: MarshalAs(UnmanagedType.Interface)] set;
        }
        [DispId(11)]
        string WMVCustomProfile
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(11)] [return: MarshalAs(UnmanagedType.BStr)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(11)] [param: MarshalAs(UnmanagedType.BStr)] set;
        }
        [DispId(12)]
        short CaptureLeft
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(12)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(12)] set;
        }
        [DispId(13)]
        short CaptureTop
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(13)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(13)] set;
        }
        [DispId(14)]
        short CaptureWidth
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(14)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(14)] set;
        }
        [DispId(15)]
        short CaptureHeight
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(15)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(15)] set;
        }
        /// <summary>
        /// The license key is a BSTR on DispId 16, like the other string members.
        /// </summary>
        [DispId(16)]
        string LicenseKey
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(16)] [return: MarshalAs(UnmanagedType.BStr)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(16)] [param: MarshalAs(UnmanagedType.BStr)] set;
        }
        [DispId(17)]
        bool CaptureCursor
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(17)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(17)] set;
        }
        [DispId(18)]
        short FPS
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(18)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(18)] set;
        }
        [DispId(19)]
        AudioInputPins AudioInputPins
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(19)] [return: MarshalAs(UnmanagedType.Interface)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(19)] [param: MarshalAs(UnmanagedType.Interface)] set;
        }
        [DispId(20)]
        short AudioInputPin
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(20)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(20)] set;
        }
        [DispId(21)]
        short AudioDevice
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(21)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(21)] set;
        }
        [DispId(22)]
        AudioDevices AudioDevices
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(22)] [return: MarshalAs(UnmanagedType.Interface)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(22)] [param: MarshalAs(UnmanagedType.Interface)] set;
        }
        /// <summary>
        /// Shares DispId 23 and the int type with CaptureHWND on the class, so the 32-bit handle
        /// conversion applies to calls made through this interface too.
        /// </summary>
        [DispId(23)]
        int CaptureHWND
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(23)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(23)] set;
        }
        [DispId(24)]
        int SWFAudioBitrate
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(24)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(24)] set;
        }
        [DispId(25)]
        int SWFAudioChannels
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(25)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(25)] set;
        }
        [DispId(26)]
        int SWFAudioSampleRate
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(26)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(26)] set;
        }
        [DispId(27)]
        short SWFOutputWidth
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(27)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(27)] set;
        }
        [DispId(28)]
        short SWFOutputHeight
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(28)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(28)] set;
        }
        [DispId(29)]
        int SWFVideoBitrate
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(29)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(29)] set;
        }
        /// <summary>
        /// Exposes the same MYOUTPUT-typed DispId 30 member as the class, so both paths send the
        /// same int value.
        /// </summary>
        [DispId(30)]
        MYOUTPUT OutputType
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(30)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(30)] set;
        }
        [DispId(31)]
        int FLVAudioBitrate
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(31)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(31)] set;
        }
        [DispId(32)]
        int FLVAudioChannels
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(32)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(32)] set;
        }
        [DispId(33)]
        int FLVAudioSampleRate
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(33)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(33)] set;
        }
        [DispId(34)]
        int FLVVideoBitrate
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(34)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(34)] set;
        }
        [DispId(35)]
        short FLVOutputHeight
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(35)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(35)] set;
        }
        [DispId(36)]
        short FLVOutputWidth
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(36)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(36)] set;
        }
        [DispId(37)]
        double AudioInputPinVolume
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(37)] get;
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(37)] set;
        }
        /// <summary>
        /// Start returns bool through this interface as well, so code holding a Screen2Video
        /// reference sees the same success flag.
        /// </summary>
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
        /// <summary>
        /// Repeats the About-box member with DispId -552, which the class also declares.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-552)]
        void AboutBox();
    }
    /// <summary>
    /// The class names this interface as its event source through ComSourceInterfaces. It declares
    /// no members, and ComVisible(false) keeps it out of any type library exported from this
    /// assembly.
    /// </summary>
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
        [DispId(1)]
        short Count
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] get;
        }
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        short FindAudioCompressor([MarshalAs(UnmanagedType.BStr)] string strName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FindAudioCompressorName(short index);
    }
    /// <summary>
    /// Adds nothing to IAudioCompressors. It is the type used by the AudioCompressors property and
    /// carries the hidden flag, 4112 = 4096 dispatchable + 16 hidden.
    /// </summary>
    [DefaultMember("Item")]
    [ComVisible(false)]
    [Guid("A24B2E87-B08D-4EA1-9E2F-A471A57EE676")]
    [TypeLibType((short)4112)]
    [InterfaceType((short)2)]
    [ComImport]
    public interface AudioCompressors : IAudioCompressors
    {
    }
    /// <summary>
    /// Screen2VideoClass implements this interface. It declares no members, so the class gains
    /// nothing callable through it.
    /// </summary>
    [Guid("FE040250-57B6-4E98-9B81-EF7B954F38E1")]
    [TypeLibType((short)4112)]
    [ComVisible(false)]
    [InterfaceType((short)2)]
    [ComImport]
    public interface _DScreen2VideoEvents_Event
    {
    }
    /// <summary>
    /// The type returned by the AudioDevices property. Its members and its IEnumerable support come
    /// from IAudioDevices.
    /// </summary>
    [DefaultMember("Item")]
    [ComVisible(false)]
    [Guid("C5333FC9-5A23-4FB6-9951-B39FAACB5DC5")]
    [TypeLibType((short)4112)]
    [InterfaceType((short)2)]
    [ComImport]
    public interface AudioDevices : IAudioDevices
    {
    }
    /// <summary>
    /// The type returned by the AudioInputPins property. Its lookups and its enumerator come from
    /// IAudioInputPins.
    /// </summary>
    [DefaultMember("Item")]
    [ComVisible(false)]
    [Guid("35BE58AF-2477-47B1-81D2-F2E20E7AC880")]
    [TypeLibType((short)4112)]
    [InterfaceType((short)2)]
    [ComImport]
    public interface AudioInputPins : IAudioInputPins
    {
    }
    /// <summary>
    /// The type returned by the WMVProfiles property. It has the same 4112 hidden dispatch flags as
    /// the other derived collection interfaces.
    /// </summary>
    [DefaultMember("Item")]
    [Guid("53073FBD-62D1-4B40-9173-632782399A20")]
    [TypeLibType((short)4112)]
    [InterfaceType((short)2)]
    [ComVisible(false)]
    [ComImport]
    public interface WMVProfiles : IWMVProfiles
    {
    }
    /// <summary>
    /// Flag 4096 marks it as dispatchable only. The derived WMVProfiles adds the hidden bit, giving
    /// 4096 + 16 = 4112.
    /// </summary>
    [Guid("5960AD91-6764-4C7E-9E56-C867434D44A3")]
    [TypeLibType((short)4096)]
    [InterfaceType((short)2)]
    [ComImport]
    public interface IWMVProfiles
    {
        /// <summary>
        /// WMVProfilesClass.Count uses the same DispId 1, so the class and this interface must
        /// change together.
        /// </summary>
        [DispId(1)]
        short Count
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] get;
        }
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
        /// <summary>
        /// A short result, which matches the AudioDevice selector property on the control.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        short FindDevice([MarshalAs(UnmanagedType.BStr)] string strDeviceName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FindDeviceName(short index);
        /// <summary>
        /// This is the member that IEnumerable.GetEnumerator resolves to for this interface. The
        /// custom marshaler turns the COM enumerator into a managed IEnumerator.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc((short)1)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();
    }
    /// <summary>
    /// The only collection interface with a fourth member, ShowPropertyPage, on DispId 4.
    /// </summary>
    [Guid("D183F4A3-D072-4E3E-A100-003136D6840F")]
    [TypeLibType((short)4096)]
    [InterfaceType((short)2)]
    [ComImport]
    public interface IVideoCompressors
    {
        [DispId(1)]
        short Count
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] get;
        }
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        short FindVideoCompressor([MarshalAs(UnmanagedType.BStr)] string strName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FindVideoCompressorName(short index);
        /// <summary>
        /// Takes the same short index that FindVideoCompressor returns, and reports its result as
        /// bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        bool ShowPropertyPage(short iIndex);
    }
    /// <summary>
    /// The type returned by the VideoCompressors property. It adds nothing to IVideoCompressors,
    /// and it has no enumerator.
    /// </summary>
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
        /// <summary>
        /// Converts a pin name into the short that the AudioInputPin property holds.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        short FindInputPin([MarshalAs(UnmanagedType.BStr)] string strInputPinName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FindInputPinName(short index);
        /// <summary>
        /// The enumerator member for this interface, marshaled the same way as the device
        /// enumerator. Elements come back as object.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc((short)1)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();
    }
    /// <summary>
    /// One entry of the AudioDevices collection, read through its Name.
    /// </summary>
    [Guid("816E7E1D-A7F4-41ED-8D8D-BB985EC2A001")]
    [TypeLibType((short)4096)]
    [InterfaceType((short)2)]
    [ComImport]
    public interface AudioDevice
    {
        /// <summary>
        /// A read-only BSTR on DispId 1. There is no setter, so a device name cannot be changed
        /// through this interface.
        /// </summary>
        [DispId(1)]
        string Name
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] [return: MarshalAs(UnmanagedType.BStr)] get;
        }
    }
    /// <summary>
    /// One entry of the AudioInputPins collection, read through its Name.
    /// </summary>
    [Guid("0B20EB7B-5AA4-4016-9024-F7881AD26392")]
    [TypeLibType((short)4096)]
    [InterfaceType((short)2)]
    [ComImport]
    public interface AudioInputPin
    {
        /// <summary>
        /// Read-only like AudioDevice.Name, and also on DispId 1. Each interface has its own DispId
        /// numbering, so the two do not clash.
        /// </summary>
        [DispId(1)]
        string Name
        {
            [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] [return: MarshalAs(UnmanagedType.BStr)] get;
        }
    }
}
