// Stand-in for the PodLib iPod library: the iPod's files, which live in a plain folder
// (DriveLetter), with copy progress reported through FileCopyProgress.
using System.IO;

namespace PodLib.IPodDevice
{
    public delegate void FileCopyProgressHandler(long fileLength, long bytesTransferred);

    public class DeviceFileSystem
    {
        private readonly IPod _pod;

        internal DeviceFileSystem(IPod pod, string folder)
        {
            _pod = pod;
            DriveLetter = folder;
        }

        // Raised while a file is copied off or onto the iPod, unless FailsafeMode is on.
        public event FileCopyProgressHandler FileCopyProgress;

        // The iPod's folder, without a trailing separator: DriveLetter & Track.FilePath is the file.
        public string DriveLetter { get; }

        // Full copy mode: each file is copied whole, with no progress reports.
        public bool FailsafeMode { get; set; }

        public bool FileExists(string path)
        {
            return File.Exists(path);
        }

        public void CopyFileFromDevice(string devicePath, string localPath)
        {
            if (FailsafeMode)
            {
                File.Copy(devicePath, localPath, true);
                return;
            }
            using (var source = File.OpenRead(devicePath))
            using (var target = File.Create(localPath))
            {
                var buffer = new byte[256 * 1024];
                long done = 0;
                int read;
                while ((read = source.Read(buffer, 0, buffer.Length)) > 0)
                {
                    target.Write(buffer, 0, read);
                    done += read;
                    ReportProgress(source.Length, done);
                }
            }
        }

        public void StartSync()
        {
            _pod.Db.StartSync();
        }

        public void EndSync()
        {
            _pod.Db.StopSync();
        }

        internal void ReportProgress(long fileLength, long bytesTransferred)
        {
            if (!FailsafeMode && fileLength > 0)
            {
                FileCopyProgress?.Invoke(fileLength, bytesTransferred);
            }
        }
    }
}
