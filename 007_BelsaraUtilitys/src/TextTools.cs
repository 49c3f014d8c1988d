/*
 * Provides static text helpers: counting substrings, making file names valid, replacing control
 * characters, checking numeric-looking text, parsing tab-separated clipboard text into a grid, and
 * comparing strings that contain numbers by numeric value. Its core is a set of index-label
 * routines, where a label is a run of one character class (half- or full-width digits or letters).
 * GetIndexLabelType classifies characters, the position finders locate the first or last run, and
 * GetIndexLabelValue and GetIndexLabel convert between a run and a zero-based integer.
 * IncrementIndexLabel chains these to bump the last run in a string, and CompareNumberTo uses the
 * run finder to pad numbers before comparing. The class holds no state.
 */
using System.Collections.Generic;
using System;
using System.IO;

namespace Belsara.Utilitys
{
  public static class TextTools
  {
    /// <summary>
    /// 文字列に特定の文字が出る回数を数える
    /// </summary>
    /// <param name="text">対象の文字列</param>
    /// <param name="find">検索文字列</param>
    /// <returns>回数</returns>
    public static int GetSubstringCount(string text, string find)
    {
      // Counts non-overlapping matches: after each hit the search resumes past the whole match, so
      // "aaaa" with "aa" gives 2 (hits at 0 and 2), not 3.
      int wCount = 0;
      int currentIndex = 0;
      while (currentIndex < text.Length) {
        int wIndex = text.IndexOf(find, currentIndex);
        // An empty find string would match at every index without advancing, so it ends the loop
        // and the count stays 0.
        if (wIndex < 0 || find.Length == 0) {
          break;
        }
        wCount++;
        currentIndex = wIndex + find.Length;
      }
      return wCount;
    }

    /// <summary>
    /// 使用できないファイル名の文字を使用できる文字列に置き換える
    /// </summary>
    public static string GetValidateFileName(string text)
    {
      // Each reserved character is first swapped for a visible non-ASCII look-alike, and a tab
      // becomes a space, so the removal loop below does not simply delete them.
      text = text.Replace('\\', '\uffe5');
      text = text.Replace('\t', ' ');
      text = text.Replace('/', '\uff0f');
      text = text.Replace(':', '\uff1a');
      text = text.Replace('*', '\uff0a');
      text = text.Replace('?', '\uff1f');
      text = text.Replace('"', '\u2033');
      text = text.Replace('<', '\uff1c');
      text = text.Replace('>', '\uff1e');
      text = text.Replace('|', '\uff5c');
      // Line breaks are dropped, then any character the platform reports as invalid in a file name
      // is deleted.
      text = text.Replace(System.Environment.NewLine, "");
      foreach (char invalidChar in System.IO.Path.GetInvalidFileNameChars()) {
        text = text.Replace(invalidChar.ToString(), "");
      }
      return text;
    }

    /// <summary>
    /// 改行、タブなどの制御文字を置き換えて返す
    /// </summary>
    /// <param name="text">対象文字列</param>
    /// <param name="newStr">置き換え文字列</param>
    /// <returns>置き換え結果</returns>
    public static string ReplaceControlChars(string text, string newStr)
    {
      // Null text yields null; otherwise each character from U+0000 to U+001F, including tab, CR
      // and LF, becomes newStr, so "a\r\nb" with " " gives "a  b". DEL (U+007F) is kept.
      string result = null;
      if (text != null) {
        result = "";
        foreach (char wChar in text) {
          if (wChar >= '\0' && wChar <= '\u001f') {
            result += newStr;
          } else {
            result += wChar;
          }
        }
      }
      return result;
    }

    /// <summary>
    /// 数字が表記されている文字列かどうかをチェックする
    /// </summary>
    public static bool IsNumberText(string text)
    {
      // Accepts trimmed text made only of ASCII digits and the signs + - . , in any order and
      // count, with at least one digit: "1,2-3" passes, while "+-" and "" do not.
      bool result = true;
      bool numberFound = false;
      string wText = text.Trim();
      foreach (char wChar in wText) {
        if (wChar >= '0' && wChar <= '9') {
          numberFound = true;
          continue;
        }
        switch (wChar) {
          case '+':
          case '-':
          case '.':
          case ',':
            continue;
          //OK
          default:
            result = false;
            break;
        }
      }
      if (result & !numberFound) {
        result = false;
      }
      return result;
    }

    /// <summary>
    /// 索引文字列の種類を示す列挙値
    /// </summary>
    public enum IndexLabelTypes
    {
      None,
      半角数字,
      全角数字,
      半角大文字アルファベット,
      半角小文字アルファベット,
      全角大文字アルファベット,
      全角小文字アルファベット,
      /// <summary>
      /// Num and ExcelAlphabet are aliases sharing the values of half-width digits and half-width
      /// uppercase letters.
      /// </summary>
      Num = 半角数字,
      ExcelAlphabet = 半角大文字アルファベット
    }

    /// <summary>
    /// 索引文字列の種類を検索する
    /// </summary>
    public static IndexLabelTypes GetIndexLabelType(char c)
    {
      // Classifies one character by range; anything outside the six ranges, such as a space or
      // punctuation, gives None.
      IndexLabelTypes result = IndexLabelTypes.None;
      if (c >= '0' & c <= '9') {
        result = IndexLabelTypes.半角数字;
      } else if (c >= '０' & c <= '９') {
        result = IndexLabelTypes.全角数字;
      } else if (c >= 'A' & c <= 'Z') {
        result = IndexLabelTypes.半角大文字アルファベット;
      } else if (c >= 'a' & c <= 'z') {
        result = IndexLabelTypes.半角小文字アルファベット;
      } else if (c >= 'Ａ' & c <= 'Ｚ') {
        result = IndexLabelTypes.全角大文字アルファベット;
      } else if (c >= 'ａ' & c <= 'ｚ') {
        result = IndexLabelTypes.全角小文字アルファベット;
      }
      return result;
    }

    /// <summary>
    /// 索引文字列の開始文字を取得する
    /// </summary>
    private static char GetIndexLabelStartChar(IndexLabelTypes indexLabelType)
    {
      // None and half-width digits fall through to '0'; within this class it is only called for
      // the three letter types other than half-width uppercase.
      char result = '0';
      switch (indexLabelType) {
        case IndexLabelTypes.全角数字:
          result = '０';
          break;
        case IndexLabelTypes.半角大文字アルファベット:
          result = 'A';
          break;
        case IndexLabelTypes.半角小文字アルファベット:
          result = 'a';
          break;
        case IndexLabelTypes.全角大文字アルファベット:
          result = 'Ａ';
          break;
        case IndexLabelTypes.全角小文字アルファベット:
          result = 'ａ';
          break;
      }
      return result;
    }

    /// <summary>
    /// 索引文字列の数える値を取得する
    /// </summary>
    public static int GetIndexLabelValue(string indexLavel)
    {
      // The label type is taken from the first character; an empty string gives -1.
      int result = -1;
      if (indexLavel.Length > 0) {
        result = GetIndexLabelValue(indexLavel, GetIndexLabelType(indexLavel[0]));
      }
      return result;
    }

    /// <summary>
    /// 索引文字列の値を取得する
    /// </summary>
    public static int GetIndexLabelValue(string indexLavel, IndexLabelTypes labelType)
    {
      int result = -1;
      if (indexLavel.Length > 0) {
        // None matches no case and leaves the result at -1.
        switch (labelType) {
          // Half-width digits are read from the last digit run anywhere in the string, while the
          // other types read only the leading run: "a12b34" gives 34, and a string with no digits
          // gives 0.
          case IndexLabelTypes.半角数字: {
              int pos = 0;
              int length = 0;
              pos = GetLastIndexLabelPosition(indexLavel, labelType, out length);
              if (pos >= 0) {
                result = Belsara.Utilitys.ConvertValue.ToInt(indexLavel.Substring(pos, length));
              } else {
                result = 0;
              }
              break;
            }
          case IndexLabelTypes.全角数字: {
              // The leading full-width digits are mapped one by one to ASCII digits and parsed by
              // the one-argument overload. If the first character is not a full-width digit, the
              // mapped string is empty and the result is -1.
              string HannkakuNumStr = "";
              for (int i = 0; i <= indexLavel.Length - 1; i++) {
                if (GetIndexLabelType(indexLavel[i]) != labelType) {
                  break;
                }
                HannkakuNumStr += ((char)('0' + (indexLavel[i] - '０'))).ToString();
              }
              result = GetIndexLabelValue(HannkakuNumStr);
              break;
            }
          case IndexLabelTypes.半角大文字アルファベット: {
              result = 0;
              for (int i = 0; i <= indexLavel.Length - 1; i++) {
                if (GetIndexLabelType(indexLavel[i]) != labelType) {
                  break;
                }
                // The leading uppercase run is read as bijective base 26 with A=1 to Z=26, then 1
                // is subtracted to make it zero-based: "A" is 0, "Z" is 25, and "AA" is
                // 1*26+1-1=26. Text not starting with an uppercase letter gives -1.
                result = result * 26 + (indexLavel[i] - 'A' + 1);
              }
              result -= 1;
              break;
            }
          case IndexLabelTypes.半角小文字アルファベット:
          case IndexLabelTypes.全角大文字アルファベット:
          case IndexLabelTypes.全角小文字アルファベット: {
              // The other letter types are shifted to half-width uppercase by their offset from
              // their own start letter, then parsed as above.
              string HannkakuAlphabetStr = "";
              char StartChar = GetIndexLabelStartChar(labelType);
              for (int i = 0; i <= indexLavel.Length - 1; i++) {
                if (GetIndexLabelType(indexLavel[i]) != labelType) {
                  break;
                }
                HannkakuAlphabetStr += ((char)('A' + (indexLavel[i] - StartChar))).ToString();
              }
              result = GetIndexLabelValue(HannkakuAlphabetStr);
              break;
            }
        }
      }
      return result;
    }

    /// <summary>
    /// 索引文字列を取得する
    /// </summary>
    public static string GetIndexLabel(int value, IndexLabelTypes indexLabelType)
    {
      string result = "";
      // Inverse of GetIndexLabelValue for each type; None returns an empty string.
      switch (indexLabelType) {
        case IndexLabelTypes.半角数字: {
            result = value.ToString();
            break;
          }
        case IndexLabelTypes.全角数字: {
            // Each ASCII digit of the decimal form is shifted into the full-width range, so 12
            // becomes "１２".
            string HannkakuNumText = value.ToString();
            for (int i = 0; i <= HannkakuNumText.Length - 1; i++) {
              result += ((char)('０' + (HannkakuNumText[i] - '0'))).ToString();
            }
            break;
          }
        case IndexLabelTypes.半角大文字アルファベット:
        case IndexLabelTypes.半角小文字アルファベット:
        case IndexLabelTypes.全角大文字アルファベット:
        case IndexLabelTypes.全角小文字アルファベット: {
            result = GetAlphabetIndexLabel(value, indexLabelType);
            break;
          }
      }
      return result;
    }

    /// <summary>
    /// アルファベットからなる索引文字列を取得する
    /// </summary>
    private static string GetAlphabetIndexLabel(int value, IndexLabelTypes indexLabelType)
    {
      string result = "";
      const int wRadix = 26;
      char wStartChar = 'A';
      switch (indexLabelType) {
        case IndexLabelTypes.半角小文字アルファベット:
        case IndexLabelTypes.全角大文字アルファベット:
        case IndexLabelTypes.全角小文字アルファベット:
          wStartChar = GetIndexLabelStartChar(indexLabelType);
          break;
      }
      // Adding 1 turns the zero-based value into bijective base 26, which has no zero digit. For
      // 27 the value becomes 28: (28-1)%26=1 gives B, then (28-1)/26=1, and (1-1)%26=0 gives A, so
      // the label is "AB". A value of -1 gives an empty string.
      value += 1;
      while (value > 0) {
        result = ((char)(wStartChar + ((value - 1) % wRadix))).ToString() + result;
        value = (value - 1) / wRadix;
      }
      return result;
    }

    /// <summary>
    /// 文字列に含まれる最後の数値を調べて＋１したものに置き換えて返す
    /// </summary>
    public static string IncrementIndexLabel(string text)
    {
      return IncrementIndexLabel(text, IndexLabelTypes.半角数字);
    }

    /// <summary>
    /// 文字列に含まれる最後の数値を調べて＋１したものに置き換えて返す
    /// </summary>
    public static string IncrementIndexLabel(string text, IndexLabelTypes indexLabelType)
    {
      string result = "";
      int pos = 0;
      int length = 0;
      // Only the last run of the requested type is incremented, and the text before and after it
      // is kept.
      pos = GetLastIndexLabelPosition(text, indexLabelType, out length);
      // Index of the run's last character; it is only used when a run was found.
      int offset = pos + length - 1;
      if (pos < 0) {
        char wLabel = '\0';
        switch (indexLabelType) {
          case IndexLabelTypes.半角数字:
            wLabel = '2';
            break;
          case IndexLabelTypes.全角数字:
            wLabel = '２';
            break;
          case IndexLabelTypes.半角大文字アルファベット:
            wLabel = 'B';
            break;
          case IndexLabelTypes.半角小文字アルファベット:
            wLabel = 'b';
            break;
          case IndexLabelTypes.全角大文字アルファベット:
            wLabel = 'Ｂ';
            break;
          case IndexLabelTypes.全角小文字アルファベット:
            wLabel = 'ｂ';
            break;
        }
        // Without a run, the second label of the type is appended, so "file" becomes "file2" for
        // digits or "fileB" for half-width uppercase.
        result = text + wLabel;
      } else {
        string wText = text.Substring(pos, offset - pos + 1);
        // Digits are incremented as text, right to left with carry, so leading zeros and digit
        // width are kept: "a099b" becomes "a100b". Half- and full-width nines each wrap to the
        // zero of their own width.
        if (indexLabelType == IndexLabelTypes.半角数字 | indexLabelType == IndexLabelTypes.全角数字) {
          int n;
          for (n = wText.Length - 1; n >= 0; n -= 1) {
            string wChar = wText.Substring(n, 1);
            if (wChar[0] == '9') {
              wText = wText.Remove(n, 1);
              wText = wText.Insert(n, "0");
            } else if (wChar[0] == '\uff19') {
              wText = wText.Remove(n, 1);
              wText = wText.Insert(n, "０");
            } else {
              char[] wArray = wText.ToCharArray(n, 1);
              // Any other digit is raised by one code point, which stays in its width because
              // nines were handled above, and the carry stops here.
              wArray[0] += (char)1;
              wText = wText.Remove(n, 1);
              wText = wText.Insert(n, wArray[0].ToString());
              break;
            }
          }
          // Every digit was a nine and has wrapped to zero, so a one of the first digit's width is
          // prepended: "99" becomes "100".
          if (n < 0) {
            string wFirstChar = wText.Substring(0, 1);
            if (wFirstChar[0] >= '0' && wFirstChar[0] <= '9') {
              wText = "1" + wText;
            } else {
              wText = "１" + wText;
            }
          }
        } else {
          // Letter runs go through their numeric value, so a carry lengthens the label: "AZ" is
          // 51, plus 1 is 52, which is "BA", and "Z" becomes "AA".
          wText = GetIndexLabel(GetIndexLabelValue(wText) + 1, indexLabelType);
        }
        // The incremented run is spliced between the unchanged prefix and suffix.
        result = text.Substring(0, pos) + wText + text.Substring(offset + 1);
      }
      return result;
    }

    /// <summary>
    /// 最初の索引文字列の開始位置と長さを取得する
    /// </summary>
    /// <param name="text">対象文字列</param>
    /// <param name="indexLabelType">索引文字列の種類</param>
    /// <param name="length">索引文字列の長さ</param>
    /// <returns>最初の索引文字列の開始位置</returns>
    public static int GetFirstIndexLabelPosition(string text, IndexLabelTypes indexLabelType, out int length)
    {
      // Scans left to right and stops at the first non-matching character once a run has started.
      // Null, empty text or no match gives -1 with length 0.
      int posStart = -1;
      int posEnd = -1;
      length = 0;
      if (text != null && text.Length > 0) {
        for (int n = 0; n <= text.Length - 1; n++) {
          if (GetIndexLabelType(text[n]) == indexLabelType) {
            if (posStart < 0) {
              posStart = n;
            }
            posEnd = n;
          } else if (posEnd >= 0) {
            break;
          }
        }
        if (posStart >= 0) {
          length = posEnd - posStart + 1;
        }
      }
      return posStart;
    }

    /// <summary>
    /// 最後の索引文字列の開始位置と長さを取得する
    /// </summary>
    /// <param name="text">対象文字列</param>
    /// <param name="indexLabelType">索引文字列の種類</param>
    /// <param name="length">索引文字列の長さ</param>
    /// <returns>最後の索引文字列の開始位置</returns>
    public static int GetLastIndexLabelPosition(string text, IndexLabelTypes indexLabelType, out int length)
    {
      // Mirrors the search above but scans from the end, so the run found is the last one:
      // "ab12cd345" with half-width digits gives position 6 and length 3.
      int posStart = -1;
      int posEnd = -1;
      length = 0;
      if (text != null && text.Length > 0) {
        for (int n = text.Length - 1; n >= 0; n -= 1) {
          if (GetIndexLabelType(text[n]) == indexLabelType) {
            posStart = n;
            if (posEnd < 0) {
              posEnd = n;
            }
          } else if (posStart >= 0) {
            break;
          }
        }
        if (posStart >= 0) {
          length = posEnd - posStart + 1;
        }
      }
      return posStart;
    }

    /// <summary>
    /// コピーとして取得された文字列を配列に変換する
    /// </summary>
    public static string[,] ToMatrixText(string clipboardText)
    {
      // One trailing newline is removed first, because the last cell is always added after the
      // loop and a final line break would otherwise add a row holding one empty cell.
      if (clipboardText.Length >= System.Environment.NewLine.Length) {
        if (clipboardText.Substring(clipboardText.Length - System.Environment.NewLine.Length, System.Environment.NewLine.Length) == System.Environment.NewLine) {
          clipboardText = clipboardText.Substring(0, clipboardText.Length - System.Environment.NewLine.Length);
        }
      }
      // A tab ends a cell, and CRLF or a lone LF ends a row; a CR not followed by LF stays in the
      // cell text.
      List<List<string>> wDataMatrix = new List<List<string>>();
      List<string> wListRow = new List<string>();
      string wText = "";
      for (int i = 0; i <= clipboardText.Length - 1; i++) {
        char wChar = clipboardText[i];
        switch (wChar) {
          case '\t':
            wListRow.Add(wText);
            wText = "";
            break;
          case '"':
            // A quote opens a quoted cell only at the start of a cell; anywhere else it is kept as
            // an ordinary character.
            if (wText.Length == 0) {
              int posEnd = -1;
              if (clipboardText.Length - i >= 2) {
                // The closing quote is searched for in this order: a quote before a tab, a quote
                // before CRLF, the last quote before LF in the whole text, and finally the last
                // quote in the text. A quote that is the final character leaves posEnd at -1.
                posEnd = clipboardText.IndexOf("\"\t", i + 1);
                if (posEnd < 0) {
                  posEnd = clipboardText.IndexOf("\"\r\n", i + 1);
                  if (posEnd < 0) {
                    posEnd = clipboardText.LastIndexOf("\"\n", clipboardText.Length - 1);
                    if (posEnd < i) {
                      posEnd = clipboardText.LastIndexOf('"', clipboardText.Length - 1);
                    }
                  }
                }
              }
              if (posEnd >= 0) {
                wText = clipboardText.Substring(i, posEnd - i + 1);
                // The outer quotes are stripped only when the span holds a tab or LF, so a quoted
                // plain value keeps its quotes; quote pairs inside the span are left as they are.
                if (wText.IndexOf('\t', 0) >= 0 | wText.IndexOf('\n', 0) >= 0) {
                  wText = wText.Substring(1, wText.Length - 2);
                }
                // Jumping to the closing quote lets the next loop step read the delimiter that
                // follows it.
                i = posEnd;
              } else {
                wText = clipboardText.Substring(i, clipboardText.Length - i);
                i = clipboardText.Length - 1;
              }
            } else {
              wText += wChar;
            }
            break;
          case '\r':
            // IndexOf from i returns i exactly when this CR starts a CRLF, and i is then advanced
            // past the LF.
            if (clipboardText.IndexOf("\r\n", i) == i) {
              wListRow.Add(wText);
              wDataMatrix.Add(wListRow);
              wListRow = new List<string>();
              wText = "";
              i += 1;
            } else {
              wText += wChar;
            }
            break;
          case '\n':
            wListRow.Add(wText);
            wDataMatrix.Add(wListRow);
            wListRow = new List<string>();
            wText = "";
            break;
          default:
            wText += wChar;
            break;
        }
      }
      // The last cell and row are always added, so empty input yields a 1 by 1 grid holding an
      // empty string.
      wListRow.Add(wText);
      wDataMatrix.Add(wListRow);
      int MaxColumnCount = 0;
      for (int i = 0; i <= wDataMatrix.Count - 1; i++) {
        MaxColumnCount = System.Math.Max(wDataMatrix[i].Count, MaxColumnCount);
      }
      // The grid is indexed [column, row] and sized by the widest row. Cells missing from shorter
      // rows stay null, so "a\tb\r\nc" gives a 2 by 2 grid whose [1, 1] is null.
      string[,] matrixText = new string[MaxColumnCount, wDataMatrix.Count];
      for (int j = 0; j <= wDataMatrix.Count - 1; j++) {
        for (int i = 0; i <= wDataMatrix[j].Count - 1; i++) {
          matrixText[i, j] = wDataMatrix[j][i];
        }
      }
      return matrixText;
    }

    /// <summary>
    /// 文字列内の数字部分を数値比較する
    /// </summary>
    /// <param name="text1">比較文字列１</param>
    /// <param name="text2">比較文字列２</param>
    /// <returns>比較結果（C#のString.Compareと同じ）</returns>
    public static int CompareNumberTo(string text1, string text2)
    {
      int result = 0;
      List<TextNumberInfo> NumberInfo1 = new List<TextNumberInfo>();
      // Collects every half-width digit run, with positions rebased to the whole string. After a
      // run the loop also skips the following character, which can only be a non-digit.
      for (int pos1 = 0; pos1 < text1.Length; pos1++) {
        int length1 = 0;
        int number_pos1 = GetFirstIndexLabelPosition(text1.Substring(pos1), IndexLabelTypes.半角数字, out length1);
        if (number_pos1 < 0) {
          break;
        }
        NumberInfo1.Add(new TextNumberInfo(pos1 + number_pos1, length1));
        pos1 += number_pos1 + length1;
      }
      List<TextNumberInfo> NumberInfo2 = new List<TextNumberInfo>();
      for (int pos2 = 0; pos2 < text2.Length; pos2++) {
        int length2 = 0;
        int number_pos2 = GetFirstIndexLabelPosition(text2.Substring(pos2), IndexLabelTypes.半角数字, out length2);
        if (number_pos2 < 0) {
          break;
        }
        NumberInfo2.Add(new TextNumberInfo(pos2 + number_pos2, length2));
        pos2 += number_pos2 + length2;
      }
      // Only the last k numbers of each string are paired, where k is the smaller count, by
      // dropping runs from the front of the longer list.
      if (NumberInfo1.Count < NumberInfo2.Count) {
        NumberInfo2.RemoveRange(0, NumberInfo2.Count - NumberInfo1.Count);
      } else if (NumberInfo1.Count > NumberInfo2.Count) {
        NumberInfo1.RemoveRange(0, NumberInfo1.Count - NumberInfo2.Count);
      }
      if (NumberInfo1.Count > 0) {
        // Runs are replaced from last to first so that earlier positions stay valid when padding
        // changes the string's length.
        for (int i = NumberInfo1.Count - 1; i >= 0; i -= 1) {
          // Each pair is parsed and zero-padded to the longer of the two run lengths, so "file9"
          // and "file10" become "file09" and "file10", and "007" and "7" both become "007".
          int length = Math.Max(NumberInfo1[i].Length, NumberInfo2[i].Length);
          text1 = (NumberInfo1[i].Position > 0 ? text1.Substring(0, NumberInfo1[i].Position) : "") + Belsara.Utilitys.ConvertValue.ToInt(text1.Substring(NumberInfo1[i].Position, NumberInfo1[i].Length)).ToString(new string('0', length)) + (NumberInfo1[i].Position + NumberInfo1[i].Length < text1.Length ? text1.Substring(NumberInfo1[i].Position + NumberInfo1[i].Length) : "");
          text2 = (NumberInfo2[i].Position > 0 ? text2.Substring(0, NumberInfo2[i].Position) : "") + Belsara.Utilitys.ConvertValue.ToInt(text2.Substring(NumberInfo2[i].Position, NumberInfo2[i].Length)).ToString(new string('0', length)) + (NumberInfo2[i].Position + NumberInfo2[i].Length < text2.Length ? text2.Substring(NumberInfo2[i].Position + NumberInfo2[i].Length) : "");
        }
      }
      // The padded strings are compared with the culture-sensitive String.Compare, which gives a
      // negative, zero or positive result.
      result = string.Compare(text1, text2);
      return result;
    }
    /// <summary>
    /// 文字列の数字情報
    /// </summary>
    private struct TextNumberInfo
    {
      /// <summary>
      /// Start index of a digit run in the full string, not in the substring that was searched.
      /// </summary>
      public int Position;
      public int Length;
      public TextNumberInfo(int position, int length)
      {
        Position = position;
        Length = length;
      }
      /// <summary>
      /// True when a number was found, i.e. Length is nonzero.
      /// </summary>
      public bool HasNumber {
        get{
          if (this.Length == 0) {
            return false;
          }
          return true;
        }
      }
    }
  }
}
