// Stand-in for the screen-to-video ActiveX control: the ffmpeg runs it hands the recording to
// (Debian's ffmpeg, found on PATH).
using System.Diagnostics;
using System.IO;
using System.Threading;

namespace SCREEN2VIDEO
{
    /// <summary>
    /// One recording ffmpeg. Its stderr is read to the end on a thread of its own, so ffmpeg never
    /// blocks on it; the "Output #0" line is printed once the output header is written, after every
    /// encoder and the muxer took the settings.
    /// </summary>
    internal class FfmpegRun
    {
        private readonly Process process;
        private readonly ManualResetEvent started = new ManualResetEvent(false);
        private readonly ManualResetEvent ended = new ManualResetEvent(false);

        private FfmpegRun(string arguments)
        {
            ProcessStartInfo info = new ProcessStartInfo("ffmpeg", "-hide_banner -nostats " + arguments);
            info.UseShellExecute = false;
            info.RedirectStandardInput = true;
            info.RedirectStandardError = true;
            process = Process.Start(info);
            Thread reader = new Thread(ReadErrors);
            reader.IsBackground = true;
            reader.Start();
        }

        private void ReadErrors()
        {
            string line;
            while ((line = process.StandardError.ReadLine()) != null)
            {
                if (line.StartsWith("Output #0"))
                {
                    started.Set();
                }
            }
            ended.Set();
        }

        /// <summary>
        /// Starts ffmpeg and waits until it records, or null when it refused the settings and ended.
        /// </summary>
        public static FfmpegRun Start(string arguments)
        {
            FfmpegRun run = new FfmpegRun(arguments);
            if (WaitHandle.WaitAny(new WaitHandle[] { run.started, run.ended }) == 0)
            {
                return run;
            }
            run.process.WaitForExit();
            run.process.Close();
            return null;
        }

        /// <summary>
        /// "q" on stdin makes ffmpeg finish the file (trailer, index) and end.
        /// </summary>
        public void Stop()
        {
            try
            {
                process.StandardInput.Write("q");
                process.StandardInput.Close();
            }
            catch (IOException)
            {
                // ffmpeg already ended by itself, for example when the recorded window closed.
            }
            process.WaitForExit();
            ended.WaitOne();
            process.Close();
        }

        /// <summary>
        /// Runs ffmpeg to its end with its stderr left to the program's; true when it succeeded.
        /// </summary>
        public static bool Run(string arguments)
        {
            ProcessStartInfo info = new ProcessStartInfo("ffmpeg", "-hide_banner -nostdin -loglevel error " + arguments);
            info.UseShellExecute = false;
            using (Process p = Process.Start(info))
            {
                p.WaitForExit();
                return p.ExitCode == 0;
            }
        }

        /// <summary>
        /// What ffmpeg prints on stdout for the given arguments.
        /// </summary>
        public static string Output(string arguments)
        {
            ProcessStartInfo info = new ProcessStartInfo("ffmpeg", "-hide_banner -nostdin " + arguments);
            info.UseShellExecute = false;
            info.RedirectStandardOutput = true;
            using (Process p = Process.Start(info))
            {
                string text = p.StandardOutput.ReadToEnd();
                p.WaitForExit();
                return text;
            }
        }

        /// <summary>
        /// One argument, quoted the way Mono splits a command line on Unix.
        /// </summary>
        public static string Quote(string argument)
        {
            return "\"" + argument.Replace("\\", "\\\\").Replace("\"", "\\\"") + "\"";
        }
    }
}
