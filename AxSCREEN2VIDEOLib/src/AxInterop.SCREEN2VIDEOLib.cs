/*
 * Wraps a COM ActiveX control for Windows Forms by subclassing AxHost, and exposes each dispatch
 * property and method of the _DScreen2Video interface as a .NET member that forwards to the
 * private ocx reference. AxHost creates the control from the class id passed to the base
 * constructor. AttachInterfaces then stores the control's interface in ocx. CreateSink hooks an
 * event multicaster to the control's event interface through a connection point cookie, and
 * DetachSink later disconnects it. Where the base handle creation is not supported, CreateHandle
 * builds the object by its ProgId, and SetVisibleCore keeps visibility changes from reaching the
 * base. Every forwarding member checks ocx first and throws InvalidActiveXStateException while it
 * is null, so nothing can be used until one of those two paths has run.
 */
namespace AxSCREEN2VIDEOLib
{

    /// <summary>
    /// The ClsidAttribute holds the same class id string that the constructor passes to AxHost, so
    /// changing one without the other would leave the designer and the runtime naming different
    /// controls.
    /// </summary>
    [System.ComponentModel.DesignTimeVisible(true)]
    [System.Windows.Forms.AxHost.ClsidAttribute("{c1e943ed-5a44-4688-944c-9b7c3c82513b}")]
    public class AxScreen2Video : System.Windows.Forms.AxHost
    {
        /// <summary>
        /// Set by AttachInterfaces, or by CreateHandle where AxHost cannot host the control. A null
        /// value means the control is not created yet or the cast failed, and every member tests
        /// for that case.
        /// </summary>
        private SCREEN2VIDEOLib._DScreen2Video ocx;
        /// <summary>
        /// Kept in a field so the wrapper itself holds the sink object for as long as the
        /// connection built in CreateSink lasts; it is null until CreateSink runs.
        /// </summary>
        private AxScreen2VideoEventMulticaster eventMulticaster;
        /// <summary>
        /// Stays null until the ConnectionPointCookie constructor in CreateSink returns without
        /// throwing, and DetachSink relies on the catch around it to handle that null case.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// AxHost takes this class id string and creates the underlying control from it, so the
        /// wrapper's constructor builds no COM object itself and ocx stays null afterwards.
        /// </summary>
        public AxScreen2Video() :
                base("c1e943ed-5a44-4688-944c-9b7c3c82513b")
        {
            // Registers AboutBox as the handler AxHost uses for its about-box request; because
            // AboutBox checks ocx like every other member, asking for the about box before the
            // control exists throws InvalidActiveXStateException instead of showing anything.
            SetAboutBoxDelegate(new System.Windows.Forms.AxHost.AboutBoxDelegate(AboutBox));
        }

        /// <summary>
        /// DispId(1) binds this property to dispatch member 1 of the control, and Hidden
        /// serialization means a value chosen in the designer is not written into the form's code,
        /// so it must be assigned at run time once the control exists.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.Int16 VideoCompressor
        {
            get
            {
                // Before AttachInterfaces or the ProgId fallback has assigned ocx, reading this
                // throws InvalidActiveXStateException carrying "VideoCompressor" and PropertyGet,
                // so the exception names both the member and the kind of access that was
                // attempted.
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VideoCompressor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // No value is cached in the wrapper; each read is a fresh call into the control
                // and returns whatever short it hands back.
                return ocx.VideoCompressor;
            }
            set
            {
                if ((ocx == null))
                {
                    // The setter reports PropertySet instead of PropertyGet, so a failed write can
                    // be told apart from a failed read by the exception alone.
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VideoCompressor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The short is passed through unchanged with no range check here, so any
                // validation of the value happens only inside the control.
                ocx.VideoCompressor = value;
            }
        }

        /// <summary>
        /// Browsable(false) keeps this object-typed member out of the property grid, while the
        /// getter and setter still forward the library's VideoCompressors object exactly as the
        /// control provides or receives it.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.ComponentModel.Browsable(false)]
        [System.Runtime.InteropServices.DispId(2)]
        public virtual SCREEN2VIDEOLib.VideoCompressors VideoCompressors
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VideoCompressors", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.VideoCompressors;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VideoCompressors", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.VideoCompressors = value;
            }
        }

        /// <summary>
        /// A string property; the wrapper forwards null or empty values to the control unchanged
        /// and does no path checking of its own.
        /// </summary>
        [System.Runtime.InteropServices.DispId(3)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string FileName
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FileName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.FileName;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FileName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.FileName = value;
            }
        }

        /// <summary>
        /// A bool property forwarded as is; the wrapper does not tie it to VideoCompressor, so any
        /// link between the two is handled only by the control.
        /// </summary>
        [System.Runtime.InteropServices.DispId(4)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool UseVideoCompressor
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UseVideoCompressor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.UseVideoCompressor;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UseVideoCompressor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.UseVideoCompressor = value;
            }
        }

        /// <summary>
        /// Another pass-through bool; like the others it throws InvalidActiveXStateException on
        /// either access while ocx is null.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(5)]
        public virtual bool CaptureAudio
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CaptureAudio", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.CaptureAudio;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CaptureAudio", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.CaptureAudio = value;
            }
        }

        /// <summary>
        /// Dispatch member 6, a short, forwarded without change in both directions.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(6)]
        public virtual System.Int16 AudioCompressor
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AudioCompressor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.AudioCompressor;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AudioCompressor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.AudioCompressor = value;
            }
        }

        /// <summary>
        /// A bool forwarded directly; the wrapper keeps no copy, so reading it after setting it
        /// returns what the control reports, not what was last assigned.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(7)]
        public virtual bool UseAudioCompressor
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UseAudioCompressor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.UseAudioCompressor;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UseAudioCompressor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.UseAudioCompressor = value;
            }
        }

        /// <summary>
        /// Hidden from both the property grid and designer serialization, so it can only be read or
        /// replaced from code once ocx is set.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(8)]
        [System.ComponentModel.Browsable(false)]
        public virtual SCREEN2VIDEOLib.AudioCompressors AudioCompressors
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AudioCompressors", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.AudioCompressors;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AudioCompressors", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.AudioCompressors = value;
            }
        }

        /// <summary>
        /// Dispatch member 9, a short; the wrapper does not check it against the WMVProfiles
        /// object, so any mismatch between them is the control's to handle.
        /// </summary>
        [System.Runtime.InteropServices.DispId(9)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.Int16 WMVProfile
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WMVProfile", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.WMVProfile;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WMVProfile", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.WMVProfile = value;
            }
        }

        /// <summary>
        /// Another Browsable(false) object member, returned and assigned as the library's
        /// WMVProfiles type with no conversion.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.Runtime.InteropServices.DispId(10)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual SCREEN2VIDEOLib.WMVProfiles WMVProfiles
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WMVProfiles", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.WMVProfiles;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WMVProfiles", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.WMVProfiles = value;
            }
        }

        /// <summary>
        /// A string forwarded unchanged, including null, with no format checking in the wrapper.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(11)]
        public virtual string WMVCustomProfile
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WMVCustomProfile", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.WMVCustomProfile;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WMVCustomProfile", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.WMVCustomProfile = value;
            }
        }

        /// <summary>
        /// The capture rectangle members are Int16, so C# callers must cast wider values: for
        /// example (short)40000 wraps to -25536 before it ever reaches the control.
        /// </summary>
        [System.Runtime.InteropServices.DispId(12)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.Int16 CaptureLeft
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CaptureLeft", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.CaptureLeft;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CaptureLeft", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.CaptureLeft = value;
            }
        }

        /// <summary>
        /// Same Int16 range as CaptureLeft, -32768 to 32767, and the wrapper forwards the value
        /// without clamping it.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(13)]
        public virtual System.Int16 CaptureTop
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CaptureTop", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.CaptureTop;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CaptureTop", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.CaptureTop = value;
            }
        }

        /// <summary>
        /// An Int16 width forwarded as is; a negative or zero value is not rejected here.
        /// </summary>
        [System.Runtime.InteropServices.DispId(14)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.Int16 CaptureWidth
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CaptureWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.CaptureWidth;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CaptureWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.CaptureWidth = value;
            }
        }

        /// <summary>
        /// An Int16 height forwarded as is, with the same range and the same lack of checks as the
        /// other capture members.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(15)]
        public virtual System.Int16 CaptureHeight
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CaptureHeight", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.CaptureHeight;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CaptureHeight", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.CaptureHeight = value;
            }
        }

        /// <summary>
        /// Because of Hidden serialization, a value typed in the designer is not persisted, so this
        /// string has to be assigned in code after the control is created.
        /// </summary>
        [System.Runtime.InteropServices.DispId(16)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string LicenseKey
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LicenseKey", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.LicenseKey;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LicenseKey", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.LicenseKey = value;
            }
        }

        /// <summary>
        /// A bool forwarded straight to dispatch member 17.
        /// </summary>
        [System.Runtime.InteropServices.DispId(17)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool CaptureCursor
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CaptureCursor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.CaptureCursor;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CaptureCursor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.CaptureCursor = value;
            }
        }

        /// <summary>
        /// An Int16, so C# code can only pass values from -32768 to 32767 without an explicit cast;
        /// the wrapper adds no further limit.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(18)]
        public virtual System.Int16 FPS
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FPS", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.FPS;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FPS", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.FPS = value;
            }
        }

        /// <summary>
        /// Browsable(false) and Hidden, so this object is reached only from code, and the wrapper
        /// returns it exactly as the control supplies it.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.ComponentModel.Browsable(false)]
        [System.Runtime.InteropServices.DispId(19)]
        public virtual SCREEN2VIDEOLib.AudioInputPins AudioInputPins
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AudioInputPins", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.AudioInputPins;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AudioInputPins", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.AudioInputPins = value;
            }
        }

        /// <summary>
        /// An Int16 selection value forwarded without checking it against the AudioInputPins
        /// object.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(20)]
        public virtual System.Int16 AudioInputPin
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AudioInputPin", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.AudioInputPin;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AudioInputPin", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.AudioInputPin = value;
            }
        }

        /// <summary>
        /// An Int16 forwarded without checking it against AudioDevices, so the control alone
        /// decides what an out-of-range value does.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(21)]
        public virtual System.Int16 AudioDevice
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AudioDevice", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.AudioDevice;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AudioDevice", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.AudioDevice = value;
            }
        }

        /// <summary>
        /// An object-typed member hidden from the property grid, forwarded in both directions with
        /// no conversion.
        /// </summary>
        [System.Runtime.InteropServices.DispId(22)]
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual SCREEN2VIDEOLib.AudioDevices AudioDevices
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AudioDevices", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.AudioDevices;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AudioDevices", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.AudioDevices = value;
            }
        }

        /// <summary>
        /// Typed as int, so a handle held as IntPtr must be converted first; IntPtr.ToInt32 throws
        /// OverflowException when the value does not fit in 32 bits.
        /// </summary>
        [System.Runtime.InteropServices.DispId(23)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int CaptureHWND
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CaptureHWND", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.CaptureHWND;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CaptureHWND", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.CaptureHWND = value;
            }
        }

        /// <summary>
        /// An int forwarded unchanged; units and valid range are not enforced by the wrapper.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(24)]
        public virtual int SWFAudioBitrate
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SWFAudioBitrate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SWFAudioBitrate;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SWFAudioBitrate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SWFAudioBitrate = value;
            }
        }

        /// <summary>
        /// An int forwarded unchanged to dispatch member 25.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(25)]
        public virtual int SWFAudioChannels
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SWFAudioChannels", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SWFAudioChannels;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SWFAudioChannels", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SWFAudioChannels = value;
            }
        }

        /// <summary>
        /// An int forwarded unchanged to dispatch member 26.
        /// </summary>
        [System.Runtime.InteropServices.DispId(26)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int SWFAudioSampleRate
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SWFAudioSampleRate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SWFAudioSampleRate;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SWFAudioSampleRate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SWFAudioSampleRate = value;
            }
        }

        /// <summary>
        /// An Int16, so widths above 32767 cannot be passed without a wrapping cast.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(27)]
        public virtual System.Int16 SWFOutputWidth
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SWFOutputWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SWFOutputWidth;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SWFOutputWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SWFOutputWidth = value;
            }
        }

        /// <summary>
        /// Dispatch member 28; it is matched to the control by its DispId, not by where it is
        /// declared.
        /// </summary>
        [System.Runtime.InteropServices.DispId(28)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.Int16 SWFOutputHeight
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SWFOutputHeight", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SWFOutputHeight;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SWFOutputHeight", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SWFOutputHeight = value;
            }
        }

        /// <summary>
        /// An int forwarded unchanged with no range check.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(29)]
        public virtual int SWFVideoBitrate
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SWFVideoBitrate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SWFVideoBitrate;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SWFVideoBitrate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SWFVideoBitrate = value;
            }
        }

        /// <summary>
        /// C# lets any integer be cast to an enum, so an undefined MYOUTPUT value passes through
        /// this setter to the control unchanged.
        /// </summary>
        [System.Runtime.InteropServices.DispId(30)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual SCREEN2VIDEOLib.MYOUTPUT OutputType
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OutputType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.OutputType;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OutputType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.OutputType = value;
            }
        }

        /// <summary>
        /// An int forwarded unchanged to dispatch member 31.
        /// </summary>
        [System.Runtime.InteropServices.DispId(31)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int FLVAudioBitrate
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FLVAudioBitrate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.FLVAudioBitrate;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FLVAudioBitrate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.FLVAudioBitrate = value;
            }
        }

        /// <summary>
        /// An int forwarded unchanged to dispatch member 32.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(32)]
        public virtual int FLVAudioChannels
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FLVAudioChannels", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.FLVAudioChannels;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FLVAudioChannels", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.FLVAudioChannels = value;
            }
        }

        /// <summary>
        /// An int forwarded unchanged to dispatch member 33.
        /// </summary>
        [System.Runtime.InteropServices.DispId(33)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int FLVAudioSampleRate
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FLVAudioSampleRate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.FLVAudioSampleRate;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FLVAudioSampleRate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.FLVAudioSampleRate = value;
            }
        }

        /// <summary>
        /// An int forwarded unchanged to dispatch member 34.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(34)]
        public virtual int FLVVideoBitrate
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FLVVideoBitrate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.FLVVideoBitrate;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FLVVideoBitrate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.FLVVideoBitrate = value;
            }
        }

        /// <summary>
        /// Declared before FLVOutputWidth, the reverse of the SWF pair, but each is bound by its
        /// own DispId (35 here), so declaration order has no effect on which control member is
        /// called.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(35)]
        public virtual System.Int16 FLVOutputHeight
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FLVOutputHeight", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.FLVOutputHeight;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FLVOutputHeight", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.FLVOutputHeight = value;
            }
        }

        /// <summary>
        /// Dispatch member 36, an Int16 forwarded without clamping.
        /// </summary>
        [System.Runtime.InteropServices.DispId(36)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.Int16 FLVOutputWidth
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FLVOutputWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.FLVOutputWidth;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FLVOutputWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.FLVOutputWidth = value;
            }
        }

        /// <summary>
        /// A double forwarded unchanged; the wrapper imposes no range on it.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(37)]
        public virtual double AudioInputPinVolume
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AudioInputPinVolume", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.AudioInputPinVolume;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AudioInputPinVolume", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.AudioInputPinVolume = value;
            }
        }

        /// <summary>
        /// Returns the control's bool as it comes back and does not throw on false, so a caller
        /// that needs to know whether starting worked must test the result.
        /// </summary>
        public virtual bool Start()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Start", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue = ocx.Start();
            return returnValue;
        }

        /// <summary>
        /// The wrapper keeps no recording state of its own, so any rule about calling Stop only
        /// after Start is enforced, if at all, by the control.
        /// </summary>
        public virtual void Stop()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Stop", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Stop();
        }

        /// <summary>
        /// Returns the control's short unchanged; the wrapper does not compare it with the capture
        /// rectangle members.
        /// </summary>
        public virtual short ScreenWidth()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ScreenWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short returnValue = ocx.ScreenWidth();
            return returnValue;
        }

        /// <summary>
        /// Returns the control's short unchanged, with the same null check as every other member.
        /// </summary>
        public virtual short ScreenHeight()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ScreenHeight", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short returnValue = ocx.ScreenHeight();
            return returnValue;
        }

        /// <summary>
        /// The Int16 index is forwarded as given, and the control's bool result comes back
        /// unchanged.
        /// </summary>
        public virtual bool RefreshAudioInputPin(short iAudioDeviceIndex)
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RefreshAudioInputPin", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue = ocx.RefreshAudioInputPin(iAudioDeviceIndex);
            return returnValue;
        }

        /// <summary>
        /// Forwards with no state check in the wrapper, so the order of Pause and Resume calls is
        /// left to the control.
        /// </summary>
        public virtual void Pause()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Pause", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Pause();
        }

        /// <summary>
        /// Forwards directly; nothing in the wrapper records whether a pause is in effect.
        /// </summary>
        public virtual void Resume()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resume", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Resume();
        }

        /// <summary>
        /// Reached both from code and through the delegate registered in the constructor.
        /// </summary>
        public virtual void AboutBox()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AboutBox();
        }

        protected override void CreateSink()
        {
            // Create the event multi-cast and connect it up to the source interface using a ConnectionPointCookie. If the control
            // does not publicly expose a source interface (i.e. it has no events) then the ConnectionPointCookie class cannot be
            // used and any attempt to connect the event multi-cast to the source interface will result in an exception being thrown.
            try
            {
                // The sink has to exist before the cookie can be built around it; if the cookie
                // constructor then throws, eventMulticaster stays assigned while cookie keeps its
                // earlier value.
                eventMulticaster = new AxScreen2VideoEventMulticaster(this);
                // Connects eventMulticaster to ocx's connection point for the _DScreen2VideoEvents
                // interface named by the typeof argument, which selects the event interface the
                // sink receives calls on.
                cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(SCREEN2VIDEOLib._DScreen2VideoEvents));
            }
            catch (System.Exception)
            {
            }
        }

        protected override void DetachSink()
        {
            try
            {
                // If CreateSink never completed, cookie is null and this call throws
                // NullReferenceException; the empty catch absorbs that and any other exception, so
                // DetachSink never raises.
                cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Where AxHost cannot host the control (Mono's AxHost throws NotSupportedException), the
        /// control is created by its ProgId instead and kept as ocx, with no window.
        /// </summary>
        protected override void CreateHandle()
        {
            try
            {
                // Only NotSupportedException from the base call is redirected to the fallback; any
                // other exception from creating the window or control propagates to the caller.
                base.CreateHandle();
            }
            catch (System.NotSupportedException)
            {
                // The guard keeps a repeated CreateHandle call from building a second COM object
                // and replacing one that is already in ocx.
                if ((ocx == null))
                {
                    // This line sits outside any try, so an unregistered ProgId or a failed cast
                    // to _DScreen2Video propagates out of CreateHandle instead of leaving ocx
                    // null.
                    ocx = ((SCREEN2VIDEOLib._DScreen2Video)(Microsoft.VisualBasic.Interaction.CreateObject("SCREEN2VIDEO.Screen2VideoCtrl.1")));
                }
            }
        }

        protected override void SetVisibleCore(bool value)
        {
            // A control created by its ProgId has no window to show or hide.
            if ((this.IsHandleCreated || (ocx == null)))
            {
                // The base call runs when a window exists, or when ocx is still null and normal
                // creation may still follow; it is skipped only when there is no handle and ocx
                // was set, which is the ProgId case.
                base.SetVisibleCore(value);
            }
        }

        /// <summary>
        /// AxHost calls this once the underlying control exists; apart from CreateHandle's
        /// fallback, it is the only place ocx is assigned.
        /// </summary>
        protected override void AttachInterfaces()
        {
            // Grab a copy of the ocx pointer available within the base class.
            try
            {
                // Because exceptions here are absorbed, a failed cast leaves ocx as it was, and
                // the failure only shows later as InvalidActiveXStateException on the first member
                // use.
                ocx = ((SCREEN2VIDEOLib._DScreen2Video)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }
    }
}
