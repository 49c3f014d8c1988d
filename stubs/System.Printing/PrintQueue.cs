// System.Printing (Windows の印刷キュー: LocalPrintServer, PrintQueue, PrintSystemJobInfo, PrintJobStatus) の代わり。
// 既定のプリンターのキューを CUPS の lpstat -d と lpq で読む。どちらも無ければ空のキュー。
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Linq;

namespace System.Printing
{
    public class LocalPrintServer : IDisposable
    {
        public void Dispose() { }

        public PrintQueue DefaultPrintQueue
        {
            get
            {
                var s = PrintQueue.Run("lpstat", "-d");
                int i = s.IndexOf(": ");
                return new PrintQueue(i > 0 ? s.Substring(i + 2).Trim() : null);
            }
        }
    }

    public class PrintQueue : IDisposable
    {
        readonly string name;
        internal PrintQueue(string name) { this.name = name; }

        // 毎回 lpq を読むので、読み直すものは無い
        public void Refresh() { }
        public void Dispose() { }

        /// <summary>
        /// Counted by a fresh lpq run on every read, unlike System.Printing, where NumberOfJobs
        /// keeps the value from the last Refresh.
        /// </summary>
        public int NumberOfJobs => GetPrintJobInfoCollection().Count;
        // 無い番号は例外
        public PrintSystemJobInfo GetJob(int jobId) => GetPrintJobInfoCollection().First(j => j.JobIdentifier == jobId);

        // lpq の行: 順位 所有者 番号 ファイル名… 大きさ bytes (順位 active は印刷中)
        public List<PrintSystemJobInfo> GetPrintJobInfoCollection() => name == null ? new List<PrintSystemJobInfo>()
            : Run("lpq", "-P \"" + name + "\"").Split('\n').Select(l => l.Split((char[])null, StringSplitOptions.RemoveEmptyEntries))
                .Where(f => f.Length >= 6 && int.TryParse(f[2], out _))
                .Select(f => new PrintSystemJobInfo(string.Join(" ", f.Skip(3).Take(f.Length - 5)), int.Parse(f[2]), f[0] == "active" ? PrintJobStatus.Printing : 0))
                .ToList();

        internal static string Run(string file, string args)
        {
            try
            {
                var p = Process.Start(new ProcessStartInfo(file, args) { UseShellExecute = false, RedirectStandardOutput = true, RedirectStandardError = true });
                var s = p.StandardOutput.ReadToEnd();
                p.WaitForExit();
                return p.ExitCode == 0 ? s : "";
            }
            catch (Win32Exception) { return ""; }
        }
    }

    public class PrintSystemJobInfo
    {
        internal PrintSystemJobInfo(string name, int id, PrintJobStatus status) { Name = name; JobIdentifier = id; JobStatus = status; }
        public string Name { get; }
        public int JobIdentifier { get; }
        public PrintJobStatus JobStatus { get; }
    }

    [Flags]
    public enum PrintJobStatus
    {
        None = 0, Error = 2, Deleting = 4, Printing = 16, Offline = 32, PaperOut = 64, Printed = 128, Deleted = 256,
        UserIntervention = 1024, Completed = 4096, Retained = 8192
    }
}
