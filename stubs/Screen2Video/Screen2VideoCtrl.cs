// Stand-in for the screen-to-video ActiveX control, which cannot be had here: it records what its
// properties say by handing the recording to Debian's ffmpeg (x11grab on the DISPLAY screen).
// No license key is valid for it, so every recording is marked as made by an unlicensed copy.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using SCREEN2VIDEOLib;

namespace SCREEN2VIDEO
{
    /// <summary>
    /// Created by its ProgId (Interaction.CreateObject) where AxHost cannot host the control. A
    /// recording is one ffmpeg run per stretch between Start, Pause, Resume and Stop, each into a
    /// part file beside FileName; Stop joins the parts into FileName (concat, stream copy), so the
    /// paused time is not in the video.
    /// </summary>
    [ProgId("SCREEN2VIDEO.Screen2VideoCtrl.1")]
    public class Screen2VideoCtrl : _DScreen2Video
    {
        private const string Unlicensed = "Unlicensed copy: recorded by the stand-in for the screen-to-video control (ffmpeg)";

        private Compressors videoCompressors;
        private Compressors audioCompressors;
        private WmvProfileList wmvProfiles = new WmvProfileList();
        private short wmvProfile;
        private string wmvCustomProfile = "";
        private bool customProfileLast;
        private short audioDevice;

        // The recording under way: ffmpeg's arguments up to the output, the parts' format, the
        // join's output options, the target, the parts so far and the running part (null while
        // paused). segments is null when nothing is recorded.
        private string recording;
        private string partFormat;
        private string join;
        private string target;
        private List<string> segments;
        private FfmpegRun current;

        public Screen2VideoCtrl()
        {
            string encoders = FfmpegRun.Output("-encoders");
            videoCompressors = new Compressors(encoders, 'V');
            audioCompressors = new Compressors(encoders, 'A');
            AudioInputPins = new AudioInputPinList(0);
            AudioDevices = new AudioDeviceList();
            FileName = "";
            LicenseKey = "";
            CaptureCursor = true;
            FPS = 15;
            AudioInputPinVolume = 1.0;
            FLVOutputWidth = SWFOutputWidth = 320;
            FLVOutputHeight = SWFOutputHeight = 240;
            FLVVideoBitrate = SWFVideoBitrate = 500000;
            FLVAudioBitrate = SWFAudioBitrate = 64000;
            FLVAudioSampleRate = SWFAudioSampleRate = 44100;
            FLVAudioChannels = SWFAudioChannels = 2;
        }

        public short VideoCompressor { get; set; }
        public VideoCompressors VideoCompressors
        {
            get { return videoCompressors; }
            set { videoCompressors = (Compressors)value; }
        }
        public string FileName { get; set; }
        public bool UseVideoCompressor { get; set; }
        public bool CaptureAudio { get; set; }
        public short AudioCompressor { get; set; }
        public bool UseAudioCompressor { get; set; }
        public AudioCompressors AudioCompressors
        {
            get { return audioCompressors; }
            set { audioCompressors = (Compressors)value; }
        }

        // Of WMVProfile and WMVCustomProfile, the one set last picks the WMV settings.
        public short WMVProfile
        {
            get { return wmvProfile; }
            set { wmvProfile = value; customProfileLast = false; }
        }
        public WMVProfiles WMVProfiles
        {
            get { return wmvProfiles; }
            set { wmvProfiles = (WmvProfileList)value; }
        }
        public string WMVCustomProfile
        {
            get { return wmvCustomProfile; }
            set { wmvCustomProfile = value; customProfileLast = true; }
        }

        public short CaptureLeft { get; set; }
        public short CaptureTop { get; set; }
        public short CaptureWidth { get; set; }
        public short CaptureHeight { get; set; }
        // Kept as given; it is never checked, as no key is valid for the stand-in.
        public string LicenseKey { get; set; }
        public bool CaptureCursor { get; set; }
        public short FPS { get; set; }
        public AudioInputPins AudioInputPins { get; set; }
        public short AudioInputPin { get; set; }

        // The program looks the pin up right after choosing the device, so choosing a device
        // fills the pin list as RefreshAudioInputPin does.
        public short AudioDevice
        {
            get { return audioDevice; }
            set { audioDevice = value; RefreshAudioInputPin(value); }
        }
        public AudioDevices AudioDevices { get; set; }
        public int CaptureHWND { get; set; }
        public int SWFAudioBitrate { get; set; }
        public int SWFAudioChannels { get; set; }
        public int SWFAudioSampleRate { get; set; }
        public short SWFOutputWidth { get; set; }
        public short SWFOutputHeight { get; set; }
        public int SWFVideoBitrate { get; set; }
        public MYOUTPUT OutputType { get; set; }
        public int FLVAudioBitrate { get; set; }
        public int FLVAudioChannels { get; set; }
        public int FLVAudioSampleRate { get; set; }
        public int FLVVideoBitrate { get; set; }
        public short FLVOutputHeight { get; set; }
        public short FLVOutputWidth { get; set; }
        public double AudioInputPinVolume { get; set; }

        /// <summary>
        /// False, with no file made, when FileName is empty, the audio pin does not exist or ffmpeg
        /// refuses the settings.
        /// </summary>
        public bool Start()
        {
            if (segments != null || string.IsNullOrEmpty(FileName))
            {
                return false;
            }
            string video, audio;
            int rate = 44100, channels = 2;
            switch (OutputType)
            {
                case MYOUTPUT.mFLV:
                    video = string.Format("-c:v flv -b:v {0} -s {1}x{2}", FLVVideoBitrate, FLVOutputWidth, FLVOutputHeight);
                    audio = "-c:a libmp3lame -b:a " + FLVAudioBitrate;
                    rate = HeldRate(FLVAudioSampleRate, 11025, 22050, 44100, 48000);
                    channels = FLVAudioChannels;
                    partFormat = "flv";
                    break;
                case MYOUTPUT.mSWF:
                    video = string.Format("-c:v flv -b:v {0} -s {1}x{2}", SWFVideoBitrate, SWFOutputWidth, SWFOutputHeight);
                    audio = "-c:a libmp3lame -b:a " + SWFAudioBitrate;
                    rate = HeldRate(SWFAudioSampleRate, 11025, 22050, 44100);
                    channels = SWFAudioChannels;
                    partFormat = "flv";
                    break;
                case MYOUTPUT.mWMV:
                    WmvProfile profile = customProfileLast ? WmvProfile.Read(LocalPath(WMVCustomProfile)) : wmvProfiles.Profiles[WMVProfile];
                    video = string.Format("-c:v wmv2 -b:v {0} -s {1}x{2}", profile.VideoBitrate, profile.Width, profile.Height);
                    audio = "-c:a wmav2 -b:a " + profile.AudioBitrate;
                    partFormat = "asf";
                    break;
                default:
                    string videoCodec = UseVideoCompressor ? videoCompressors.Id(VideoCompressor) : null;
                    string audioCodec = UseAudioCompressor ? audioCompressors.Id(AudioCompressor) : null;
                    video = videoCodec != null ? "-c:v " + videoCodec : "-c:v rawvideo -pix_fmt bgr24";
                    audio = "-c:a " + (audioCodec ?? "pcm_s16le");
                    partFormat = "avi";
                    break;
            }
            // ffmpeg cannot join swf files, so swf parts are flv with the same streams; the swf
            // muxer needs the frame rate told.
            join = OutputType == MYOUTPUT.mSWF ? "-r " + FPS + " -f swf" : "-f " + partFormat;

            recording = Grab() + " ";
            if (CaptureAudio)
            {
                int frequency = AudioDeviceList.Frequency(AudioDevice, AudioInputPin);
                if (frequency == 0)
                {
                    return false;
                }
                recording += string.Format(CultureInfo.InvariantCulture, "-re -f lavfi -i sine=frequency={0}:sample_rate=44100,volume={1} ",
                    frequency, AudioInputPinVolume);
                video += string.Format(" {0} -ar {1} -ac {2}", audio, rate, channels);
            }
            recording += video;

            target = Path.GetFullPath(LocalPath(FileName));
            segments = new List<string>();
            if (!StartSegment())
            {
                segments = null;
                return false;
            }
            return true;
        }

        /// <summary>
        /// The rate nearest the chosen one among those that the container holds with MP3 sound.
        /// </summary>
        private static int HeldRate(int chosen, params int[] held)
        {
            int nearest = held[0];
            foreach (int rate in held)
            {
                if (Math.Abs(rate - chosen) < Math.Abs(nearest - chosen))
                {
                    nearest = rate;
                }
            }
            return nearest;
        }

        /// <summary>
        /// x11grab's input: the window CaptureHWND when set, else the capture rectangle, else the
        /// whole screen.
        /// </summary>
        private string Grab()
        {
            string display = Environment.GetEnvironmentVariable("DISPLAY");
            // Without -fpsprobesize 0, ffmpeg spends a second and more probing the frame rate
            // that is given anyway before it records.
            string grab = string.Format("-f x11grab -fpsprobesize 0 -framerate {0} -draw_mouse {1} ", FPS, CaptureCursor ? 1 : 0);
            if (CaptureHWND != 0)
            {
                return grab + "-window_id " + CaptureHWND + " -i " + display;
            }
            if (CaptureWidth > 0 && CaptureHeight > 0)
            {
                return grab + string.Format("-video_size {0}x{1} -i {2}+{3},{4}", CaptureWidth, CaptureHeight, display, CaptureLeft, CaptureTop);
            }
            return grab + string.Format("-video_size {0}x{1} -i {2}", ScreenWidth(), ScreenHeight(), display);
        }

        private bool StartSegment()
        {
            string part = target + "." + segments.Count + ".part";
            current = FfmpegRun.Start(recording + " -f " + partFormat + " -y " + FfmpegRun.Quote(part));
            if (current == null)
            {
                if (File.Exists(part))
                {
                    File.Delete(part);
                }
                return false;
            }
            segments.Add(part);
            return true;
        }

        public void Stop()
        {
            if (segments == null)
            {
                return;
            }
            Pause();
            string list = Path.GetTempFileName();
            File.WriteAllLines(list, segments.ConvertAll(s => "file '" + s.Replace("'", "'\\''") + "'"));
            FfmpegRun.Run("-f concat -safe 0 -i " + FfmpegRun.Quote(list) + " -c copy -metadata comment=" + FfmpegRun.Quote(Unlicensed)
                + " " + join + " -y " + FfmpegRun.Quote(target));
            File.Delete(list);
            segments.ForEach(File.Delete);
            segments = null;
        }

        public short ScreenWidth()
        {
            return (short)Screen.PrimaryScreen.Bounds.Width;
        }

        public short ScreenHeight()
        {
            return (short)Screen.PrimaryScreen.Bounds.Height;
        }

        public bool RefreshAudioInputPin(short iAudioDeviceIndex)
        {
            AudioInputPins = new AudioInputPinList(iAudioDeviceIndex);
            return iAudioDeviceIndex >= 0 && iAudioDeviceIndex < AudioDeviceList.DeviceNames.Length;
        }

        public void Pause()
        {
            if (current != null)
            {
                current.Stop();
                current = null;
            }
        }

        public void Resume()
        {
            if (segments != null && current == null)
            {
                StartSegment();
            }
        }

        public void AboutBox()
        {
            MessageBox.Show("Stand-in for the screen-to-video control: recording by ffmpeg (unlicensed copy).", "About");
        }

        /// <summary>
        /// The program joins paths with backslashes; ffmpeg and the file calls here want slashes.
        /// </summary>
        private static string LocalPath(string path)
        {
            return Path.DirectorySeparatorChar == '/' ? path.Replace('\\', '/') : path;
        }
    }
}
