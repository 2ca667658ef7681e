// Stand-in for the screen-to-video ActiveX control: its catalogue of Windows Media system profiles
// and its reading of profile (.prx) files, whose settings it hands to Debian's ffmpeg (wmv2, wmav2).
using System.Collections.Generic;
using System.Xml;
using SCREEN2VIDEOLib;

namespace SCREEN2VIDEO
{
    internal class WmvProfile
    {
        public string Name;
        public string Description;
        public int Width;
        public int Height;
        public int VideoBitrate;
        public int AudioBitrate;

        public WmvProfile(string name, string description, int width, int height, int videoBitrate, int audioBitrate)
        {
            Name = name;
            Description = description;
            Width = width;
            Height = height;
            VideoBitrate = videoBitrate;
            AudioBitrate = audioBitrate;
        }

        /// <summary>
        /// A profile file: the video size from its bitmapinfoheader, the bitrates from its video
        /// stream (the one with the bitmapinfoheader) and its audio stream.
        /// </summary>
        public static WmvProfile Read(string path)
        {
            XmlDocument doc = new XmlDocument();
            doc.Load(path);
            XmlElement header = (XmlElement)doc.SelectSingleNode("//bitmapinfoheader");
            XmlElement video = (XmlElement)doc.SelectSingleNode("//streamconfig[.//bitmapinfoheader]");
            XmlElement audio = (XmlElement)doc.SelectSingleNode("//streamconfig[not(.//bitmapinfoheader)]");
            return new WmvProfile(doc.DocumentElement.GetAttribute("name"), doc.DocumentElement.GetAttribute("description"),
                int.Parse(header.GetAttribute("biwidth")), int.Parse(header.GetAttribute("biheight")),
                int.Parse(video.GetAttribute("bitrate")), audio == null ? 0 : int.Parse(audio.GetAttribute("bitrate")));
        }
    }

    internal class WmvProfileList : WMVProfiles
    {
        public readonly List<WmvProfile> Profiles = new List<WmvProfile>
        {
            new WmvProfile("Windows Media Video 8 for Local Area Network (384 Kbps)", "Video for local area networks, 320x240, 352 Kbps video and 32 Kbps audio", 320, 240, 352000, 32000),
            new WmvProfile("Windows Media Video 8 for Local Area Network (768 Kbps)", "Video for local area networks, 640x480, 704 Kbps video and 64 Kbps audio", 640, 480, 704000, 64000),
            new WmvProfile("Windows Media Video 8 for Broadband (NTSC, 1400 Kbps)", "Video for broadband, 640x480, 1272 Kbps video and 128 Kbps audio", 640, 480, 1272000, 128000),
            new WmvProfile("Windows Media 8 Fair Quality based VBR for Broadband", "Screen video for broadband, 640x480, 500 Kbps video and 64 Kbps audio", 640, 480, 500000, 64000),
            new WmvProfile("Windows Media 8 High Quality based VBR for Broadband", "Screen video for broadband, 800x600, 1500 Kbps video and 128 Kbps audio", 800, 600, 1500000, 128000),
        };

        public short Count
        {
            get { return (short)Profiles.Count; }
        }

        public short FindWMVProfile(string strProfile)
        {
            return (short)Profiles.FindIndex(p => p.Name == strProfile);
        }

        public string FindWMVProfileDesc(short index)
        {
            return Profiles[index].Description;
        }

        public string FindWMVProfileName(short index)
        {
            return Profiles[index].Name;
        }
    }
}
