// Stand-in for the screen-to-video ActiveX control: its video and audio compressor lists, which
// are the encoders of Debian's ffmpeg that it hands the recording to.
using System;
using System.Collections.Generic;
using SCREEN2VIDEOLib;

namespace SCREEN2VIDEO
{
    /// <summary>
    /// The encoders that "ffmpeg -encoders" lists with the given kind ('V' video, 'A' audio). The
    /// encoder's description is the name shown; its id is what the recording asks ffmpeg for.
    /// </summary>
    internal class Compressors : VideoCompressors, AudioCompressors
    {
        private readonly List<string> ids = new List<string>();
        private readonly List<string> names = new List<string>();

        public Compressors(string encoders, char kind)
        {
            bool listed = false;
            foreach (string line in encoders.Split('\n'))
            {
                // Lines after " ------" read " V....D id   description".
                string[] parts = line.Trim().Split(new char[] { ' ' }, 3, StringSplitOptions.RemoveEmptyEntries);
                if (listed && parts.Length == 3 && parts[0].Length == 6 && parts[0][0] == kind)
                {
                    ids.Add(parts[1]);
                    names.Add(parts[2].Trim());
                }
                listed = listed || line.Trim() == "------";
            }
        }

        /// <summary>
        /// The ffmpeg encoder at index, or null when there is none.
        /// </summary>
        public string Id(short index)
        {
            return index >= 0 && index < ids.Count ? ids[index] : null;
        }

        public short Count
        {
            get { return (short)names.Count; }
        }

        public short FindVideoCompressor(string strName)
        {
            return (short)names.IndexOf(strName);
        }

        public string FindVideoCompressorName(short index)
        {
            return names[index];
        }

        /// <summary>
        /// ffmpeg's encoders have no property page.
        /// </summary>
        public bool ShowPropertyPage(short iIndex)
        {
            return false;
        }

        public short FindAudioCompressor(string strName)
        {
            return (short)names.IndexOf(strName);
        }

        public string FindAudioCompressorName(short index)
        {
            return names[index];
        }
    }
}
