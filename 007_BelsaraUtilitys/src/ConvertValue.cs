/*
 * Converts strings to numbers, booleans, dates and colors, returning zero or a default instead of
 * throwing. It also converts between byte arrays and hex text, joins and splits delimited values,
 * and packs a Color into one hue, saturation and lightness integer. The scalar parsers share one
 * pattern: null or whitespace-only input skips parsing, and a failed TryParse leaves the type's
 * default. ToColor, VB6ToColor, Format and ToIntArray build on ToInt and ToDecimal, so their
 * handling of bad input follows those parsers.
 */
#region Using Directives

using System;
using System.Text;

using System.Drawing;

using Belsara.Utilitys;

#endregion

namespace Belsara.Utilitys
{
  /// <summary>
  /// 轉換字串為指定型態資訊。
  /// </summary>
  public static class ConvertValue
  {
    /// <summary>將字串轉換為Byte。</summary>
    /// <param name="s">待轉換的字串。</param>
    /// <returns>若可轉換則傳回轉換值，否則即傳回0。</returns>
    public static Byte ToByte(string s)
    {
      // A failed TryParse also writes 0, so "abc" and "300" (above Byte's 0..255) both return 0,
      // the same as "0".
      Byte ret = 0;
      if (s != null)
      {
        if (s.Trim().Length != 0)
        {
          Byte.TryParse(s, out ret);
        }
      }
      return ret;
    }
    /// <summary>將字串轉換為Short。</summary>
    /// <param name="s">待轉換的字串。</param>
    /// <returns>若可轉換則傳回轉換值，否則即傳回0。</returns>
    public static Int16 ToShort(string s)
    {
      Int16 ret = 0;
      if (s != null)
      {
        if (s.Trim().Length != 0)
        {
          // Text outside Int16's -32768..32767 range, such as "40000", fails to parse and yields
          // 0.
          Int16.TryParse(s, out ret);
        }
      }
      return ret;
    }
    /// <summary>將字串轉換為Int。</summary>
    /// <param name="s">待轉換的字串。</param>
    /// <returns>若可轉換則傳回轉換值，否則即傳回0。</returns>
    public static Int32 ToInt(string s)
    {
      Int32 ret = 0;
      if (s != null)
      {
        if (s.Trim().Length != 0)
        {
          Int32.TryParse(s, out ret);
        }
      }
      return ret;
    }
    /// <summary>將字串轉換為UInt。</summary>
    /// <param name="s">待轉換的字串。</param>
    /// <returns>若可轉換則傳回轉換值，否則即傳回0。</returns>
    public static UInt32 ToUInt(string s)
    {
      UInt32 ret = 0;
      if (s != null)
      {
        if (s.Trim().Length != 0)
        {
          // A negative string such as "-1" fails UInt32 parsing and returns 0.
          UInt32.TryParse(s, out ret);
        }
      }
      return ret;
    }
    /// <summary>將字串轉換為Decimal。</summary>
    /// <param name="s">待轉換的字串。</param>
    /// <returns>若可轉換則傳回轉換值，否則即傳回0。</returns>
    public static Decimal ToDecimal(string s)
    {
      Decimal ret = 0;
      if (s != null)
      {
        if (s.Trim().Length != 0)
        {
          Decimal.TryParse(s, out ret);
        }
      }
      return ret;
    }
    /// <summary>將字串轉換為Single。</summary>
    /// <param name="s">待轉換的字串。</param>
    /// <returns>若可轉換則傳回轉換值，否則即傳回0。</returns>
    public static Single ToSingle(string s)
    {
      float ret = 0;
      if (s != null)
      {
        if (s.Trim().Length != 0)
        {
          Single.TryParse(s, out ret);
        }
      }
      return ret;
    }
    /// <summary>將字串轉換為Double。</summary>
    /// <param name="s">待轉換的字串。</param>
    /// <returns>若可轉換則傳回轉換值，否則即傳回0。</returns>
    public static Double ToDouble(string s)
    {
      double ret = 0;
      if (s != null)
      {
        if (s.Trim().Length != 0)
        {
          Double.TryParse(s, out ret);
        }
      }
      return ret;
    }
    /// <summary>將字串轉換為Bool。</summary>
    /// <param name="s">待轉換的字串。</param>
    /// <returns>若可轉換則傳回轉換值，否則即傳回false。</returns>
    public static Boolean ToBool(string s)
    {
      Boolean ret = false;
      if (s != null)
      {
        if (s.Trim().Length != 0)
        {
          Boolean.TryParse(s, out ret);
        }
      }
      return ret;
    }
    /// <summary>將字串轉換為DateTime。</summary>
    /// <param name="s">待轉換的字串。</param>
    /// <returns>若可轉換則傳回轉換值，否則即傳回預設值。</returns>
    public static DateTime ToDate(string s)
    {
      // new DateTime() equals DateTime.MinValue, which TryParse also writes on failure, so callers
      // can test for it to detect empty or unparsable input.
      DateTime ret = new DateTime();
      if (s != null)
      {
        if (s.Trim().Length != 0)
        {
          DateTime.TryParse(s, out ret);
        }
      }
      return ret;
    }
    /// <summary>將Byte陣列轉換為Hex字串。</summary>
    /// <param name="values">待轉換的Byte陣列。</param>
    /// <returns>若可轉換則傳回Hex字串值，否則即傳回空字串。</returns>
    public static string ToHexText(Byte[] values)
    {
      // Each byte becomes exactly two uppercase hex digits, so { 0x0A, 0xFF } gives "0AFF"; an
      // empty array gives an empty string.
      StringBuilder sb = new StringBuilder(values.Length * 2);
      for (int index = 0; index <= values.Length - 1; index++)
      {
        sb.Append(values[index].ToString("X02"));
      }
      return sb.ToString();
    }
    /// <summary>將Hex字串轉換為Byte陣列。</summary>
    /// <param name="hexText">待轉換的Hex字串。</param>
    /// <returns>若可轉換則傳回Byte陣列值，否則即傳回空Byte陣列。</returns>
    public static Byte[] ToBytes(string hexText)
    {
      Byte[] bytes = new Byte[0];
      // An odd length gives an empty array, and a null string throws before this check.
      if (hexText.Length >= 2 && hexText.Length % 2 == 0)
      {
        // index moves two characters per step while stepCount moves one byte, so "0AFF" (length 4)
        // fills bytes[0] = 0x0A and bytes[1] = 0xFF.
        bytes = new Byte[hexText.Length / 2];
        int stepCount = 0;
        try
        {
          for (int index = 0; index <= hexText.Length - 1; index += 2)
          {
            // Base-16 parsing accepts either letter case; a non-hex pair gives an empty array.
            bytes[stepCount] = Convert.ToByte(hexText.Substring(index, 2), 16);
            stepCount += 1;
          }
        }
        catch (FormatException)
        {
          // Bytes already written before the failing pair are dropped along with the old array.
          bytes = new Byte[0];
        }
      }
      return bytes;
    }
    /// <summary>將字串轉換為Color。</summary>
    /// <param name="s">待轉換的字串。</param>
    /// <returns>若可轉換則傳回Color值，否則即傳回Color.Empty。</returns>
    public static Color ToColor(string s)
    {
      // Text goes through ToInt, so hex text or anything unparsable becomes 0 and leaves
      // Color.Empty. The number is read as packed ARGB with alpha in the top byte, so "-65536"
      // (0xFFFF0000) gives opaque red.
      Color ret = Color.Empty;
      if (s != null)
      {
        if (s.Trim().Length != 0)
        {
          int colorInt = ToInt(s);
          if (colorInt != 0)
          {
            ret = Color.FromArgb(colorInt);
          }
        }
      }
      return ret;
    }
    /// <summary>將Int轉換為Color。</summary>
    /// <param name="colorInt">待轉換的Int值。</param>
    /// <returns>若可轉換則傳回Color值，否則即傳回Color.Empty。</returns>
    public static Color ToColor(int colorInt)
    {
      // Zero is treated as no color and returns Color.Empty; any other value is unpacked as ARGB.
      Color ret = Color.Empty;
      if (colorInt != 0)
      {
        ret = Color.FromArgb(colorInt);
      }
      return ret;
    }
    /// <summary>將VB6的Int轉換為Color。</summary>
    /// <param name="s">待轉換的VB6的Int值。</param>
    /// <returns>若可轉換則傳回Color值，否則即傳回Color.Empty。</returns>
    public static Color VB6ToColor(string s)
    {
      // The value is read with red in the low byte and blue in the high byte. "255" becomes
      // "0000FF", and the split reads blue "00", green "00", red "FF", giving opaque red.
      Color ret = Color.Empty;
      if (s != null)
      {
        if (s.Trim().Length != 0)
        {
          int colorInt = ToInt(s);
          if (colorInt >= 0)
          {
            // X06 pads to at least six digits so all three two-digit substrings exist; 0x80
            // becomes "000080".
            string hexColor = colorInt.ToString("X06");
            if (hexColor == "FFFFFF")
            {
              hexColor = "000000";
            }
            int BlueColor = Convert.ToInt32(hexColor.Substring(0, 2), 16);
            int GreenColor = Convert.ToInt32(hexColor.Substring(2, 2), 16);
            int RedColor = Convert.ToInt32(hexColor.Substring(4, 2), 16);
            ret = Color.FromArgb(RedColor, GreenColor, BlueColor);
          }
        }
      }
      return ret;
    }
    /// <summary>Formats the specified s.</summary>
    /// <param name="s">The s.</param>
    /// <param name="formatStr">The format STR.</param>
    /// <returns>String.</returns>
    public static string Format(string s, string formatStr)
    {
      // Null or blank input returns an empty string, while unparsable text is formatted as 0
      // because ToDecimal returns 0.
      string retValues = "";
      if (s != null)
      {
        if (s.Trim().Length != 0)
        {
          retValues = ToDecimal(s).ToString(formatStr);
        }
      }
      return retValues;
    }
    /// <summary>將Array陣列轉換為指定分隔符號之字串表示。</summary>
    /// <param name="values">待轉換的Array陣列。</param>
    /// <param name="separator">分隔符號。</param>
    /// <returns>回傳Array陣列元素以分隔符號相隔之字串表示。</returns>
    public static string ToString(Array values, string separator)
    {
      // Each element is prefixed with the separator, and the first separator is cut off
      // afterwards. { 1, 2, 3 } with ", " builds ", 1, 2, 3", and Substring(2) leaves "1, 2, 3".
      String retString = "";
      for (int count = 0; count <= values.Length - 1; count++)
      {
        retString += separator + values.GetValue(count).ToString();
      }
      if (retString.Length != 0)
      {
        retString = retString.Substring(separator.Length);
      }
      return retString;
    }
    /// <summary>將含有分隔符號的陣列字串轉換為Int陣列。</summary>
    /// <param name="text">含有分隔符號的陣列字串。</param>
    /// <param name="separator">含有分隔字串。</param>
    /// <returns>若可轉換則回傳Int32陣列值，否則回傳空陣列。</returns>
    public static int[] ToIntArray(string text, string separator)
    {
      int[] arrayValues = new int[0];
      // RemoveEmptyEntries drops pieces between adjacent separators, so "1,,2" gives two entries.
      // Pieces that fail ToInt become 0, so "1,x,3" gives { 1, 0, 3 }.
      string[] splitText = text.Split(new string[] { separator }, StringSplitOptions.RemoveEmptyEntries);
      if (splitText.Length != 0)
      {
        arrayValues = new int[splitText.Length];
        int count = 0;
        foreach (string value in splitText)
        {
          arrayValues[count] = ConvertValue.ToInt(value);
          count += 1;
        }
      }
      return arrayValues;
    }
    /// <summary>ToHSL for Excel HSL.</summary>
    /// <param name="color">The color.</param>
    /// <returns>System.Int32.</returns>
    public static int ToHSL(Color color)
    {
      int r = color.R;
      int g = color.G;
      int b = color.B;

      int Hue = 0;
      int Sat = 0;
      int Lum = 0;

      double max, min, diff;
      double rf = r / 255.0;
      double gf = g / 255.0;
      double bf = b / 255.0;
      double h = 0, s = 0;

      // 最大値（最大輝度）、最小値（最小輝度）の算出、明度(Luminance)の算出
      max = Math.Max(rf, gf);
      max = Math.Max(max, bf);
      min = Math.Min(rf, gf);
      min = Math.Min(min, bf);
      // Channels are scaled to 0..1, and each part is scaled to Excel's 0..240 range.
      Lum = (int)Math.Round(((max + min) / 2) * 240);

      diff = max - min;
      // Pure red (255,0,0) gives Lum 120, Sat 240 and Hue 0, packed as 7,925,760. Greys have max
      // equal to min, so Sat and Hue stay 0.
      if (diff != 0)
      {
        // 彩度(Saturation)の算出
        if ((max + min) <= 1)
        {
          // The darker half divides by max+min and the lighter half by 2-(max+min); both stay
          // positive whenever diff is nonzero.
          s = diff / (max + min);
        }
        else
        {
          s = diff / (2 - (max + min));
        }
        Sat = (int)Math.Round(s * 240);

        // 色相(Hue)の算出
        if (rf == max)
        {
          h = (gf - bf) / diff;
        }
        else if (gf == max)
        {
          h = 2 + ((bf - rf) / diff);
        }
        else if (bf == max)
        {
          h = 4 + ((rf - gf) / diff);
        }
        h *= 60;
        // (255,0,128) takes the red branch with h = -0.502 * 60 = -30.1, which wraps to 329.9.
        if (h < 0)
        {
          h += 360;
        }

        // Excel流HSLなら（0～240　⇒　360°（冗長なら0～255 ⇒　360°へ変更））
        Hue = (int)(h * 240 / 360);
      }
      // Sat and Lum are at most 240 and Hue at most 239, so each part fits its 8-bit slot of the
      // packed result.
      Hue &= 0xff;
      Sat &= 0xff;
      Lum &= 0xff;
      // Build
      // *** Value = Lum * 65536 + Sat * 256 + Hue
      // *** VB6 = B色 + G色 * 256 + R色 * 65536
      return Lum * 65536 + Sat * 256 + Hue;
    }
  }
}
