// Stand-in for the crash report mailer: mail is an outside service, so Send writes the report to
// a file (CrashReport-<time>.txt in the folder named by CRASHREPORT_FOLDER, else the temp folder).
using System;
using System.IO;
using System.Text;

namespace CrashReporterDotNET
{
    public class ReportCrash
    {
        public string DebugLogFile { get; set; }
        public string FromEmail { get; set; }
        public string ToEmail { get; set; }
        public string SmtpHost { get; set; }
        public int Port { get; set; }
        public string UserName { get; set; }
        public string Password { get; set; }
        public bool EnableSSL { get; set; }

        public void Send(Exception exception)
        {
            try
            {
                var now = DateTime.Now;
                var text = new StringBuilder();
                text.AppendLine("Crash report " + now.ToString("yyyy-MM-dd HH:mm:ss"));
                for (var e = exception; e != null; e = e.InnerException)
                {
                    text.AppendLine();
                    text.AppendLine(e == exception ? "Exception: " + e.GetType() : "Inner exception: " + e.GetType());
                    text.AppendLine("Message: " + e.Message);
                    text.AppendLine(e.StackTrace);
                }
                if (!string.IsNullOrEmpty(DebugLogFile) && File.Exists(DebugLogFile))
                {
                    // The log may still be open for writing elsewhere.
                    using (var stream = new FileStream(DebugLogFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite | FileShare.Delete))
                    using (var reader = new StreamReader(stream))
                    {
                        text.AppendLine();
                        text.AppendLine("Debug log (" + DebugLogFile + "):");
                        text.Append(reader.ReadToEnd());
                    }
                }
                string folder = Environment.GetEnvironmentVariable("CRASHREPORT_FOLDER");
                if (string.IsNullOrEmpty(folder))
                    folder = Path.GetTempPath();
                Directory.CreateDirectory(folder);
                File.WriteAllText(Path.Combine(folder, "CrashReport-" + now.ToString("yyyyMMdd-HHmmss") + ".txt"), text.ToString());
            }
            catch (Exception)
            {
                // A crash report must never raise a crash of its own.
            }
        }
    }
}
