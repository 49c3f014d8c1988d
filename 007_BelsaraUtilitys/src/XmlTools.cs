using System;
using System.Text;
using System.Xml;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace Belsara.Utilitys {
	/// <summary>
	/// XMLファイルを扱うための機能を格納したクラスです。
	/// </summary>
	public static class XmlTools {
		#region XmlElementの属性値を取得
		/// <summary>
		/// Stringの属性値をXmlElementから取得します。属性値が存在しない場合は""を返却します。
		/// </summary>
		/// <param name="parent">属性値を取得するElement。</param>
		/// <param name="name">属性名。</param>
		/// <returns></returns>
		public static string GetAttributeValueString(XmlElement parent, string name) {
			// A missing attribute gives "", while a present empty attribute also gives "", so
			// these two cases cannot be told apart here.
			return GetAttributeValue(parent, name, "");
		}

		/// <summary>
		/// Byte型の属性値をXmlElementから取得します。属性値が存在しない場合は0を返却します。
		/// </summary>
		/// <param name="parent">属性値を取得するElement。</param>
		/// <param name="name">属性名。</param>
		/// <returns></returns>
		public static byte GetAttributeValueByte(XmlElement parent, string name) {
			return GetAttributeValue(parent, name, (byte)0);
		}

		/// <summary>
		/// Short型の属性値をXmlElementから取得します。属性値が存在しない場合は0を返却します。
		/// </summary>
		/// <param name="parent">属性値を取得するElement。</param>
		/// <param name="name">属性名。</param>
		/// <returns></returns>
		public static short GetAttributeValueShort(XmlElement parent, string name) {
			return GetAttributeValue(parent, name, (short)0);
		}

		/// <summary>
		/// Int型の属性値をXmlElementから取得します。属性値が存在しない場合は0を返却します。
		/// </summary>
		/// <param name="parent">属性値を取得するElement。</param>
		/// <param name="name">属性名。</param>
		/// <returns></returns>
		public static int GetAttributeValueInteger(XmlElement parent, string name) {
			return GetAttributeValue(parent, name, 0);
		}

		/// <summary>
		/// Single型の属性値をXmlElementから取得します。属性値が存在しない場合は0を返却します。
		/// </summary>
		/// <param name="parent">属性値を取得するElement。</param>
		/// <param name="name">属性名。</param>
		/// <returns></returns>
		public static float GetAttributeValueSingle(XmlElement parent, string name) {
			return GetAttributeValue(parent, name, 0f);
		}

		/// <summary>
		/// Double型の属性値をXmlElementから取得します。属性値が存在しない場合は0を返却します。
		/// </summary>
		/// <param name="parent">属性値を取得するElement。</param>
		/// <param name="name">属性名。</param>
		/// <returns></returns>
		public static double GetAttributeValueDouble(XmlElement parent, string name) {
			return GetAttributeValue(parent, name, 0d);
		}

		/// <summary>
		/// Decimal型の属性値をXmlElementから取得します。属性値が存在しない場合は0を返却します。
		/// </summary>
		/// <param name="parent">属性値を取得するElement。</param>
		/// <param name="name">属性名。</param>
		/// <returns></returns>
		public static decimal GetAttributeValueDecimal(XmlElement parent, string name) {
			return GetAttributeValue(parent, name, (decimal)0);
		}

		/// <summary>
		/// Bool型の属性値をXmlElementから取得します。属性値が存在しない場合はfalseを返却します。
		/// </summary>
		/// <param name="parent">属性値を取得するElement。</param>
		/// <param name="name">属性名。</param>
		/// <returns></returns>
		public static bool GetAttributeValueBoolean(XmlElement parent, string name) {
			return GetAttributeValue(parent, name, false);
		}

		/// <summary>
		/// Date型の属性値をXmlElementから取得します。属性値が存在しない場合はDateTime.MinValueを返却します。
		/// </summary>
		/// <param name="parent">属性値を取得するElement。</param>
		/// <param name="name">属性名。</param>
		/// <returns></returns>
		public static DateTime GetAttributeValueDate(XmlElement parent, string name) {
			// new DateTime() is DateTime.MinValue, the same value the writers treat as default and
			// skip.
			return GetAttributeValue(parent, name, new DateTime());
		}

		/// <summary>
		/// Color型の属性値をXmlElementから取得します。属性値が存在しない場合はColor.Emptyを返却します。
		/// </summary>
		/// <param name="parent">属性値を取得するElement。</param>
		/// <param name="name">属性名。</param>
		/// <returns></returns>
		public static Color GetAttributeValueColor(XmlElement parent, string name) {
			// A missing attribute gives Color.Empty. A present value of 0 also gives Color.Empty,
			// through the overload's ARGB-0 rule.
			return GetAttributeValue(parent, name, Color.Empty);
		}

		/// <summary>
		/// Stringの属性値をXmlElementから取得します。属性値が存在しない場合はdefaultValueを返却します。
		/// </summary>
		/// <param name="element">属性値を取得するElement。</param>
		/// <param name="name">属性名。</param>
		/// <param name="defaultValue">属性値が存在しない場合の戻り値。</param>
		/// <returns></returns>
		public static string GetAttributeValue(XmlElement element, string name, string defaultValue) {
			string ret = defaultValue;
			// GetAttributeNode separates a missing attribute (null) from one that is present but
			// empty. An empty attribute returns "" instead of defaultValue.
			XmlAttribute attribute = element.GetAttributeNode(name);
			if (attribute != null)
				ret = attribute.Value;

			return ret;
		}

		/// <summary>
		/// Byte型の属性値をXmlElementから取得します。属性値が存在しない場合はdefaultValueを返却します。
		/// </summary>
		/// <param name="element">属性値を取得するElement。</param>
		/// <param name="name">属性名。</param>
		/// <param name="defaultValue">属性値が存在しない場合の戻り値。</param>
		/// <returns></returns>
		public static byte GetAttributeValue(XmlElement element, string name, byte defaultValue) {
			byte ret = defaultValue;
			XmlAttribute attribute = element.GetAttributeNode(name);
			if (attribute != null)
				ret = ConvertValue.ToByte(attribute.Value);

			return ret;
		}

		/// <summary>
		/// Short型の属性値をXmlElementから取得します。属性値が存在しない場合はdefaultValueを返却します。
		/// </summary>
		/// <param name="element">属性値を取得するElement。</param>
		/// <param name="name">属性名。</param>
		/// <param name="defaultValue">属性値が存在しない場合の戻り値。</param>
		/// <returns></returns>
		public static short GetAttributeValue(XmlElement element, string name, short defaultValue) {
			short ret = defaultValue;
			XmlAttribute attribute = element.GetAttributeNode(name);
			if (attribute != null)
				ret = ConvertValue.ToShort(attribute.Value);

			return ret;
		}

		/// <summary>
		/// Int型の属性値をXmlElementから取得します。属性値が存在しない場合はdefaultValueを返却します。
		/// </summary>
		/// <param name="element">属性値を取得するElement。</param>
		/// <param name="name">属性名。</param>
		/// <param name="defaultValue">属性値が存在しない場合の戻り値。</param>
		/// <returns></returns>
		public static int GetAttributeValue(XmlElement element, string name, int defaultValue) {
			int ret = defaultValue;
			XmlAttribute attribute = element.GetAttributeNode(name);
			if (attribute != null)
				ret = ConvertValue.ToInt(attribute.Value);

			return ret;
		}

		/// <summary>
		/// Single型の属性値をXmlElementから取得します。属性値が存在しない場合はdefaultValueを返却します。
		/// </summary>
		/// <param name="element">属性値を取得するElement。</param>
		/// <param name="name">属性名。</param>
		/// <param name="defaultValue">属性値が存在しない場合の戻り値。</param>
		/// <returns></returns>
		public static float GetAttributeValue(XmlElement element, string name, float defaultValue) {
			float ret = defaultValue;
			XmlAttribute attribute = element.GetAttributeNode(name);
			if (attribute != null)
				ret = ConvertValue.ToSingle(attribute.Value);

			return ret;
		}

		/// <summary>
		/// Double型の属性値をXmlElementから取得します。属性値が存在しない場合はdefaultValueを返却します。
		/// </summary>
		/// <param name="element">属性値を取得するElement。</param>
		/// <param name="name">属性名。</param>
		/// <param name="defaultValue">属性値が存在しない場合の戻り値。</param>
		/// <returns></returns>
		public static double GetAttributeValue(XmlElement element, string name, double defaultValue) {
			double ret = defaultValue;
			XmlAttribute attribute = element.GetAttributeNode(name);
			if (attribute != null)
				ret = ConvertValue.ToDouble(attribute.Value);

			return ret;
		}

		/// <summary>
		/// Decimal型の属性値をXmlElementから取得します。属性値が存在しない場合はdefaultValueを返却します。
		/// </summary>
		/// <param name="element">属性値を取得するElement。</param>
		/// <param name="name">属性名。</param>
		/// <param name="defaultValue">属性値が存在しない場合の戻り値。</param>
		/// <returns></returns>
		public static decimal GetAttributeValue(XmlElement element, string name, decimal defaultValue) {
			decimal ret = defaultValue;
			XmlAttribute attribute = element.GetAttributeNode(name);
			if (attribute != null)
				ret = ConvertValue.ToDecimal(attribute.Value);

			return ret;
		}

		/// <summary>
		/// Bool型の属性値をXmlElementから取得します。属性値が存在しない場合はdefaultValueを返却します。
		/// </summary>
		/// <param name="element">属性値を取得するElement。</param>
		/// <param name="name">属性名。</param>
		/// <param name="defaultValue">属性値が存在しない場合の戻り値。</param>
		/// <returns></returns>
		public static bool GetAttributeValue(XmlElement element, string name, bool defaultValue) {
			bool ret = defaultValue;
			XmlAttribute attribute = element.GetAttributeNode(name);
			if (attribute != null)
				ret = ConvertValue.ToBool(attribute.Value);

			return ret;
		}

		/// <summary>
		/// Date型の属性値をXmlElementから取得します。属性値が存在しない場合はdefaultValueを返却します。
		/// </summary>
		/// <param name="element">属性値を取得するElement。</param>
		/// <param name="name">属性名。</param>
		/// <param name="defaultValue">属性値が存在しない場合の戻り値。</param>
		/// <returns></returns>
		public static DateTime GetAttributeValue(XmlElement element, string name, DateTime defaultValue) {
			DateTime ret = defaultValue;
			XmlAttribute attribute = element.GetAttributeNode(name);
			if (attribute != null)
				ret = ConvertValue.ToDate(attribute.Value);

			return ret;
		}

		/// <summary>
		/// Color型の属性値をXmlElementから取得します。属性値が存在しない場合はdefaultValueを返却します。
		/// </summary>
		/// <param name="element">属性値を取得するElement。</param>
		/// <param name="name">属性名。</param>
		/// <param name="defaultValue">属性値が存在しない場合の戻り値。</param>
		/// <returns></returns>
		public static Color GetAttributeValue(XmlElement element, string name, Color defaultValue) {
			// A present attribute always replaces defaultValue, even when its text converts to 0,
			// so the caller's default only covers the missing-attribute case.
			Color ret = defaultValue;
			XmlAttribute attribute = element.GetAttributeNode(name);
			if (attribute != null) {
				int argb = ConvertValue.ToInt(attribute.Value);
				// An ARGB of 0 maps to Color.Empty rather than Color.FromArgb(0). This mirrors the
				// writers, which store Color.Empty, and every other color whose ARGB is 0, as the
				// same text, so transparent black read back comes out as Color.Empty.
				if (argb == 0) {
					ret = Color.Empty;
				}
				else {
					ret = Color.FromArgb(argb);
				}
			}

			return ret;
		}
		#endregion

		#region XmlElementのElementを取得
		/// <summary>
		/// 子エレメントを取得します。指定した子エレメントが存在しない場合はnullを返却します。
		/// </summary>
		/// <param name="parent">子エレメントが存在する親エレメント。</param>
		/// <param name="name">子エレメント名。</param>
		/// <returns></returns>
		public static XmlElement GetChildElement(XmlElement parent, string name) {
			XmlElement ret = null;

			// Returns the first child element whose Name matches exactly. Name includes any
			// prefix, so "a:x" does not match "x". Text, comment and other non-element nodes are
			// skipped.
			foreach (XmlNode node in parent.ChildNodes) {
				XmlElement child = node as XmlElement;
				if (child != null && child.Name == name) {
					ret = child;
					break;
				}
			}

			return ret;
		}
		#endregion

		#region XmlElementの内容を取得
		/// <summary>
		/// Stringの内容をXmlElementから取得します。エレメントが存在しない場合は""を返却します。
		/// </summary>
		/// <param name="parent">内容を取得する親Element。</param>
		/// <param name="name">子Element名。</param>
		/// <returns></returns>
		public static string GetElementValueString(XmlElement parent, string name) {
			return GetElementValue(parent, name, "");
		}

		/// <summary>
		/// Byte型の内容をXmlElementから取得します。エレメントが存在しない場合は0を返却します。
		/// </summary>
		/// <param name="parent">内容を取得する親Element。</param>
		/// <param name="name">子Element名。</param>
		/// <returns></returns>
		public static byte GetElementValueByte(XmlElement parent, string name) {
			return GetElementValue(parent, name, (byte)0);
		}

		/// <summary>
		/// Short型の内容をXmlElementから取得します。エレメントが存在しない場合は0を返却します。
		/// </summary>
		/// <param name="parent">内容を取得する親Element。</param>
		/// <param name="name">子Element名。</param>
		/// <returns></returns>
		public static short GetElementValueShort(XmlElement parent, string name) {
			return GetElementValue(parent, name, (short)0);
		}

		/// <summary>
		/// Int型の内容をXmlElementから取得します。エレメントが存在しない場合は0を返却します。
		/// </summary>
		/// <param name="parent">内容を取得する親Element。</param>
		/// <param name="name">子Element名。</param>
		/// <returns></returns>
		public static int GetElementValueInteger(XmlElement parent, string name) {
			return GetElementValue(parent, name, 0);
		}

		/// <summary>
		/// Single型の内容をXmlElementから取得します。エレメントが存在しない場合は0を返却します。
		/// </summary>
		/// <param name="parent">内容を取得する親Element。</param>
		/// <param name="name">子Element名。</param>
		/// <returns></returns>
		public static float GetElementValueSingle(XmlElement parent, string name) {
			return GetElementValue(parent, name, 0f);
		}

		/// <summary>
		/// Double型の内容をXmlElementから取得します。エレメントが存在しない場合は0を返却します。
		/// </summary>
		/// <param name="parent">内容を取得する親Element。</param>
		/// <param name="name">子Element名。</param>
		/// <returns></returns>
		public static double GetElementValueDouble(XmlElement parent, string name) {
			return GetElementValue(parent, name, 0d);
		}

		/// <summary>
		/// Decimal型の内容をXmlElementから取得します。エレメントが存在しない場合は0を返却します。
		/// </summary>
		/// <param name="parent">内容を取得する親Element。</param>
		/// <param name="name">子Element名。</param>
		/// <returns></returns>
		public static decimal GetElementValueDecimal(XmlElement parent, string name) {
			return GetElementValue(parent, name, (decimal)0);
		}

		/// <summary>
		/// Bool型の内容をXmlElementから取得します。エレメントが存在しない場合はfalseを返却します。
		/// </summary>
		/// <param name="parent">内容を取得する親Element。</param>
		/// <param name="name">子Element名。</param>
		/// <returns></returns>
		public static bool GetElementValueBoolean(XmlElement parent, string name) {
			return GetElementValue(parent, name, false);
		}

		/// <summary>
		/// Date型の内容をXmlElementから取得します。エレメントが存在しない場合はDateTime.MinValueを返却します。
		/// </summary>
		/// <param name="parent">内容を取得する親Element。</param>
		/// <param name="name">子Element名。</param>
		/// <returns></returns>
		public static DateTime GetElementValueDate(XmlElement parent, string name) {
			return GetElementValue(parent, name, new DateTime());
		}

		/// <summary>
		/// Color型の内容をXmlElementから取得します。エレメントが存在しない場合はColor.Emptyを返却します。
		/// </summary>
		/// <param name="parent">内容を取得する親Element。</param>
		/// <param name="name">子Element名。</param>
		/// <returns></returns>
		public static Color GetElementValueColor(XmlElement parent, string name) {
			// The element text goes to ConvertValue.ToColor, not through the ARGB-0 rule of the
			// attribute reader.
			return GetElementValue(parent, name, Color.Empty);
		}

		/// <summary>
		/// Image型の内容をXmlElementから取得します。エレメントが存在しない場合はnullを返却します。
		/// </summary>
		/// <param name="parent">内容を取得する親Element。</param>
		/// <param name="name">子Element名。</param>
		/// <returns></returns>
		public static Image GetElementValueImage(XmlElement parent, string name) {
			Image img = null;
			if (ContainsChildElement(parent, name)) {
				try {
					// Exceptions from decoding are swallowed, so bad image text gives null, the
					// same as a missing element.
					img = XmlTextToImage(parent[name].InnerText);
				}catch{}
			}
			return img;
		}

		/// <summary>
		/// Stringの内容をXmlElementから取得します。エレメントが存在しない場合はdefaultValueを返却します。
		/// </summary>
		/// <param name="parent">内容を取得する親Element。</param>
		/// <param name="name">子Element名。</param>
		/// <param name="defaultValue">エレメントが存在しない場合の戻り値。</param>
		/// <returns></returns>
		public static string GetElementValue(XmlElement parent, string name, string defaultValue) {
			string ret = defaultValue;
			// InnerText joins all descendant text, so an element with nested children returns
			// their combined text.
			if (ContainsChildElement(parent, name))
				ret = parent[name].InnerText;

			return ret;
		}

		/// <summary>
		/// Byte型の内容をXmlElementから取得します。エレメントが存在しない場合はdefaultValueを返却します。
		/// </summary>
		/// <param name="parent">内容を取得する親Element。</param>
		/// <param name="name">子Element名。</param>
		/// <param name="defaultValue">エレメントが存在しない場合の戻り値。</param>
		/// <returns></returns>
		public static byte GetElementValue(XmlElement parent, string name, byte defaultValue) {
			byte ret = defaultValue;
			if (ContainsChildElement(parent, name))
				ret = ConvertValue.ToByte(parent[name].InnerText);

			return ret;
		}

		/// <summary>
		/// Short型の内容をXmlElementから取得します。エレメントが存在しない場合はdefaultValueを返却します。
		/// </summary>
		/// <param name="parent">内容を取得する親Element。</param>
		/// <param name="name">子Element名。</param>
		/// <param name="defaultValue">エレメントが存在しない場合の戻り値。</param>
		/// <returns></returns>
		public static short GetElementValue(XmlElement parent, string name, short defaultValue) {
			short ret = defaultValue;
			if (ContainsChildElement(parent, name))
				ret = ConvertValue.ToShort(parent[name].InnerText);

			return ret;
		}

		/// <summary>
		/// Int型の内容をXmlElementから取得します。エレメントが存在しない場合はdefaultValueを返却します。
		/// </summary>
		/// <param name="parent">内容を取得する親Element。</param>
		/// <param name="name">子Element名。</param>
		/// <param name="defaultValue">エレメントが存在しない場合の戻り値。</param>
		/// <returns></returns>
		public static int GetElementValue(XmlElement parent, string name, int defaultValue) {
			int ret = defaultValue;
			if (ContainsChildElement(parent, name))
				ret = ConvertValue.ToInt(parent[name].InnerText);

			return ret;
		}

		/// <summary>
		/// Single型の内容をXmlElementから取得します。エレメントが存在しない場合はdefaultValueを返却します。
		/// </summary>
		/// <param name="parent">内容を取得する親Element。</param>
		/// <param name="name">子Element名。</param>
		/// <param name="defaultValue">エレメントが存在しない場合の戻り値。</param>
		/// <returns></returns>
		public static float GetElementValue(XmlElement parent, string name, float defaultValue) {
			float ret = defaultValue;
			if (ContainsChildElement(parent, name))
				ret = ConvertValue.ToSingle(parent[name].InnerText);

			return ret;
		}

		/// <summary>
		/// Double型の内容をXmlElementから取得します。エレメントが存在しない場合はdefaultValueを返却します。
		/// </summary>
		/// <param name="parent">内容を取得する親Element。</param>
		/// <param name="name">子Element名。</param>
		/// <param name="defaultValue">エレメントが存在しない場合の戻り値。</param>
		/// <returns></returns>
		public static double GetElementValue(XmlElement parent, string name, double defaultValue) {
			double ret = defaultValue;
			if (ContainsChildElement(parent, name))
				ret = ConvertValue.ToDouble(parent[name].InnerText);

			return ret;
		}

		/// <summary>
		/// Decimal型の内容をXmlElementから取得します。エレメントが存在しない場合はdefaultValueを返却します。
		/// </summary>
		/// <param name="parent">内容を取得する親Element。</param>
		/// <param name="name">子Element名。</param>
		/// <param name="defaultValue">エレメントが存在しない場合の戻り値。</param>
		/// <returns></returns>
		public static decimal GetElementValue(XmlElement parent, string name, decimal defaultValue) {
			decimal ret = defaultValue;
			if (ContainsChildElement(parent, name))
				ret = ConvertValue.ToDecimal(parent[name].InnerText);

			return ret;
		}

		/// <summary>
		/// Bool型の内容をXmlElementから取得します。エレメントが存在しない場合はdefaultValueを返却します。
		/// </summary>
		/// <param name="parent">内容を取得する親Element。</param>
		/// <param name="name">子Element名。</param>
		/// <param name="defaultValue">エレメントが存在しない場合の戻り値。</param>
		/// <returns></returns>
		public static bool GetElementValue(XmlElement parent, string name, bool defaultValue) {
			bool ret = defaultValue;
			if (ContainsChildElement(parent, name))
				ret = ConvertValue.ToBool(parent[name].InnerText);

			return ret;
		}

		/// <summary>
		/// Date型の内容をXmlElementから取得します。エレメントが存在しない場合はdefaultValueを返却します。
		/// </summary>
		/// <param name="parent">内容を取得する親Element。</param>
		/// <param name="name">子Element名。</param>
		/// <param name="defaultValue">エレメントが存在しない場合の戻り値。</param>
		/// <returns></returns>
		public static DateTime GetElementValue(XmlElement parent, string name, DateTime defaultValue) {
			DateTime ret = defaultValue;
			if (ContainsChildElement(parent, name))
				ret = ConvertValue.ToDate(parent[name].InnerText);

			return ret;
		}

		/// <summary>
		/// Color型の内容をXmlElementから取得します。エレメントが存在しない場合はdefaultValueを返却します。
		/// </summary>
		/// <param name="parent">内容を取得する親Element。</param>
		/// <param name="name">子Element名。</param>
		/// <param name="defaultValue">エレメントが存在しない場合の戻り値。</param>
		/// <returns></returns>
		public static Color GetElementValue(XmlElement parent, string name, Color defaultValue) {
			Color ret = defaultValue;
			if (ContainsChildElement(parent, name))
				ret = ConvertValue.ToColor(parent[name].InnerText);

			return ret;
		}
		#endregion

		#region XmlDeclaration
		/// <summary>
		/// XmlDeclarationを先頭に挿入したXmlDocumentを作成します。
		/// </summary>
		/// <returns></returns>
		public static XmlDocument CreateXmlDocument() {
			return CreateXmlDocument(Encoding.UTF8);
		}

		/// <summary>
		/// XmlDeclarationを先頭に挿入したXmlDocumentを作成します。
		/// </summary>
		/// <param name="encoding">XmlDocumentファイルの文字コード。</param>
		/// <returns></returns>
		public static XmlDocument CreateXmlDocument(Encoding encoding) {
			XmlDocument document = new XmlDocument();
			string encodingString = encoding.WebName;
			// WebName is lower case, for example "utf-8". Only UTF encodings are upper-cased, so
			// the declaration reads "UTF-8", while names such as "shift_jis" keep their lower
			// case.
			if (encodingString.ToLower().IndexOf("utf-") >= 0) {
				encodingString = encodingString.ToUpper();
			}

			// The declaration is the first child. It must come before any root element is
			// appended, because XmlDocument allows only one declaration and only at the start.
			document.AppendChild(document.CreateXmlDeclaration("1.0", encodingString, null));
			return document;
		}
		#endregion

		#region XMLファイルの読み込み、保存
		/// <summary>
		/// ファイルが読み取り専用かどうか調べます
		/// </summary>
		/// <param name="filePath">ファイルパス(絶対パス)</param>
		/// <returns>読み取り専用ならtrue</returns>
		public static bool IsFileReadOnly(string filePath) {
			// Starts as true, so any failure to open the file for writing, whatever the reason,
			// reports the file as read-only.
			bool ret = true;

			try {
				// File.OpenWrite creates the file when it does not exist. Checking a missing path
				// therefore leaves an empty file behind and returns false.
				System.IO.FileStream fs = System.IO.File.OpenWrite(filePath);
				if (fs != null) {
					fs.Close();
					ret = false;
				}
			} catch { }

			return ret;
		}

		/// <summary>
		/// XmlDocumentを読み込みます。読み込みに失敗した場合はnullを返却します。
		/// </summary>
		/// <param name="filePath">XMLファイルパス。</param>
		/// <returns></returns>
		public static XmlDocument LoadXml(String filePath) {
			XmlDocument document = null;
			// A missing file returns null without showing a message. Only a file that exists but
			// fails to parse shows the box, so callers cannot tell the two cases apart from the
			// return value alone.
			if (System.IO.File.Exists(filePath)) {
				document = new XmlDocument();
				// With a null resolver, external DTDs and entities referenced by the file are not
				// fetched, so loading reads only the file itself.
				document.XmlResolver = null;
				try {
					document.Load(filePath);
				} catch (Exception err) {
					string errMessage = err.Message + Environment.NewLine + Environment.NewLine + "ファイル名: '" + filePath + "'";
					System.Windows.Forms.MessageBox.Show(errMessage, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Hand);
					// The partly loaded document is discarded, so callers never receive a
					// half-filled tree.
					document = null;
				}
			}
			return document;
		}

		/// <summary>
		/// XmlDocumentを保存します。ファイルが読み取り専用の場合、保存できないので保存に失敗します。
		/// </summary>
		/// <param name="document">保存するドキュメント。</param>
		/// <param name="filePath">ファイルパス。</param>
		public static bool SaveXml(XmlDocument document, string filePath) {
			return SaveXml(document, filePath, false);
		}

		/// <summary>
		/// XmlDocumentを保存します。ファイルが読み取り専用の場合、保存できないので保存に失敗します。
		/// </summary>
		/// <param name="document">保存するドキュメント。</param>
		/// <param name="filePath">ファイルパス。</param>
		/// <param name="createFolder">フォルダが存在しない場合の処理。falseの場合、ファイルの保存に失敗します。</param>
		public static bool SaveXml(XmlDocument document, string filePath, bool createFolder) {
			bool ret = true;
			try {
				// The directory is created before Save, because XmlDocument.Save does not create
				// missing folders. Without createFolder, a missing folder ends in the error box
				// and a false return.
				if (createFolder) {
					string dir = Path.GetDirectoryName(filePath);
					if (!Directory.Exists(dir)) {
						Directory.CreateDirectory(dir);
					}
				}
				document.Save(filePath);
			} catch (Exception err) {
				string errMessage = err.Message + Environment.NewLine + Environment.NewLine + "ファイル名: '" + filePath + "'";
				System.Windows.Forms.MessageBox.Show(errMessage, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Hand);
				ret = false;
			}
			return ret;
		}
		#endregion

		#region 親エレメントが子エレメントを含んでいるかどうか判定
		/// <summary>
		/// 親エレメントが子エレメントを含んでいるかどうか判定します。含んでいればtrue、含んでいないならfalseを返却します。
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <returns></returns>
		public static bool ContainsChildElement(XmlElement parent, string name) {
			bool ret = false;

			// Uses the same exact-Name, first-match rule as the parent[name] indexer used by the
			// GetElementValue overloads. The check guards that indexer, which returns null when no
			// child matches.
			foreach (XmlNode node in parent.ChildNodes) {
				XmlElement child = node as XmlElement;
				if (child != null && child.Name == name) {
					ret = true;
					break;
				}
			}
			return ret;
		}

		/// <summary>
		/// エレメントが属性値を含んでいるかどうか判定します。含んでいればtrue、含んでいないならfalseを返却します。
		/// </summary>
		/// <param name="element"></param>
		/// <param name="name"></param>
		/// <returns></returns>
		public static bool ContainsAttribute(XmlElement element, string name) {
			XmlAttribute att = element.GetAttributeNode(name);
			// Present means present even with an empty value.
			if (att != null)
				return true;
			else
				return false;
		}
		#endregion

		#region Image型 ⇔ string型 変換
		/// <summary>
		/// Image型をXmlText（stirng型のこと）に変換します。（逆変換のXmlTextToImage用です。）
		/// </summary>
		/// <param name="image"></param>
		/// <returns></returns>
		public static string ImageToXmlText(Image image) {
			string ret = null;
			// The image passes through SerializeTools and ImageConverter works on the result. The
			// object from Deserialize is disposed when the using block ends, while the caller's
			// image is not disposed here.
			using (Image img = (Image)SerializeTools.Deserialize(SerializeTools.Serialize(image))) {
				ImageConverter ic = new ImageConverter();
				byte[] imageByte = (byte[])ic.ConvertTo(img, typeof(byte[]));
				// The bytes are turned into text by ConvertValue.ToHexText. XmlTextToImage
				// reverses this with ConvertValue.ToBytes, so the two must stay paired.
				ret = ConvertValue.ToHexText(imageByte);
			}
			return ret;
		}

		/// <summary>
		/// XmlText（stirng型のこと）をImage型に変換します。変換に失敗した場合はnullを返却します。
		/// </summary>
		/// <param name="xmlText"></param>
		/// <returns></returns>
		public static Image XmlTextToImage(string xmlText) {
			ImageConverter ic = new ImageConverter();
			Image ret = null;
			try {
				// Any conversion error, and any result that is not an Image, yields null instead
				// of an exception.
				ret = ic.ConvertFrom(ConvertValue.ToBytes(xmlText)) as Image;
			} catch { }
			return ret;
		}
		#endregion

		#region XmlElementの属性値を保存
		/// <summary>
		/// 属性の値を保存します。
		/// 書き込む値が空の場合は書き込まれません。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		public static void WriteAttribute(XmlWriter writer, string name, string value) {
			WriteAttribute(writer, name, value, false);
		}

		/// <summary>
		/// 属性の値を保存します。
		/// 書き込む値が空の場合はalwaysAppendの値によって書き込まれます。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">書き込む値が基本値の場合と空の場合、とりあえず書き込む状態にします。</param>
		public static void WriteAttribute(XmlWriter writer, string name, string value, bool alwaysAppend) {
			// 値が空の文字列の場合は出力しない。（alwaysAppendがfalseの場合）
			if ((value != null && value.Length > 0) || alwaysAppend)
				writer.WriteAttributeString(name, value);
		}

		/// <summary>
		/// 属性の値を保存します。
		/// 書き込む値が基本値の場合（byte型の0）は書き込まれません。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		public static void WriteAttribute(XmlWriter writer, string name, byte value) {
			WriteAttribute(writer, name, value, false);
		}

		/// <summary>
		/// 属性の値を保存します。
		/// 書き込む値が基本値の場合（byte型の0）はalwaysAppendの値によって書き込まれます。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">書き込む値が基本値の場合と空の場合、とりあえず書き込む状態にします。</param>
		public static void WriteAttribute(XmlWriter writer, string name, byte value, bool alwaysAppend) {
			// 値が基本値（byte型の0）の場合は出力しない。（alwaysAppendがfalseの場合）
			if (value != 0 || alwaysAppend)
				writer.WriteAttributeString(name, value.ToString());
		}

		/// <summary>
		/// 属性の値を保存します。
		/// 書き込む値が基本値の場合（short型の0）は書き込まれません。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		public static void WriteAttribute(XmlWriter writer, string name, short value) {
			WriteAttribute(writer, name, value, false);
		}

		/// <summary>
		/// 属性の値を保存します。
		/// 書き込む値が基本値の場合（short型の0）はalwaysAppendの値によって書き込まれます。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">書き込む値が基本値の場合と空の場合、とりあえず書き込む状態にします。</param>
		public static void WriteAttribute(XmlWriter writer, string name, short value, bool alwaysAppend) {
			// 値が基本値（short型の0）の場合は出力しない。（alwaysAppendがfalseの場合）
			if (value != 0 || alwaysAppend)
				writer.WriteAttributeString(name, value.ToString());
		}

		/// <summary>
		/// 属性の値を保存します。
		/// 書き込む値が基本値の場合（int型の0）は書き込まれません。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		public static void WriteAttribute(XmlWriter writer, string name, int value) {
			WriteAttribute(writer, name, value, false);
		}

		/// <summary>
		/// 属性の値を保存します。
		/// 書き込む値が基本値の場合（int型の0）はalwaysAppendの値によって書き込まれます。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">書き込む値が基本値の場合と空の場合、とりあえず書き込む状態にします。</param>
		public static void WriteAttribute(XmlWriter writer, string name, int value, bool alwaysAppend) {
			// 値が基本値（int型の0）の場合は出力しない。（alwaysAppendがfalseの場合）
			if (value != 0 || alwaysAppend)
				writer.WriteAttributeString(name, value.ToString());
		}

		/// <summary>
		/// 属性の値を保存します。
		/// 書き込む値が基本値の場合（single型の0）は書き込まれません。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		public static void WriteAttribute(XmlWriter writer, string name, float value) {
			WriteAttribute(writer, name, value, false);
		}

		/// <summary>
		/// 属性の値を保存します。
		/// 書き込む値が基本値の場合（single型の0）はalwaysAppendの値によって書き込まれます。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">書き込む値が基本値の場合と空の場合、とりあえず書き込む状態にします。</param>
		public static void WriteAttribute(XmlWriter writer, string name, float value, bool alwaysAppend) {
			// 値が基本値（single型の0）の場合は出力しない。（alwaysAppendがfalseの場合）
			if (value != 0 || alwaysAppend)
				writer.WriteAttributeString(name, value.ToString());
		}

		/// <summary>
		/// 属性の値を保存します。
		/// 書き込む値が基本値の場合（double型の0）は書き込まれません。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		public static void WriteAttribute(XmlWriter writer, string name, double value) {
			WriteAttribute(writer, name, value, false);
		}

		/// <summary>
		/// 属性の値を保存します。
		/// 書き込む値が基本値の場合（double型の0）はalwaysAppendの値によって書き込まれます。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">書き込む値が基本値の場合と空の場合、とりあえず書き込む状態にします。</param>
		public static void WriteAttribute(XmlWriter writer, string name, double value, bool alwaysAppend) {
			// 値が基本値（double型の0）の場合は出力しない。（alwaysAppendがfalseの場合）
			if (value != 0 || alwaysAppend)
				writer.WriteAttributeString(name, value.ToString());
		}

		/// <summary>
		/// 属性の値を保存します。
		/// 書き込む値が基本値の場合（decimal型の0）は書き込まれません。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		public static void WriteAttribute(XmlWriter writer, string name, decimal value) {
			WriteAttribute(writer, name, value, false);
		}

		/// <summary>
		/// 属性の値を保存します。
		/// 書き込む値が基本値の場合（decimal型の0）はalwaysAppendの値によって書き込まれます。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">書き込む値が基本値の場合と空の場合、とりあえず書き込む状態にします。</param>
		public static void WriteAttribute(XmlWriter writer, string name, decimal value, bool alwaysAppend) {
			// 値が基本値（decimal型の0）の場合は出力しない。（alwaysAppendがfalseの場合）
			if (value != (decimal)0 || alwaysAppend)
				writer.WriteAttributeString(name, value.ToString());
		}

		/// <summary>
		/// 属性の値を保存します。
		/// 書き込む値が基本値の場合（bool型のfalse）は書き込まれません。
		/// （属性値はtrueの場合のみ書き込まれます。）
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		public static void WriteAttribute(XmlWriter writer, string name, bool value) {
			WriteAttribute(writer, name, value, false);
		}

		/// <summary>
		/// 属性の値を保存します。
		/// 書き込む値が基本値の場合（bool型のfalse）はalwaysAppendの値によって書き込まれます。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">書き込む値が基本値の場合と空の場合、とりあえず書き込む状態にします。</param>
		public static void WriteAttribute(XmlWriter writer, string name, bool value, bool alwaysAppend) {
			// 値が基本値（bool型のfalse）の場合は出力しない。（alwaysAppendがfalseの場合）
			if (value || alwaysAppend)
				writer.WriteAttributeString(name, value.ToString());
		}

		/// <summary>
		/// 属性の値を保存します。
		/// 書き込む値が基本値の場合（DateTime型のMinValue）は書き込まれません。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		public static void WriteAttribute(XmlWriter writer, string name, DateTime value) {
			WriteAttribute(writer, name, value, false);
		}

		/// <summary>
		/// 属性の値を保存します。
		/// 書き込む値が基本値の場合（DateTime型のMinValue）はalwaysAppendの値によって書き込まれます。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">書き込む値が基本値の場合と空の場合、とりあえず書き込む状態にします。</param>
		public static void WriteAttribute(XmlWriter writer, string name, DateTime value, bool alwaysAppend) {
			// 値が基本値（DateTime型のMinValue）の場合は出力しない。（alwaysAppendがfalseの場合）
			if (value != DateTime.MinValue || alwaysAppend)
				writer.WriteAttributeString(name, value.ToString("yyyy/MM/dd HH:mm:ss"));
		}

		/// <summary>
		/// 属性の値を保存します。
		/// 書き込む値が基本値の場合（Color型のEmpty）は書き込まれません。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		public static void WriteAttribute(XmlWriter writer, string name, Color value) {
			WriteAttribute(writer, name, value, false);
		}

		/// <summary>
		/// 属性の値を保存します。
		/// 書き込む値が基本値の場合（Color型のEmpty）はalwaysAppendの値によって書き込まれます。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">書き込む値が基本値の場合と空の場合、とりあえず書き込む状態にします。</param>
		public static void WriteAttribute(XmlWriter writer, string name, Color value, bool alwaysAppend) {
			// 値が基本値（Color型のEmpty）の場合は出力しない。（alwaysAppendがfalseの場合）
			if (value.ToArgb() != Color.Empty.ToArgb() || alwaysAppend) {
				// A forced ARGB-0 color is written as an empty attribute value. Any other color is
				// written as its signed ARGB integer, for example Color.Red as "-65536".
				string colorString = "";
				if (value.ToArgb() != 0)
					colorString = value.ToArgb().ToString();
				writer.WriteAttributeString(name, colorString);
			}
		}
		#endregion

		#region XmlElementの内容を保存
		/// <summary>
		/// XmlWriterで要素を書き込みます。
		/// 書き込む値が空の場合は書き込まれません。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		public static void WriteElement(XmlWriter writer, string name, string value) {
			WriteElement(writer, name, value, false);
		}

		/// <summary>
		/// XmlWriterで要素を書き込みます。
		/// 書き込む値が空の場合はalwaysAppendの値によって書き込まれます。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">書き込む値が基本値の場合と空の場合、とりあえず書き込む状態にします。</param>
		public static void WriteElement(XmlWriter writer, string name, string value, bool alwaysAppend) {
			// 値が空の文字列の場合は出力しない。（alwaysAppendがfalseの場合）
			if ((value != null && value.Length > 0) || alwaysAppend)
				writer.WriteElementString(name, value);
		}

		/// <summary>
		/// XmlWriterで要素を書き込みます。
		/// 書き込む値が基本値の場合（byte型の0）は書き込まれません。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		public static void WriteElement(XmlWriter writer, string name, byte value) {
			WriteElement(writer, name, value, false);
		}

		/// <summary>
		/// XmlWriterで要素を書き込みます。
		/// 書き込む値が基本値の場合（byte型の0）はalwaysAppendの値によって書き込まれます。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">書き込む値が基本値の場合と空の場合、とりあえず書き込む状態にします。</param>
		public static void WriteElement(XmlWriter writer, string name, byte value, bool alwaysAppend) {
			// 値が基本値（byte型の0）の場合は出力しない。（alwaysAppendがfalseの場合）
			if (value != 0 || alwaysAppend)
				writer.WriteElementString(name, value.ToString());
		}

		/// <summary>
		/// XmlWriterで要素を書き込みます。
		/// 書き込む値が基本値の場合（short型の0）は書き込まれません。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		public static void WriteElement(XmlWriter writer, string name, short value) {
			WriteElement(writer, name, value, false);
		}

		/// <summary>
		/// XmlWriterで要素を書き込みます。
		/// 書き込む値が基本値の場合（short型の0）はalwaysAppendの値によって書き込まれます。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">書き込む値が基本値の場合と空の場合、とりあえず書き込む状態にします。</param>
		public static void WriteElement(XmlWriter writer, string name, short value, bool alwaysAppend) {
			// 値が基本値（short型の0）の場合は出力しない。（alwaysAppendがfalseの場合）
			if (value != 0 || alwaysAppend)
				writer.WriteElementString(name, value.ToString());
		}

		/// <summary>
		/// XmlWriterで要素を書き込みます。
		/// 書き込む値が基本値の場合（int型の0）は書き込まれません。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		public static void WriteElement(XmlWriter writer, string name, int value) {
			WriteElement(writer, name, value, false);
		}

		/// <summary>
		/// XmlWriterで要素を書き込みます。
		/// 書き込む値が基本値の場合（int型の0）はalwaysAppendの値によって書き込まれます。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">書き込む値が基本値の場合と空の場合、とりあえず書き込む状態にします。</param>
		public static void WriteElement(XmlWriter writer, string name, int value, bool alwaysAppend) {
			// 値が基本値（int型の0）の場合は出力しない。（alwaysAppendがfalseの場合）
			if (value != 0 || alwaysAppend)
				writer.WriteElementString(name, value.ToString());
		}

		/// <summary>
		/// XmlWriterで要素を書き込みます。
		/// 書き込む値が基本値の場合（single型の0）は書き込まれません。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		public static void WriteElement(XmlWriter writer, string name, float value) {
			WriteElement(writer, name, value, false);
		}

		/// <summary>
		/// XmlWriterで要素を書き込みます。
		/// 書き込む値が基本値の場合（single型の0）はalwaysAppendの値によって書き込まれます。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">書き込む値が基本値の場合と空の場合、とりあえず書き込む状態にします。</param>
		public static void WriteElement(XmlWriter writer, string name, float value, bool alwaysAppend) {
			// 値が基本値（single型の0）の場合は出力しない。（alwaysAppendがfalseの場合）
			if (value != 0 || alwaysAppend)
				writer.WriteElementString(name, value.ToString());
		}

		/// <summary>
		/// XmlWriterで要素を書き込みます。
		/// 書き込む値が基本値の場合（double型の0）は書き込まれません。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		public static void WriteElement(XmlWriter writer, string name, double value) {
			WriteElement(writer, name, value, false);
		}

		/// <summary>
		/// XmlWriterで要素を書き込みます。
		/// 書き込む値が基本値の場合（double型の0）はalwaysAppendの値によって書き込まれます。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">書き込む値が基本値の場合と空の場合、とりあえず書き込む状態にします。</param>
		public static void WriteElement(XmlWriter writer, string name, double value, bool alwaysAppend) {
			// 値が基本値（double型の0）の場合は出力しない。（alwaysAppendがfalseの場合）
			if (value != 0 || alwaysAppend)
				writer.WriteElementString(name, value.ToString());
		}

		/// <summary>
		/// XmlWriterで要素を書き込みます。
		/// 書き込む値が基本値の場合（decimal型の0）は書き込まれません。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		public static void WriteElement(XmlWriter writer, string name, decimal value) {
			WriteElement(writer, name, value, false);
		}

		/// <summary>
		/// XmlWriterで要素を書き込みます。
		/// 書き込む値が基本値の場合（decimal型の0）はalwaysAppendの値によって書き込まれます。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">書き込む値が基本値の場合と空の場合、とりあえず書き込む状態にします。</param>
		public static void WriteElement(XmlWriter writer, string name, decimal value, bool alwaysAppend) {
			// 値が基本値（decimal型の0）の場合は出力しない。（alwaysAppendがfalseの場合）
			if (value != (decimal)0 || alwaysAppend)
				writer.WriteElementString(name, value.ToString());
		}

		/// <summary>
		/// XmlWriterで要素を書き込みます。
		/// 書き込む値が基本値の場合（bool型のfalse）は書き込まれません。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		public static void WriteElement(XmlWriter writer, string name, bool value) {
			WriteElement(writer, name, value, false);
		}

		/// <summary>
		/// XmlWriterで要素を書き込みます。
		/// 書き込む値が基本値の場合（bool型のfalse）はalwaysAppendの値によって書き込まれます。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">書き込む値が基本値の場合と空の場合、とりあえず書き込む状態にします。</param>
		public static void WriteElement(XmlWriter writer, string name, bool value, bool alwaysAppend) {
			// 値が基本値（bool型のfalse）の場合は出力しない。（alwaysAppendがfalseの場合）
			if (value || alwaysAppend)
				writer.WriteElementString(name, value.ToString());
		}

		/// <summary>
		/// XmlWriterで要素を書き込みます。
		/// 書き込む値が基本値の場合（DateTime型のMinValue）は書き込まれません。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		public static void WriteElement(XmlWriter writer, string name, DateTime value) {
			WriteElement(writer, name, value, false);
		}

		/// <summary>
		/// XmlWriterで要素を書き込みます。
		/// 書き込む値が基本値の場合（DateTime型のMinValue）はalwaysAppendの値によって書き込まれます。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">書き込む値が基本値の場合と空の場合、とりあえず書き込む状態にします。</param>
		public static void WriteElement(XmlWriter writer, string name, DateTime value, bool alwaysAppend) {
			// 値が基本値（DateTime型のMinValue）の場合は出力しない。（alwaysAppendがfalseの場合）
			if (value != DateTime.MinValue || alwaysAppend)
				writer.WriteElementString(name, value.ToString("yyyy/MM/dd HH:mm:ss"));
		}

		/// <summary>
		/// XmlWriterで要素を書き込みます。
		/// 書き込む値が基本値の場合（Color型のEmpty）は書き込まれません。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		public static void WriteElement(XmlWriter writer, string name, Color value) {
			WriteElement(writer, name, value, false);
		}

		/// <summary>
		/// XmlWriterで要素を書き込みます。
		/// 書き込む値が基本値の場合（Color型のEmpty）はalwaysAppendの値によって書き込まれます。
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">書き込む値が基本値の場合と空の場合、とりあえず書き込む状態にします。</param>
		public static void WriteElement(XmlWriter writer, string name, Color value, bool alwaysAppend) {
			// 値が基本値（Color型のEmpty）の場合は出力しない。（alwaysAppendがfalseの場合）
			if (value.ToArgb() != Color.Empty.ToArgb() || alwaysAppend) {
				// An empty element, rather than "0", is written for an ARGB of 0, so readers must
				// accept empty text for this case.
				string colorString = "";
				if (value.ToArgb() != 0)
					colorString = value.ToArgb().ToString();
				writer.WriteElementString(name, colorString);
			}
		}
		#endregion

		#region Element・Attribute追加
		/// <summary>
		/// 指定したエレメントに値の無い属性を追加します。
		/// </summary>
		/// <param name="element"></param>
		/// <param name="name"></param>
		/// <returns></returns>
		public static XmlAttribute AppendAttribute(XmlElement element, string name) {
			// The attribute is created from the element's own document so that it can be appended.
			// OwnerDocument is the document that created the element, even before the element is
			// attached to a tree.
			XmlAttribute att = element.OwnerDocument.CreateAttribute(name);
			// Attributes.Append replaces an existing attribute with the same name, so calling this
			// twice leaves a single attribute.
			element.Attributes.Append(att);
			return att;
		}

		/// <summary>
		/// 指定したエレメントに属性を追加します。
		/// 値が空か基本値の場合、追加しない。
		/// </summary>
		/// <param name="element"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <returns></returns>
		public static XmlAttribute AppendAttribute(XmlElement element, string name, string value) {
			return AppendAttribute(element, name, value, false);
		}

		/// <summary>
		/// 指定したエレメントに属性を追加します。
		/// 値が空か基本値の場合、alwaysAppendの設定によって追加するかどうかが決まる。
		/// </summary>
		/// <param name="element"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">値が空か基本値の場合も強制追加を行うかどうかの設定</param>
		/// <returns></returns>
		public static XmlAttribute AppendAttribute(XmlElement element, string name, string value, bool alwaysAppend) {
			XmlAttribute att = null;

			// Both null and "" count as empty. When alwaysAppend is set with a null value, the
			// attribute is still added.
			if ((value != null && value.Length > 0) || alwaysAppend) {
				att = AppendAttribute(element, name);
				att.Value = value;
			}

			return att;
		}

		/// <summary>
		/// 指定したエレメントに属性を追加します。
		/// 値が空か基本値の場合、追加しない。
		/// </summary>
		/// <param name="element"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <returns></returns>
		public static XmlAttribute AppendAttribute(XmlElement element, string name, byte value) {
			return AppendAttribute(element, name, value, false);
		}

		/// <summary>
		/// 指定したエレメントに属性を追加します。
		/// 値が空か基本値の場合、alwaysAppendの設定によって追加するかどうかが決まる。
		/// </summary>
		/// <param name="element"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">値が空か基本値の場合も強制追加を行うかどうかの設定</param>
		/// <returns></returns>
		public static XmlAttribute AppendAttribute(XmlElement element, string name, byte value, bool alwaysAppend) {
			XmlAttribute att = null;

			if (value != 0 || alwaysAppend) {
				att = AppendAttribute(element, name);
				att.Value = value.ToString();
			}

			return att;
		}

		/// <summary>
		/// 指定したエレメントに属性を追加します。
		/// 値が空か基本値の場合、追加しない。
		/// </summary>
		/// <param name="element"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <returns></returns>
		public static XmlAttribute AppendAttribute(XmlElement element, string name, short value) {
			return AppendAttribute(element, name, value, false);
		}

		/// <summary>
		/// 指定したエレメントに属性を追加します。
		/// 値が空か基本値の場合、alwaysAppendの設定によって追加するかどうかが決まる。
		/// </summary>
		/// <param name="element"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">値が空か基本値の場合も強制追加を行うかどうかの設定</param>
		/// <returns></returns>
		public static XmlAttribute AppendAttribute(XmlElement element, string name, short value, bool alwaysAppend) {
			XmlAttribute att = null;

			if (value != 0 || alwaysAppend) {
				att = AppendAttribute(element, name);
				att.Value = value.ToString();
			}

			return att;
		}

		/// <summary>
		/// 指定したエレメントに属性を追加します。
		/// 値が空か基本値の場合、追加しない。
		/// </summary>
		/// <param name="element"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <returns></returns>
		public static XmlAttribute AppendAttribute(XmlElement element, string name, int value) {
			return AppendAttribute(element, name, value, false);
		}

		/// <summary>
		/// 指定したエレメントに属性を追加します。
		/// 値が空か基本値の場合、alwaysAppendの設定によって追加するかどうかが決まる。
		/// </summary>
		/// <param name="element"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">値が空か基本値の場合も強制追加を行うかどうかの設定</param>
		/// <returns></returns>
		public static XmlAttribute AppendAttribute(XmlElement element, string name, int value, bool alwaysAppend) {
			XmlAttribute att = null;

			if (value != 0 || alwaysAppend) {
				att = AppendAttribute(element, name);
				att.Value = value.ToString();
			}

			return att;
		}

		/// <summary>
		/// 指定したエレメントに属性を追加します。
		/// 値が空か基本値の場合、追加しない。
		/// </summary>
		/// <param name="element"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <returns></returns>
		public static XmlAttribute AppendAttribute(XmlElement element, string name, float value) {
			return AppendAttribute(element, name, value, false);
		}

		/// <summary>
		/// 指定したエレメントに属性を追加します。
		/// 値が空か基本値の場合、alwaysAppendの設定によって追加するかどうかが決まる。
		/// </summary>
		/// <param name="element"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">値が空か基本値の場合も強制追加を行うかどうかの設定</param>
		/// <returns></returns>
		public static XmlAttribute AppendAttribute(XmlElement element, string name, float value, bool alwaysAppend) {
			XmlAttribute att = null;

			// Only exact 0 is skipped. Values like 0.0001 and NaN are written, and so is -0.0,
			// because it is not != 0. Formatting uses the current culture, so the decimal mark can
			// be ',' instead of '.'.
			if (value != 0 || alwaysAppend) {
				att = AppendAttribute(element, name);
				att.Value = value.ToString();
			}

			return att;
		}

		/// <summary>
		/// 指定したエレメントに属性を追加します。
		/// 値が空か基本値の場合、追加しない。
		/// </summary>
		/// <param name="element"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <returns></returns>
		public static XmlAttribute AppendAttribute(XmlElement element, string name, double value) {
			return AppendAttribute(element, name, value, false);
		}

		/// <summary>
		/// 指定したエレメントに属性を追加します。
		/// 値が空か基本値の場合、alwaysAppendの設定によって追加するかどうかが決まる。
		/// </summary>
		/// <param name="element"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">値が空か基本値の場合も強制追加を行うかどうかの設定</param>
		/// <returns></returns>
		public static XmlAttribute AppendAttribute(XmlElement element, string name, double value, bool alwaysAppend) {
			XmlAttribute att = null;

			if (value != 0 || alwaysAppend) {
				att = AppendAttribute(element, name);
				att.Value = value.ToString();
			}

			return att;
		}

		/// <summary>
		/// 指定したエレメントに属性を追加します。
		/// 値が空か基本値の場合、追加しない。
		/// </summary>
		/// <param name="element"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <returns></returns>
		public static XmlAttribute AppendAttribute(XmlElement element, string name, decimal value) {
			return AppendAttribute(element, name, value, false);
		}

		/// <summary>
		/// 指定したエレメントに属性を追加します。
		/// 値が空か基本値の場合、alwaysAppendの設定によって追加するかどうかが決まる。
		/// </summary>
		/// <param name="element"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">値が空か基本値の場合も強制追加を行うかどうかの設定</param>
		/// <returns></returns>
		public static XmlAttribute AppendAttribute(XmlElement element, string name, decimal value, bool alwaysAppend) {
			XmlAttribute att = null;

			// A decimal zero such as 0.00 also equals 0 and is skipped, even though its ToString
			// would give "0.00".
			if (value != (decimal)0 || alwaysAppend) {
				att = AppendAttribute(element, name);
				att.Value = value.ToString();
			}

			return att;
		}

		/// <summary>
		/// 指定したエレメントに属性を追加します。（値がtrueの場合のみ追加する。）
		/// 値が空か基本値の場合、追加しない。
		/// </summary>
		/// <param name="element"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <returns></returns>
		public static XmlAttribute AppendAttribute(XmlElement element, string name, bool value) {
			return AppendAttribute(element, name, value, false);
		}

		/// <summary>
		/// 指定したエレメントに属性を追加します。（値がtrueの場合のみ追加する。）
		/// 値が空か基本値の場合、alwaysAppendの設定によって追加するかどうかが決まる。
		/// </summary>
		/// <param name="element"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">値が空か基本値の場合も強制追加を行うかどうかの設定</param>
		/// <returns></returns>
		public static XmlAttribute AppendAttribute(XmlElement element, string name, bool value, bool alwaysAppend) {
			XmlAttribute att = null;

			// bool.ToString gives "True" or "False", so the stored text is capitalized. By default
			// only true is written, so a missing attribute stands for false.
			if (value || alwaysAppend) {
				att = AppendAttribute(element, name);
				att.Value = value.ToString();
			}

			return att;
		}

		/// <summary>
		/// 指定したエレメントに属性を追加します。
		/// 値が空か基本値の場合、追加しない。
		/// </summary>
		/// <param name="element"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <returns></returns>
		public static XmlAttribute AppendAttribute(XmlElement element, string name, DateTime value) {
			return AppendAttribute(element, name, value, false);
		}

		/// <summary>
		/// 指定したエレメントに属性を追加します。
		/// 値が空か基本値の場合、alwaysAppendの設定によって追加するかどうかが決まる。
		/// </summary>
		/// <param name="element"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">値が空か基本値の場合も強制追加を行うかどうかの設定</param>
		/// <returns></returns>
		public static XmlAttribute AppendAttribute(XmlElement element, string name, DateTime value, bool alwaysAppend) {
			XmlAttribute att = null;

			// DateTime.MinValue is the default and is skipped. new DateTime() equals MinValue,
			// which matches the read default.
			if (value != DateTime.MinValue || alwaysAppend) {
				att = AppendAttribute(element, name);
				// スラッシュ区切りが必要である。
				att.Value = value.ToString("yyyy/MM/dd HH:mm:ss");
			}

			return att;
		}

		/// <summary>
		/// 指定したエレメントに属性を追加します。
		/// 値が空か基本値の場合、追加しない。
		/// </summary>
		/// <param name="element"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <returns></returns>
		public static XmlAttribute AppendAttribute(XmlElement element, string name, Color value) {
			return AppendAttribute(element, name, value, false);
		}

		/// <summary>
		/// 指定したエレメントに属性を追加します。
		/// 値が空か基本値の場合、alwaysAppendの設定によって追加するかどうかが決まる。
		/// </summary>
		/// <param name="element"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">値が空か基本値の場合も強制追加を行うかどうかの設定</param>
		/// <returns></returns>
		public static XmlAttribute AppendAttribute(XmlElement element, string name, Color value, bool alwaysAppend) {
			XmlAttribute att = null;

			// Color.Empty.ToArgb() is 0, so any color whose ARGB is 0 (for example transparent
			// black) is skipped like Color.Empty unless alwaysAppend is set. Named and known
			// colors are compared by their ARGB only, so the name is not kept.
			if (value.ToArgb() != Color.Empty.ToArgb() || alwaysAppend) {
				att = AppendAttribute(element, name);
				// When alwaysAppend forces an ARGB-0 color, the attribute is written with an empty
				// value, not "0". Example: Color.Red is stored as "-65536" (0xFFFF0000 as a signed
				// int).
				string colorString = "";
				if (value.ToArgb() != 0)
					colorString = value.ToArgb().ToString();
				att.Value = colorString;
			}

			return att;
		}

		/// <summary>
		/// 子のエレメントが属性か子ノードを含んでいるかどうか判定し、含んでいるなら親のエレメントに追加する。
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="child"></param>
		public static void AppendElementIsChild(XmlElement parent, XmlElement child) {
			// A child with neither attributes nor child nodes is not attached. Callers can
			// therefore build a child, fill it conditionally, and drop it when the Append
			// overloads skipped every value.
			if (child.Attributes.Count != 0 || child.ChildNodes.Count != 0)
				parent.AppendChild(child);
		}

		/// <summary>
		/// 指定した親エレメントに子エレメントを追加します。
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <returns></returns>
		public static XmlElement AppendElement(XmlElement parent, string name) {
			XmlElement element = parent.OwnerDocument.CreateElement(name);
			// The new element is always appended as the last child, so the order of calls decides
			// the order in the file.
			parent.AppendChild(element);
			return element;
		}

		/// <summary>
		/// 指定した親エレメントに子エレメントを追加します（値が空か基本値の場合は追加しない）。
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <returns></returns>
		public static XmlElement AppendElement(XmlElement parent, string name, string value) {
			return AppendElement(parent, name, value, false);
		}

		/// <summary>
		/// 指定した親エレメントに子エレメントを追加します。
		/// 値が空か基本値の場合、alwaysAppendの設定によって追加するかどうかが決まる。
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend"></param>
		/// <returns></returns>
		public static XmlElement AppendElement(XmlElement parent, string name, string value, bool alwaysAppend) {
			XmlElement element = null;

			// null and "" are both skipped unless alwaysAppend is set, matching the attribute and
			// writer overloads.
			if ((value != null && value.Length > 0) || alwaysAppend) {
				element = AppendElement(parent, name);
				// A forced null value sets InnerText to null, which leaves the new element without
				// text.
				element.InnerText = value;
			}

			return element;
		}

		/// <summary>
		/// 指定した親エレメントに子エレメントを追加します（値が空か基本値の場合は追加しない）。
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <returns></returns>
		public static XmlElement AppendElement(XmlElement parent, string name, byte value) {
			return AppendElement(parent, name, value, false);
		}

		/// <summary>
		/// 指定した親エレメントに子エレメントを追加します。
		/// 値が空か基本値の場合、alwaysAppendの設定によって追加するかどうかが決まる。
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend"></param>
		/// <returns></returns>
		public static XmlElement AppendElement(XmlElement parent, string name, byte value, bool alwaysAppend) {
			XmlElement element = null;

			if (value != 0 || alwaysAppend) {
				element = AppendElement(parent, name);
				element.InnerText = value.ToString();
			}

			return element;
		}

		/// <summary>
		/// 指定した親エレメントに子エレメントを追加します（値が空か基本値の場合は追加しない）。
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <returns></returns>
		public static XmlElement AppendElement(XmlElement parent, string name, short value) {
			return AppendElement(parent, name, value, false);
		}

		/// <summary>
		/// 指定した親エレメントに子エレメントを追加します。
		/// 値が空か基本値の場合、alwaysAppendの設定によって追加するかどうかが決まる。
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend"></param>
		/// <returns></returns>
		public static XmlElement AppendElement(XmlElement parent, string name, short value, bool alwaysAppend) {
			XmlElement element = null;

			if (value != 0 || alwaysAppend) {
				element = AppendElement(parent, name);
				element.InnerText = value.ToString();
			}

			return element;
		}

		/// <summary>
		/// 指定した親エレメントに子エレメントを追加します（値が空か基本値の場合は追加しない）。
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <returns></returns>
		public static XmlElement AppendElement(XmlElement parent, string name, int value) {
			return AppendElement(parent, name, value, false);
		}

		/// <summary>
		/// 指定した親エレメントに子エレメントを追加します。
		/// 値が空か基本値の場合、alwaysAppendの設定によって追加するかどうかが決まる。
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend"></param>
		/// <returns></returns>
		public static XmlElement AppendElement(XmlElement parent, string name, int value, bool alwaysAppend) {
			XmlElement element = null;

			if (value != 0 || alwaysAppend) {
				element = AppendElement(parent, name);
				element.InnerText = value.ToString();
			}

			return element;
		}

		/// <summary>
		/// 指定した親エレメントに子エレメントを追加します（値が空か基本値の場合は追加しない）。
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <returns></returns>
		public static XmlElement AppendElement(XmlElement parent, string name, float value) {
			return AppendElement(parent, name, value, false);
		}

		/// <summary>
		/// 指定した親エレメントに子エレメントを追加します。
		/// 値が空か基本値の場合、alwaysAppendの設定によって追加するかどうかが決まる。
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend"></param>
		/// <returns></returns>
		public static XmlElement AppendElement(XmlElement parent, string name, float value, bool alwaysAppend) {
			XmlElement element = null;

			if (value != 0 || alwaysAppend) {
				element = AppendElement(parent, name);
				element.InnerText = value.ToString();
			}

			return element;
		}

		/// <summary>
		/// 指定した親エレメントに子エレメントを追加します（値が空か基本値の場合は追加しない）。
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <returns></returns>
		public static XmlElement AppendElement(XmlElement parent, string name, double value) {
			return AppendElement(parent, name, value, false);
		}

		/// <summary>
		/// 指定した親エレメントに子エレメントを追加します。
		/// 値が空か基本値の場合、alwaysAppendの設定によって追加するかどうかが決まる。
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend"></param>
		/// <returns></returns>
		public static XmlElement AppendElement(XmlElement parent, string name, double value, bool alwaysAppend) {
			XmlElement element = null;

			if (value != 0 || alwaysAppend) {
				element = AppendElement(parent, name);
				element.InnerText = value.ToString();
			}

			return element;
		}

		/// <summary>
		/// 指定した親エレメントに子エレメントを追加します（値が空か基本値の場合は追加しない）。
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <returns></returns>
		public static XmlElement AppendElement(XmlElement parent, string name, decimal value) {
			return AppendElement(parent, name, value, false);
		}

		/// <summary>
		/// 指定した親エレメントに子エレメントを追加します。
		/// 値が空か基本値の場合、alwaysAppendの設定によって追加するかどうかが決まる。
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend"></param>
		/// <returns></returns>
		public static XmlElement AppendElement(XmlElement parent, string name, decimal value, bool alwaysAppend) {
			XmlElement element = null;

			if (value != (decimal)0 || alwaysAppend) {
				element = AppendElement(parent, name);
				element.InnerText = value.ToString();
			}

			return element;
		}

		/// <summary>
		/// 指定した親エレメントに子エレメントを追加します（値がtrueの場合のみ追加する。）
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <returns></returns>
		public static XmlElement AppendElement(XmlElement parent, string name, bool value) {
			return AppendElement(parent, name, value, false);
		}

		/// <summary>
		/// 指定した親エレメントに子エレメントを追加します。
		/// 値がfalseの場合、alwaysAppendの設定によって追加するかどうかが決まる。
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend"></param>
		/// <returns></returns>
		public static XmlElement AppendElement(XmlElement parent, string name, bool value, bool alwaysAppend) {
			XmlElement element = null;

			if (value || alwaysAppend) {
				element = AppendElement(parent, name);
				element.InnerText = value.ToString();
			}

			return element;
		}

		/// <summary>
		/// 指定した親エレメントに子エレメントを追加します（値が空か基本値の場合は追加しない）。
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <returns></returns>
		public static XmlElement AppendElement(XmlElement parent, string name, DateTime value) {
			return AppendElement(parent, name, value, false);
		}

		/// <summary>
		/// 指定した親エレメントに子エレメントを追加します。
		/// 値が空か基本値の場合、alwaysAppendの設定によって追加するかどうかが決まる。
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend"></param>
		/// <returns></returns>
		public static XmlElement AppendElement(XmlElement parent, string name, DateTime value, bool alwaysAppend) {
			XmlElement element = null;

			if (value != DateTime.MinValue || alwaysAppend) {
				element = AppendElement(parent, name);
				// スラッシュ区切りが必要である。
				element.InnerText = value.ToString("yyyy/MM/dd HH:mm:ss");
			}

			return element;
		}

		/// <summary>
		/// 指定した親エレメントに子エレメントを追加します（値が空か基本値の場合は追加しない）。
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <returns></returns>
		public static XmlElement AppendElement(XmlElement parent, string name, Color value) {
			return AppendElement(parent, name, value, false);
		}

		/// <summary>
		/// 指定した親エレメントに子エレメントを追加します。
		/// 値が空か基本値の場合、alwaysAppendの設定によって追加するかどうかが決まる。
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend"></param>
		/// <returns></returns>
		public static XmlElement AppendElement(XmlElement parent, string name, Color value, bool alwaysAppend) {
			XmlElement element = null;

			// Unlike the attribute and writer variants, a forced ARGB-0 color is stored here as
			// the text "0", not as an empty string. Readers that go through ConvertValue.ToColor
			// get that text as is.
			if (value.ToArgb() != Color.Empty.ToArgb() || alwaysAppend) {
				element = AppendElement(parent, name);
				element.InnerText = value.ToArgb().ToString();
			}

			return element;
		}

		/// <summary>
		/// 指定したエレメントにImage型のデータを書き込む。
		/// （値がnullの場合は書き込まない。）
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		public static XmlElement AppendElement(XmlElement parent, string name, Image value) {
			return AppendElement(parent, name, value, false);
		}

		/// <summary>
		/// 指定したエレメントにImage型のデータを書き込む。
		/// （条件が揃わない場合でもalwaysAppendがtrueなら、強制的に書き込む。）
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="name"></param>
		/// <param name="value"></param>
		/// <param name="alwaysAppend">値が空か基本値の場合も強制追加を行うかどうかの設定</param>
		public static XmlElement AppendElement(XmlElement parent, string name, Image value, bool alwaysAppend) {
			XmlElement element = null;

			// With alwaysAppend and a null image, an empty element is written.
			if (value != null || alwaysAppend) {
				element = AppendElement(parent, name);
				// The image is stored as the hex text of its encoded bytes, which can be large for
				// big images.
				element.InnerText = (value != null) ? ImageToXmlText(value) : "";
			}

			return element;
		}
		#endregion
	}
}
