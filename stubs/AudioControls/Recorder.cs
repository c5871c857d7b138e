// Stand-in for the audio recorder control (encoding and CD), written from this program's calls.
// Encoding hands on to ffmpeg run as a process (ffmpeg and ffprobe on PATH). The CD drive is a
// device, so a plain stand-in: each folder listed in the environment variable
// AUDIOCD_DISC_FOLDERS (separated by Path.PathSeparator) is one drive, holding a disc when the
// folder has .wav files, which are its tracks in name order. CDDB is a server: the replacement
// answers from the file disc.cddb (xmcd text) in the disc folder, or finds nothing. The online
// cover lookup finds nothing. Events reach the UI thread through BeginInvoke once the control
// has a handle.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;

namespace AudioSoundRecorder
{
    public class AudioSoundRecorder : UserControl
    {
        public event EventHandler RecordingStarted;
        public event EventHandler<RecordingStoppedEventArgs> RecordingStopped;
        public event EventHandler<RecordingPercEventArgs> RecordingPerc;
        public event EventHandler<AudioExtractFromVideoPercEventArgs> AudioExtractFromVideoPerc;
        public event EventHandler<CdPlayerEventArgs> CdRippingAutomationStarted;
        public event EventHandler<CdRippingAutomationStoppedEventArgs> CdRippingAutomationStopped;
        public event EventHandler<CdRippingAutomationTotalPercEventArgs> CdRippingAutomationTotalPerc;
        public event EventHandler<CdRippingPercEventArgs> CdRippingPercentage;
        public event EventHandler<CdRippingPercEventArgs> CdRippingEncodePercentage;
        public event EventHandler<CdDriveReadErrorEventArgs> CdDriveReadError;
        public event EventHandler<CdPlayerStatusChangedEventArgs> CdPlayerStatusChanged;
        public event EventHandler<CddbInfoEventArgs> CddbAlbumInfoAvailable;
        public event EventHandler<CddbServersListAvailableEventArgs> CddbServersListAvailable;
        public event EventHandler DeviceChange;
#pragma warning disable 67 // nothing here exports, analyses, normalizes, extracts apart from encoding, or finds a cover
        public event EventHandler<SoundExportPercEventArgs> SoundExportPerc;
        public event EventHandler<WaveAnalysisPercEventArgs> WaveAnalysisPerc;
        public event EventHandler<CdRippingPercEventArgs> CdRippingNormalizePercentage;
        public event EventHandler<CdRippingPercEventArgs> CdRippingTrackExtractPercentage;
        public event EventHandler<CdCoverPictureFileAvailableExEventArgs> CdCoverPictureFileAvailableEx;
#pragma warning restore 67

        Process proc;
        volatile bool ripping, cancel;
        readonly Dictionary<short, Dictionary<string, string>> cddb = new Dictionary<short, Dictionary<string, string>>();
        System.Windows.Forms.Timer monitor;
        string[] discs;

        public enumErrorCodes LastError { get; private set; }
        public EncodeFormatSettings EncodeFormats { get; } = new EncodeFormatSettings();
        public enumEncodingFormats EncodeFormatForRecording { get => EncodeFormats.ForRecording; set => EncodeFormats.ForRecording = value; }
        public enumEncodingFormats EncodeFormatForExporting { get; set; }
        public enumEncodingFormats EncodeFormatForCdRipping { get; set; }
        public enumMp3EncodeModes EncodeMp3Mode { get => EncodeFormats.MP3.EncodeMode; set => EncodeFormats.MP3.EncodeMode = value; }
        public enumMp3EncodePresets EncodeMp3Presets { get => EncodeFormats.MP3.Preset; set => EncodeFormats.MP3.Preset = value; }
        public int EncodeMp3CBR { get; set; }
        public int EncodeMp3ABR { get; set; }
        public bool EncodeMp3Downmix { get; set; }
        public string EncodeMp3CustomString { get; set; }
        public enumAacEncodeModes EncodeAacMode { get => EncodeFormats.AAC.EncodeMode; set => EncodeFormats.AAC.EncodeMode = value; }
        public float EncodeAacQuality { get => EncodeFormats.AAC.Quality; set => EncodeFormats.AAC.Quality = value; }
        public bool EncodeAacWrapInMP4 { get => EncodeFormats.AAC.WrapInMP4; set => EncodeFormats.AAC.WrapInMP4 = value; }
        public string EncodeAacCustomString { get; set; }
        public enumOggEncodeModes EncodeOggMode { get => EncodeFormats.OGG.EncodeMode; set => EncodeFormats.OGG.EncodeMode = value; }
        public float EncodeOggQuality { get => EncodeFormats.OGG.Quality; set => EncodeFormats.OGG.Quality = value; }
        public int EncodeOggBitrate { get; set; } = -1;
        public int EncodeOggResampleFreq { get; set; } = -1;
        public bool EncodeOggDownmix { get; set; }
        public string EncodeOggCustomString { get; set; }
        public enumWmaEncodeModes EncodeWmaMode { get => EncodeFormats.WMA.EncodeMode; set => EncodeFormats.WMA.EncodeMode = value; }
        public int EncodeWmaVBRQuality { get => (int)EncodeFormats.WMA.Quality; set => EncodeFormats.WMA.Quality = value; }
        public int EncodeWmaCBR { get; set; } = -1;
        public short SilenceThreshold { get; set; }

        // Nothing to prepare: ffmpeg is started for each job.
        public enumErrorCodes InitRecordingSystem() => LastError = enumErrorCodes.ERR_NOERROR;

        // Converts the input file into the output file in EncodeFormats.ForRecording. Returns at
        // once; RecordingStopped follows when ffmpeg is done, and LastError then tells the result.
        public enumErrorCodes StartFromFile(string strOutputPathname, string strInputPathname)
        {
            if (proc != null || ripping) return LastError = enumErrorCodes.ERR_BUSY;
            string args = Args(EncodeFormats.ForRecording, strInputPathname, strOutputPathname);
            if (args == null) return LastError = enumErrorCodes.ERR_UNSUPPORTED_FORMAT;
            Process p = Launch(args);
            if (p == null) return LastError = enumErrorCodes.ERR_ENCODER_NOT_FOUND;
            LastError = enumErrorCodes.ERR_NOERROR;
            RecordingStarted?.Invoke(this, EventArgs.Empty);
            Background(() =>
            {
                LastError = Finish(p, (n, video) =>
                {
                    if (video) Raise(AudioExtractFromVideoPerc, new AudioExtractFromVideoPercEventArgs { nPercentage = n });
                    else Raise(RecordingPerc, new RecordingPercEventArgs { nPercentage = n });
                });
                Raise(RecordingStopped, new RecordingStoppedEventArgs());
            });
            return enumErrorCodes.ERR_NOERROR;
        }

        public string GetFormattedTime(int nTimeMs, bool bShowHours, bool bShowMilliseconds)
        {
            var t = TimeSpan.FromMilliseconds(nTimeMs);
            string s = bShowHours ? $"{(int)t.TotalHours:00}:{t.Minutes:00}:{t.Seconds:00}" : $"{(int)t.TotalMinutes:00}:{t.Seconds:00}";
            return bShowMilliseconds ? s + $".{t.Milliseconds:000}" : s;
        }

        // CD drives

        public short GetCdDriveCount() => (short)Drives().Length;

        public string GetCdDriveDesc(short nCdDriveIndex)
        {
            string f = Folder(nCdDriveIndex);
            return f == null ? "" : $"Audio CD drive {nCdDriveIndex} ({f})";
        }

        public short GetCdNumTracks(short nCdDriveIndex)
        {
            int n = Tracks(nCdDriveIndex).Length;
            if (n > 0) return (short)n;
            LastError = Folder(nCdDriveIndex) == null ? enumErrorCodes.ERR_INVALID_PARAMETER : enumErrorCodes.ERR_RDCD_NoMedia;
            return (short)LastError;
        }

        // Track numbers start at 1. The duration is in whole seconds.
        public int GetCdTrackDuration(short nCdDriveIndex, short nTrack)
        {
            string path = Track(nCdDriveIndex, nTrack);
            if (path == null) return 0;
            var psi = new ProcessStartInfo("ffprobe", "-v error -show_entries format=duration -of csv=p=0 " + Q(path)) { UseShellExecute = false, RedirectStandardOutput = true };
            using (var p = Process.Start(psi))
            {
                double.TryParse(p.StandardOutput.ReadToEnd().Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, out double s);
                p.WaitForExit();
                return (int)Math.Round(s);
            }
        }

        public string GetCdTrackPathname(short nCdDriveIndex, short nTrack) => Track(nCdDriveIndex, nTrack) ?? "";

        // Watches the disc folders once a second: a change of a folder's .wav files is a disc
        // change (CD_MEDIA_CHANGED, or UNKNOWN when no tracks are left).
        public void EnableCdMonitor(bool bEnable)
        {
            if (monitor == null)
            {
                monitor = new System.Windows.Forms.Timer { Interval = 1000 };
                monitor.Tick += (s, e) =>
                {
                    string[] now = Discs();
                    for (short d = 0; d < now.Length; d++)
                    {
                        if (d < discs.Length && now[d] == discs[d]) continue;
                        DeviceChange?.Invoke(this, EventArgs.Empty);
                        CdPlayerStatusChanged?.Invoke(this, new CdPlayerStatusChangedEventArgs { nCdDriveIndex = d, nStatus = now[d] == "" ? enumCdStatus.UNKNOWN : enumCdStatus.CD_MEDIA_CHANGED });
                    }
                    discs = now;
                };
            }
            discs = Discs();
            monitor.Enabled = bEnable;
        }

        // Rips the given tracks (numbers from 1) of a disc to the given files, one after the other,
        // in EncodeFormatForCdRipping.
        public enumErrorCodes CdRippingAutomationStart(short nCdDriveIndex, short[] nTracks, string[] strOutputPathnames)
        {
            if (proc != null || ripping) return LastError = enumErrorCodes.ERR_BUSY;
            string[] inputs = nTracks.Select(t => Track(nCdDriveIndex, t)).ToArray();
            if (inputs.Contains(null) || inputs.Length != strOutputPathnames.Length) return LastError = enumErrorCodes.ERR_INVALID_PARAMETER;
            var format = EncodeFormatForCdRipping;
            if (Args(format, "", "") == null) return LastError = enumErrorCodes.ERR_UNSUPPORTED_FORMAT;
            ripping = true;
            cancel = false;
            LastError = enumErrorCodes.ERR_NOERROR;
            Raise(CdRippingAutomationStarted, new CdPlayerEventArgs { nCdDriveIndex = nCdDriveIndex });
            Background(() =>
            {
                for (int i = 0; i < inputs.Length && !cancel && LastError == 0; i++)
                {
                    Process p = Launch(Args(format, inputs[i], strOutputPathnames[i]));
                    LastError = p == null ? enumErrorCodes.ERR_ENCODER_NOT_FOUND : Finish(p, (n, video) =>
                    {
                        Raise(CdRippingPercentage, new CdRippingPercEventArgs { nCdDriveIndex = nCdDriveIndex, nCdRippingPercentage = n });
                        Raise(CdRippingEncodePercentage, new CdRippingPercEventArgs { nCdDriveIndex = nCdDriveIndex, nCdRippingPercentage = n });
                        Raise(CdRippingAutomationTotalPerc, new CdRippingAutomationTotalPercEventArgs { nPercentage = (i * 100 + n) / inputs.Length });
                    });
                    if (LastError == enumErrorCodes.ERR_SOURCE_UNREADABLE && !cancel) Raise(CdDriveReadError, new CdDriveReadErrorEventArgs { nCdDriveIndex = nCdDriveIndex });
                }
                ripping = false;
                Raise(CdRippingAutomationStopped, new CdRippingAutomationStoppedEventArgs { nCdDriveIndex = nCdDriveIndex, bCompleted = !cancel && LastError == 0 });
            });
            return enumErrorCodes.ERR_NOERROR;
        }

        public enumErrorCodes CdRippingStop()
        {
            if (!ripping) return enumErrorCodes.ERR_NOERROR;
            cancel = true;
            try { proc?.Kill(); } catch (Exception) { }
            return enumErrorCodes.ERR_NOERROR;
        }

        // CDDB, answered from disc.cddb in the disc folder

        // The disc folders take the place of the servers.
        public enumErrorCodes CddbRequestServersList()
        {
            Raise(CddbServersListAvailable, new CddbServersListAvailableEventArgs { nServersCount = 1 });
            return enumErrorCodes.ERR_NOERROR;
        }

        public enumErrorCodes CddbRequestAlbumInfo(short nCdDriveIndex, short nServerIndex)
        {
            string f = Folder(nCdDriveIndex);
            if (f == null) return LastError = enumErrorCodes.ERR_INVALID_PARAMETER;
            string file = Path.Combine(f, "disc.cddb");
            Dictionary<string, string> info = null;
            if (Tracks(nCdDriveIndex).Length > 0 && File.Exists(file))
            {
                info = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
                foreach (string line in File.ReadAllLines(file))
                {
                    int i = line.IndexOf('=');
                    if (line.StartsWith("#") || i < 1) continue;
                    string key = line.Substring(0, i).Trim();
                    info[key] = (info.TryGetValue(key, out string v) ? v : "") + line.Substring(i + 1);
                }
            }
            cddb[nCdDriveIndex] = info;
            Raise(CddbAlbumInfoAvailable, new CddbInfoEventArgs { nCdDriveIndex = nCdDriveIndex, bSuccess = info != null });
            return enumErrorCodes.ERR_NOERROR;
        }

        public string CddbGetAlbumInfo(short nCdDriveIndex, enumCddbAlbumInfo nInfo)
        {
            string title = Cddb(nCdDriveIndex, "DTITLE");
            int i = title.IndexOf(" / ");
            switch (nInfo)
            {
                case enumCddbAlbumInfo.Artist: return i < 0 ? title : title.Substring(0, i).Trim();
                case enumCddbAlbumInfo.Album: return i < 0 ? title : title.Substring(i + 3).Trim();
                case enumCddbAlbumInfo.Genre: return Cddb(nCdDriveIndex, "DGENRE");
                default: return Cddb(nCdDriveIndex, "DYEAR");
            }
        }

        public string CddbGetTrackTitle(short nCdDriveIndex, short nTrack) => Cddb(nCdDriveIndex, "TTITLE" + (nTrack - 1));

        public string GetCdCoverPictureFile(short nCdDriveIndex, CdCovers.enumCdCoverSizes nSize) => "";

        protected override void Dispose(bool disposing)
        {
            if (disposing) monitor?.Dispose();
            base.Dispose(disposing);
        }

        string Cddb(short d, string key) => cddb.TryGetValue(d, out var info) && info != null && info.TryGetValue(key, out string v) ? v.Trim() : "";

        static string[] Drives() => (Environment.GetEnvironmentVariable("AUDIOCD_DISC_FOLDERS") ?? "").Split(new[] { Path.PathSeparator }, StringSplitOptions.RemoveEmptyEntries);

        static string Folder(short d)
        {
            string[] a = Drives();
            return d >= 0 && d < a.Length ? a[d] : null;
        }

        static string[] Tracks(short d)
        {
            string f = Folder(d);
            if (f == null || !Directory.Exists(f)) return new string[0];
            string[] a = Directory.GetFiles(f).Where(x => string.Equals(Path.GetExtension(x), ".wav", StringComparison.OrdinalIgnoreCase)).ToArray();
            Array.Sort(a, StringComparer.Ordinal);
            return a;
        }

        static string Track(short d, short t)
        {
            string[] a = Tracks(d);
            return t >= 1 && t <= a.Length ? a[t - 1] : null;
        }

        // One text per drive that changes when its disc does; "" is no disc.
        static string[] Discs() => Enumerable.Range(0, Drives().Length).Select(d => string.Join("|", Tracks((short)d))).ToArray();

        // Encoding through ffmpeg

        string Args(enumEncodingFormats format, string input, string output)
        {
            string codec = Codec(format);
            return codec == null ? null : $"-i {Q(input)} -vn -sn -dn {codec} {Q(output)}";
        }

        string Codec(enumEncodingFormats format)
        {
            var e = EncodeFormats;
            string c;
            switch (format)
            {
                case enumEncodingFormats.ENCODING_FORMAT_MP3: return "-c:a libmp3lame " + Mp3Rate() + (EncodeMp3Downmix ? " -ac 1" : "") + " -f mp3";
                case enumEncodingFormats.ENCODING_FORMAT_OGG:
                    return "-c:a libvorbis " + (EncodeOggBitrate > 0 ? $"-b:a {EncodeOggBitrate}k" : "-q:a " + Math.Max(0, e.OGG.Quality).ToString(CultureInfo.InvariantCulture))
                        + (EncodeOggDownmix ? " -ac 1" : "") + (EncodeOggResampleFreq > 0 ? " -ar " + EncodeOggResampleFreq : "") + " -f ogg";
                case enumEncodingFormats.ENCODING_FORMAT_WMA: return $"-c:a wmav2 -b:a {(EncodeWmaCBR > 0 ? EncodeWmaCBR : (int)Math.Max(10, e.WMA.Quality) * 16 / 5)}k -f asf";
                case enumEncodingFormats.ENCODING_FORMAT_AAC: return "-c:a aac" + (e.AAC.Quality > 0 ? $" -b:a {(int)e.AAC.Quality * 16 / 25}k" : "") + (e.AAC.WrapInMP4 ? " -f ipod" : " -f adts");
                case enumEncodingFormats.ENCODING_FORMAT_FLAC: return "-c:a flac -sample_fmt " + (Kind(e.FLAC) > K.Bit16 ? "s32" : "s16") + " -f flac";
                case enumEncodingFormats.ENCODING_FORMAT_WAV: return $"-c:a {Pcm(Kind(e.WAV), "le", "adpcm_ima_wav", true)} -f wav";
                case enumEncodingFormats.ENCODING_FORMAT_AIFF: return $"-c:a {Pcm(Kind(e.AIFF), "be", "adpcm_ima_qt", false)} -f aiff";
                case enumEncodingFormats.ENCODING_FORMAT_AU: return $"-c:a {Pcm(Kind(e.AU), "be", "adpcm_g722", false)} -f au";
                case enumEncodingFormats.ENCODING_FORMAT_CAF: return $"-c:a {Pcm(Kind(e.CAF), "be", "adpcm_ima_qt", false)} -f caf";
                case enumEncodingFormats.ENCODING_FORMAT_IRCAM: return $"-c:a {Pcm(Kind(e.IRCAM), "le", null, false)} -f ircam";
                case enumEncodingFormats.ENCODING_FORMAT_VOC: return $"-c:a {Pcm(Kind(e.VOC), "le", null, true)} -f voc";
                case enumEncodingFormats.ENCODING_FORMAT_RAW: c = Pcm(Kind(e.RAW), "le", null, false); return $"-c:a {c} -f {c.Substring(4)}";
                default: return null; // NIST, PAF, PVF and SVX: ffmpeg does not write them
            }
        }

        static int Kind<T>(ModeSettings<T> s) where T : struct => Convert.ToInt32(s.EncodeMode);

        static string Pcm(int kind, string endian, string adpcm, bool unsigned8)
        {
            if (kind == K.Adpcm && adpcm != null) return adpcm;
            switch (kind)
            {
                case K.Ulaw: return "pcm_mulaw";
                case K.Bit8: return unsigned8 ? "pcm_u8" : "pcm_s8";
                case K.Bit24: return "pcm_s24" + endian;
                case K.Bit32: return "pcm_s32" + endian;
                case K.Float32: return "pcm_f32" + endian;
                default: return "pcm_s16" + endian;
            }
        }

        // The preset gives the bit rate; the mode says how to use it.
        string Mp3Rate()
        {
            var m = EncodeFormats.MP3;
            int[] rates = { 0, 320, 192, 128, 256, 96 };
            int p = (int)m.Preset, kbps = p > 0 && p < rates.Length ? rates[p] : 0;
            if (kbps == 0) kbps = m.EncodeMode == enumMp3EncodeModes.Cbr ? EncodeMp3CBR : m.EncodeMode == enumMp3EncodeModes.ABR ? EncodeMp3ABR : 0;
            if (kbps <= 0) return "-q:a 2";
            if (m.EncodeMode == enumMp3EncodeModes.Vbr) return "-q:a " + (kbps >= 256 ? 0 : kbps >= 192 ? 2 : 4);
            return $"-b:a {kbps}k" + (m.EncodeMode == enumMp3EncodeModes.ABR ? " -abr 1" : "");
        }

        Process Launch(string args)
        {
            var psi = new ProcessStartInfo("ffmpeg", "-hide_banner -nostdin -y " + args) { UseShellExecute = false, RedirectStandardError = true };
            try { return proc = Process.Start(psi); }
            catch (System.ComponentModel.Win32Exception) { return null; }
        }

        // Reads ffmpeg's report until it exits, passing on the percentage done and whether the
        // input holds a video.
        enumErrorCodes Finish(Process p, Action<int, bool> perc)
        {
            double total = 0;
            bool video = false, output = false;
            int last = -1;
            string line;
            while ((line = p.StandardError.ReadLine()) != null)
            {
                if (line.StartsWith("Output #")) output = true;
                else if (!output && line.Contains(" Video: ") && !line.Contains("(attached pic)")) video = true;
                if (total <= 0) total = Seconds(line, "Duration: ");
                double done = Seconds(line, "time=");
                int n = total > 0 && done >= 0 ? (int)Math.Min(100, done * 100 / total) : -1;
                if (n > last) perc(last = n, video);
            }
            p.WaitForExit();
            var code = p.ExitCode == 0 ? enumErrorCodes.ERR_NOERROR : output ? enumErrorCodes.ERR_ENCODE_FAILED : enumErrorCodes.ERR_SOURCE_UNREADABLE;
            if (code == 0 && last < 100) perc(100, video);
            p.Dispose();
            proc = null;
            return code;
        }

        static double Seconds(string line, string key)
        {
            int i = line.IndexOf(key);
            if (i < 0) return -1;
            string s = line.Substring(i + key.Length).Split(' ', ',')[0];
            return TimeSpan.TryParse(s, CultureInfo.InvariantCulture, out TimeSpan t) ? t.TotalSeconds : -1;
        }

        // A quoted argument; the program's Windows-style separators become '/' for ffmpeg.
        static string Q(string path) => "\"" + (Path.DirectorySeparatorChar == '/' ? path.Replace('\\', '/') : path).Replace("\"", "\\\"") + "\"";

        static void Background(ThreadStart work) => new Thread(work) { IsBackground = true }.Start();

        // Raises an event on the UI thread once the control has a handle, else on this thread.
        void Raise<T>(EventHandler<T> handler, T e)
        {
            if (handler == null) return;
            if (!IsHandleCreated) { handler(this, e); return; }
            try { BeginInvoke(handler, this, e); }
            catch (InvalidOperationException) { }
        }
    }
}
