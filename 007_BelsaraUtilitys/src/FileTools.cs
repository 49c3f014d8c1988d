/*
 * Launches paths with the platform shell, checks whether a file can be opened for writing, and
 * compares two files byte by byte. On Unix, OpenWithShell hands the path to xdg-open; elsewhere it
 * passes it to Process.Start. IsFileOpen treats a failed read-write open as in use. CompareFile
 * checks lengths, then compares 1 KB blocks.
 */
#region Using Directives

using System.IO;

#endregion

namespace Belsara.Utilitys
{
  /// <summary>提供處理檔案的增強型工具。</summary>
  public static class FileTools
  {
    /// <summary>以關聯的程式開啟檔案、資料夾或網址（Linux 上 Mono 的 Process.Start 無法開啟文件，交給 xdg-open）。</summary>
    /// <param name="path">待開啟的路徑或網址。</param>
    public static void OpenWithShell(string path)
    {
      // The path is wrapped in double quotes so a path with spaces reaches xdg-open as one
      // argument.
      if (System.Environment.OSVersion.Platform == System.PlatformID.Unix) System.Diagnostics.Process.Start("xdg-open", "\"" + path + "\"");
      else System.Diagnostics.Process.Start(path);
    }
    /// <summary>判斷檔案是否於開啟狀態。</summary>
    /// <param name="filePath">待判斷檔案路徑及檔名。</param>
    /// <returns>檔案開啟返回true，否則返回false。</returns>
    public static bool IsFileOpen(string filePath)
    {
      bool isOpen = false;
      FileStream fs = null;
      // 開啟檔案
      try 
      {
        // A missing file leaves fs null and returns false; any exception from File.Open,
        // access-denied included, counts as open.
        if (File.Exists(filePath))
        {
          fs = File.Open(filePath, FileMode.Open, FileAccess.ReadWrite);
        }
      }
      catch 
      {
        isOpen = true;
      }
      if(fs != null)
      {
        fs.Close();
      }
      return isOpen;
    }
    /// <summary>比較兩個檔案的內容是否相同。</summary>
    /// <param name="filePath1">待比較的檔案一。</param>
    /// <param name="filePath2">待比較的檔案二。</param>
    /// <returns>兩個檔案相同返回true，否則返回false。</returns>
    public static bool CompareFile(string filePath1, string filePath2)
    {
      bool isSame = false;

      FileStream fs1 = null;
      FileStream fs2 = null;

      try
      {
        fs1 = new FileStream(filePath1, FileMode.Open, FileAccess.Read);
        fs2 = new FileStream(filePath2, FileMode.Open, FileAccess.Read);

        // Files of different length are reported different without being read. Equal length starts
        // from true, and the first mismatched byte clears it.
        if (fs1.Length == fs2.Length)
        {
          isSame = true;
          byte[] fs1Data = new byte[1024];
          byte[] fs2Data = new byte[1024];
          int readLength = 0;
          // 比較檔案內容
          do
          {
            // 每次讀取檔案的內容區塊，每個內容區塊大小為1K
            readLength = fs1.Read(fs1Data, 0, 1024);
            // The loop stops after a block shorter than 1024 bytes or after a mismatch; two empty
            // files read 0 bytes and stay equal.
            fs2.Read(fs2Data, 0, 1024);

            // 開始逐一比較數值
            for (int i = 0; i < readLength; i++)
            {
              if (fs1Data[i] != fs2Data[i])
              {
                // 若出現數值不一樣，即不相同。
                isSame = false;
                break;
              }
            }
          } while (readLength == 1024 && isSame != false);
        }
      }
      finally
      {
        // 關閉檔案
        if (fs1 != null)
        {
          // The finally block releases both handles even when opening the second file or reading
          // throws, and the exception still reaches the caller.
          fs1.Close();
          fs1.Dispose();
        }
        if (fs2 != null)
        {
          fs2.Close();
          fs2.Dispose();
        }
      }
      return isSame;
    }
  }
}
