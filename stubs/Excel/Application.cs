// Microsoft Excel (ProgId "Excel.Application", 006 が名前で呼ぶアプリケーション・ブック) の代わり。
// ブックは NPOI (HSSF) で本物の .xls を読み書きし、PDF は LibreOffice (soffice)、印刷は lp、プレビューは xdg-open に渡す。
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using NPOI.HSSF.Record.Crypto;
using NPOI.HSSF.UserModel;

namespace ExcelApplication
{
    [ProgId("Excel.Application")]
    public class Application
    {
        internal readonly List<Workbook> Books = new();
        internal Workbook Active;
        public Application() { Workbooks = new Workbooks(this); }

        /// <summary>
        /// These flags are only stored. Only Visible, which Preview reads, changes what the stub
        /// does, unlike Excel, where they control alerts, screen updates and display.
        /// </summary>
        public bool DisplayAlerts { get; set; } = true;
        public bool UserControl { get; set; }
        public bool Visible { get; set; }
        public bool ScreenUpdating { get; set; } = true;
        public bool CutCopyMode { get; set; }
        public bool PrintCommunication { get; set; } = true;
        /// <summary>
        /// This is a fixed value, where Excel reports the version that is installed.
        /// </summary>
        public string Version => "12.0";
        // 窓を持たないので窓ハンドルは 0
        public int Hwnd => 0;
        public string ActivePrinter => Printer() ?? "";
        public Window ActiveWindow { get; } = new Window();
        public Workbooks Workbooks { get; }

        // GET.DOCUMENT(50): 作業中のシートを印刷したときのページ数
        public object ExecuteExcel4Macro(string macro) => macro.Replace(" ", "").ToUpperInvariant() == "GET.DOCUMENT(50)"
            ? (object)(double)Active.Sheet(Active.Book.ActiveSheetIndex).PageCount()
            : throw new NotSupportedException(macro);

        /// <summary>
        /// Drops the books without saving or asking, while Excel can ask about unsaved books when
        /// alerts are on.
        /// </summary>
        public void Quit() { Books.Clear(); Active = null; }

        // 既定のプリンター (lpstat -d)。無ければ null
        internal static string Printer()
        {
            try
            {
                var p = Process.Start(new ProcessStartInfo("lpstat", "-d") { UseShellExecute = false, RedirectStandardOutput = true, RedirectStandardError = true });
                var s = p.StandardOutput.ReadToEnd(); p.WaitForExit();
                int i = s.IndexOf(": ");
                return p.ExitCode == 0 && i > 0 ? s.Substring(i + 2).Trim() : null;
            }
            catch (Win32Exception) { return null; }
        }

        internal static void Run(string file, string args)
        {
            try
            {
                using var p = Process.Start(new ProcessStartInfo(file, args) { UseShellExecute = false });
                p.WaitForExit();
                if (p.ExitCode != 0) throw new InvalidOperationException(file + " " + args + " が失敗しました (" + p.ExitCode + ")。");
            }
            catch (Win32Exception) { throw new InvalidOperationException(file + " がありません。"); }
        }
    }

    public class Window
    {
        public int View { get; set; } = 1;
    }

    public class Workbooks
    {
        readonly Application app;
        internal Workbooks(Application app) { this.app = app; }

        public int Count => app.Books.Count;
        public Workbook this[object index] => index is string s ? app.Books.First(b => b.Name == s) : app.Books[Convert.ToInt32(index) - 1];
        public Workbook Add() => Add(null);
        public Workbook Add(string template)
        {
            var book = template == null ? new HSSFWorkbook() : Read(template);
            if (book.NumberOfSheets == 0) book.CreateSheet("Sheet1");
            return new Workbook(app, book, null);
        }
        public Workbook Open(string path) => Open(path, null, null, null, null);
        /// <summary>
        /// Ignores updateLinks, readOnly and format, which Excel's Open uses; only the password
        /// takes effect.
        /// </summary>
        public Workbook Open(string path, object updateLinks, object readOnly, object format, object password)
        {
            Biff8EncryptionKey.CurrentUserPassword = password as string;
            try { return new Workbook(app, Read(path), Path.GetFullPath(path)); }
            finally { Biff8EncryptionKey.CurrentUserPassword = null; }
        }
        static HSSFWorkbook Read(string path) { using var f = File.OpenRead(path); return new HSSFWorkbook(f); }
    }

    public class Workbook
    {
        internal readonly Application App;
        internal readonly HSSFWorkbook Book;
        string path;
        readonly string newName;
        internal Workbook(Application app, HSSFWorkbook book, string path)
        {
            App = app; Book = book; this.path = path; Saved = path != null;
            newName = "Book" + (app.Books.Count + 1);
            app.Books.Add(this); app.Active = this;
        }

        internal Worksheet Sheet(int index) => new Worksheet(this, (HSSFSheet)Book.GetSheetAt(index));

        // NPOI の SetSheetOrder は印刷範囲と印刷タイトルをシートに付けて動かさないので、外して並べ替えてから付け直す
        internal void Order(string name, int index)
        {
            var setups = Enumerable.Range(0, Book.NumberOfSheets).Select(i => Sheet(i).PageSetup).Select(p => (p, p.PrintArea, p.PrintTitleRows)).ToList();
            foreach (var (p, _, _) in setups) { p.PrintArea = ""; p.PrintTitleRows = ""; }
            Book.SetSheetOrder(name, index);
            foreach (var (p, area, titles) in setups) { p.PrintTitleRows = titles; p.PrintArea = area; }
        }

        public Worksheets WorkSheets => new Worksheets(this);
        public string Name => path == null ? newName : Path.GetFileName(path);
        public bool Saved { get; set; }

        public void Save() => SaveAs(path);
        public void SaveAs(string filePath)
        {
            path = Path.GetFullPath(filePath);
            File.WriteAllBytes(path, Bytes());
            Saved = true;
        }
        /// <summary>
        /// Closes without asking about unsaved changes, unlike Excel.
        /// </summary>
        public void Close() { App.Books.Remove(this); if (App.Active == this) App.Active = App.Books.LastOrDefault(); }

        /// <summary>
        /// Always writes the whole book as PDF. Unlike Excel, it ignores the type, quality,
        /// document-property, print-area and page-range arguments.
        /// </summary>
        public void ExportAsFixedFormat(object type, object fileName, object quality, object includeDocProperties, object ignorePrintAreas = null, object from = null, object to = null, object openAfterPublish = null)
        {
            File.Copy(Pdf(-1), (string)fileName, true);
            if (openAfterPublish is true) Application.Run("xdg-open", "\"" + fileName + "\"");
        }

        // 印刷: 既定のプリンターへ PDF を渡す (sheet < 0 はブック全体)
        internal void Print(int sheet)
        {
            var printer = Application.Printer() ?? throw new InvalidOperationException("プリンターがインストールされていません。");
            Application.Run("lp", "-d \"" + printer + "\" \"" + Pdf(sheet) + "\"");
        }

        // プレビュー: Excel が見えているときだけ PDF を表示する
        internal void Preview(int sheet)
        {
            if (App.Visible) Application.Run("xdg-open", "\"" + Pdf(sheet) + "\"");
        }

        internal byte[] Bytes()
        {
            try { HSSFFormulaEvaluator.EvaluateAllFormulaCells(Book); } catch (Exception) { Book.ForceFormulaRecalculation = true; }
            using var m = new MemoryStream();
            Book.Write(m);
            return m.ToArray();
        }

        // ブック (または 1 シート) の写しを LibreOffice で PDF にする
        internal string Pdf(int sheet)
        {
            var dir = Path.Combine(Path.GetTempPath(), "excel-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            var copy = new HSSFWorkbook(new MemoryStream(Bytes()));
            for (int i = copy.NumberOfSheets - 1; i >= 0 && sheet >= 0; i--) if (i != sheet) copy.RemoveSheetAt(i);
            var xls = Path.Combine(dir, "book.xls");
            using (var f = File.Create(xls)) copy.Write(f);
            Application.Run("soffice", "-env:UserInstallation=file://" + dir + "/profile --headless --convert-to pdf --outdir \"" + dir + "\" \"" + xls + "\"");
            return Path.Combine(dir, "book.pdf");
        }
    }
}
