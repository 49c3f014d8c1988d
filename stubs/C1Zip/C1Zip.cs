// ComponentOne C1Zip (C1.C1Zip) の代替: パスワード付き zip と zlib ストリームを SharpZipLib に渡す。
using System.IO;
using ICSharpCode.SharpZipLib.Zip;
using ICSharpCode.SharpZipLib.Zip.Compression.Streams;

namespace C1.C1Zip
{
  /// <summary>
  /// Writes entries through a SharpZipLib output stream, which only the constructor called with
  /// create set to true opens, and reads through a ZipFile opened on the first read. Password is
  /// applied to each added entry and to that first open for reading.
  /// </summary>
  public class C1ZipFile
  {
    private readonly string _path;
    private ZipFile _zip;
    private ZipOutputStream _out;

    // 既存の zip を開く
    public C1ZipFile(string path) { _path = path; }
    // create が True なら新しく作る (既存は上書き)
    public C1ZipFile(string path, bool create) : this(path)
    {
      if (create) _out = new ZipOutputStream(File.Create(path));
    }
    public string Password { get; set; }
    public C1ZipEntryCollection Entries { get { return new C1ZipEntryCollection(this); } }

    public static bool IsZipFile(string path)
    {
      try { new ZipFile(path).Close(); return true; }
      catch { return false; }
    }
    public void Close()
    {
      if (_out != null) _out.Dispose();
      if (_zip != null) _zip.Close();
      _out = null; _zip = null;
    }

    internal void Add(string file, string name)
    {
      _out.Password = Password;
      _out.PutNextEntry(new ZipEntry(name) { DateTime = File.GetLastWriteTime(file) });
      using (var f = File.OpenRead(file)) f.CopyTo(_out);
      _out.CloseEntry();
    }
    internal Stream Open(string name)
    {
      if (_zip == null) _zip = new ZipFile(_path) { Password = Password };
      return _zip.GetInputStream(_zip.GetEntry(name));
    }
  }

  public class C1ZipEntryCollection
  {
    private readonly C1ZipFile _file;
    internal C1ZipEntryCollection(C1ZipFile file) { _file = file; }
    public C1ZipEntry this[string name] { get { return new C1ZipEntry(_file, name); } }
    public void Add(string file, string entryName) { _file.Add(file, entryName); }
  }

  public class C1ZipEntry
  {
    private readonly C1ZipFile _file;
    private readonly string _name;
    internal C1ZipEntry(C1ZipFile file, string name) { _file = file; _name = name; }
    public Stream OpenReader() { return _file.Open(_name); }
  }

  // zlib 形式で圧縮して書く。Flush で圧縮を閉じ、それまでに書いた分だけで読めるデータにする
  public class C1ZStreamWriter : DeflaterOutputStream
  {
    public C1ZStreamWriter(Stream baseStream) : base(baseStream) { }
    public override void Flush() { Finish(); }
  }

  // zlib 形式のデータを展開して読む
  public class C1ZStreamReader : InflaterInputStream
  {
    public C1ZStreamReader(Stream baseStream) : base(baseStream) { }
  }
}
