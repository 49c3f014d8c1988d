/*
 * Keeps a settings tree in an XmlDocument loaded from one file, and lets callers read, add, change
 * and delete values in it by key paths separated with backslashes. The constructor loads the file
 * through Load, then hooks the document's node events so that any edit clears the _seved flag.
 * Save writes back only when that flag is clear, the instance is writable and a path was given.
 * Every public accessor first resolves the key path with GetKey, and the writers fall back to
 * CreateKey; then it works on a child of that key, either by element name or by position among all
 * child nodes. Typed int and bool overloads convert to and from the string overloads, and the
 * getters return the caller's default when the document, key, child or attribute is absent.
 */
using System;
using System.Xml;
using System.Windows.Forms;

namespace Belsara.Utilitys
{
    /// <summary>
    /// Owns _xmlDocument for its lifetime. After Dispose the document and root references are
    /// dropped, so later getters return their defaults and setters do nothing.
    /// </summary>
    public class ConfigFile : IDisposable
    {
        // XMLElement区切りデフォルト文字列
        public static readonly string KeySeparator = @"\";

        // ファイル/設定
        protected bool _disposed = false;
        /// <summary>
        /// When true, a file that fails to load is not replaced by an empty document, and Save
        /// never writes.
        /// </summary>
        protected bool _readOnly = false;
        /// <summary>
        /// Stays null when no path was given, or when loading failed in read-only mode.
        /// </summary>
        protected XmlDocument _xmlDocument = null;
        /// <summary>
        /// Every key path starts here. Load sets it only together with _xmlDocument, so the
        /// accessors use a null root as the common guard for "no settings available".
        /// </summary>
        protected XmlElement _xmlRoot = null;

        // ファイル情報
        protected string _folderPath = "";
        /// <summary>
        /// _folderPath, _fileName and _filePath are set once in the constructor and never updated.
        /// For a bare name such as settings.xml the folder is an empty string.
        /// </summary>
        protected string _fileName = "";
        protected string _filePath = "";
        /// <summary>
        /// Clean flag: true right after Load or a successful Save, and set false by any node
        /// changed, inserted or removed event.
        /// </summary>
        protected bool _seved = true;

        /// <summary>
        /// コンストラクタ
        /// </summary>
        /// <param name="filePath">設定ファイルのフルパス（指定しない場合は読み込まない）</param>
        /// <param name="readOnly">読み込みのみの場合は'true'を指定する</param>
        public ConfigFile(string filePath, bool readOnly)
        {
            _readOnly = readOnly;

            // 初期パス
            if (filePath != null && filePath.Length > 0)
            {
                // With a null or empty path nothing is loaded and no handlers are attached. The
                // result is an empty instance whose getters return defaults and whose setters and
                // Save do nothing.
                _filePath = filePath;

                // file info
                _folderPath = System.IO.Path.GetDirectoryName(filePath);
                _fileName = System.IO.Path.GetFileName(filePath);

                // file read
                Load();

                // 書き込みフラグ初期化
                if (_xmlDocument != null)
                {
                    // Handlers are attached only after Load, so building the fallback empty
                    // document does not mark it dirty. A brand-new file is therefore written only
                    // after some value has been set and Save is called.
                    _xmlDocument.NodeChanged += xmlDocument_NodeChanged;
                    _xmlDocument.NodeInserted += xmlDocument_NodeInserted;
                    _xmlDocument.NodeRemoved += xmlDocument_NodeRemoved;
                }
            }
        }

        /// <summary>
        /// Resourceの破棄
        /// </summary>
        public void Dispose()
        {
            this.Dispose(true);
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Resourceの破棄
        /// </summary>
        /// <param name="disposing"></param>
        protected virtual void Dispose(bool disposing)
        {
            // Runs once; a second call finds _disposed set and does nothing. Clearing both
            // references makes later calls behave like an instance that never loaded a file.
            if(!this._disposed)
            {
                this._xmlDocument = null;
                this._xmlRoot = null;

                _disposed = true;
            }
        }

        /// <summary>
        /// 設定をファイルから読み込む
        /// </summary>
        protected void Load()
        {
            // Without a path there is nothing to read, and the fields keep their previous values.
            if (_filePath.Length > 0)
            {
                // A null result from XmlTools.LoadXml is treated as "no usable file".
                _xmlDocument = XmlTools.LoadXml(_filePath);
                if (_xmlDocument == null)
                {
                    // Writable instances start over with an empty configuration root so that
                    // setters have somewhere to write. Read-only ones keep both fields null.
                    if (_readOnly == false)
                    {
                        _xmlDocument = XmlTools.CreateXmlDocument();
                        _xmlRoot = _xmlDocument.CreateElement("configuration");
                        _xmlDocument.AppendChild(_xmlRoot);
                    }
                }
                else
                {
                    _xmlRoot = _xmlDocument.DocumentElement;
                }

                // A freshly loaded or freshly created document counts as saved.
                _seved = true;
            }
        }

        /// <summary>
        /// 設定をファイルへ保存する
        /// </summary>
        public void Save()
        {
            // All three conditions must hold, so an unchanged document is never rewritten.
            if (_readOnly == false && _filePath.Length > 0 && _seved == false)
            {
                // The flag is cleared only when XmlTools.SaveXml reports success. A failed write
                // leaves the document dirty, so the next Save tries again.
                if(XmlTools.SaveXml(_xmlDocument, _filePath, true) == true)
                {
                    _seved = true;
                }
            }
        }

        /// <summary>
        /// フォルダパス
        /// </summary>
        public string FolderPath
        {
            get
            {
                return _folderPath;
            }
        }

        /// <summary>
        /// ファイル名
        /// </summary>
        public string FileName
        {
            get
            {
                return _fileName;
            }
        }

        /// <summary>
        /// ファイルパス
        /// </summary>
        public string FilePath
        {
            get
            {
                return _filePath;
            }
        }

        /// <summary>
        /// XML項目の名前の配列を取得する
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <returns>名前配列</returns>
        protected string[] GetKeyNames(string keyName)
        {
            // Splits on the backslash and drops empty pieces. Both "a\b" and "\a\\b\" give [a, b],
            // and a name made only of separators gives an empty array.
            return keyName.Split(new string[] { KeySeparator }, StringSplitOptions.RemoveEmptyEntries);
        }

        /// <summary>
        /// 親要素から指定した名称のXML要素を取得する
        /// </summary>
        /// <param name="parentElement">親要素</param>
        /// <param name="keyName">指定要素の名称</param>
        /// <returns>要素見つからない場合は'null'</returns>
        protected XmlElement GetKey(XmlElement parentElement, string keyName)
        {
            XmlElement element = null;

            // Walks one level per path segment, taking the first child element with that name at
            // each step (the XmlElement string indexer); a missing segment ends the walk with
            // null. Example: under configuration/Window/Size, "Window\Size" returns Size and
            // "Window\Pos" returns null. A name made only of separators yields no segments, so the
            // parent itself comes back.
            if (parentElement != null && keyName != null && keyName.Length > 0)
            {
                element = parentElement;

                string[] keyNames = GetKeyNames(keyName);

                foreach (string key in keyNames)
                {
                    if (XmlTools.ContainsChildElement(element, key) == true)
                    {
                        element = element[key];
                    }
                    else
                    {
                        element = null;
                        break;
                    }
                }
            }

            return element;
        }

        /// <summary>
        /// 親要素から指定した名称のXML要素を作成する
        /// </summary>
        /// <param name="parentElement">親要素</param>
        /// <param name="keyName">指定要素の名称</param>
        /// <returns>要素</returns>
        protected XmlElement CreateKey(XmlElement parentElement, string keyName)
        {
            XmlElement createElement = null;

            // Reuses existing segments and creates only the missing ones, so calling it for a path
            // that already exists adds nothing. For "A\B" where A exists but B does not, one
            // element B is appended under A and returned. Returns null when keyName is null or
            // empty, or has no segments.
            if (keyName != null && keyName.Length > 0)
            {
                XmlElement element = parentElement;

                string[] keyNames = GetKeyNames(keyName);

                foreach (string key in keyNames)
                {
                    if (XmlTools.ContainsChildElement(element, key) == false)
                    {
                        // Created through _xmlDocument so that the node belongs to the same
                        // document as its parent, which AppendChild requires.
                        createElement = _xmlDocument.CreateElement(key);
                        element.AppendChild(createElement);
                    }
                    else
                    {
                        createElement = element[key];
                    }

                    element = createElement;
                }
            }

            return createElement;
        }

        /// <summary>
        /// 指定した項目が存在するかどうか
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <returns>結果</returns>
        public bool ContainKey(string keyName)
        {
            bool result = false;

            // With no document loaded, GetKey receives a null root and returns null, so the answer
            // is false.
            XmlElement element = GetKey(_xmlRoot, keyName);
            if (element != null)
            {
                result = true;
            }

            return result;
        }

        /// <summary>
        /// 指定した項目内に指定した名前の要素が存在するかどうか
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <returns>結果</returns>
        public bool ContainValueName(string keyName, string valueName)
        {
            bool result = false;

            XmlElement element = GetKey(_xmlRoot, keyName);
            // Only direct children of the key are checked, and valueName is matched as a single
            // element name.
            if (element != null && XmlTools.ContainsChildElement(element, valueName) == true)
            {
                result = true;
            }

            return result;
        }

        /// <summary>
        /// 指定した項目内に指定した値が存在するかどうか
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <returns>結果</returns>
        public bool ContainValue(string keyName, string valueName, string value)
        {
            bool result = false;

            XmlElement element = GetKey(_xmlRoot, keyName);
            // Exact, case-sensitive comparison against the first child named valueName. That
            // child's InnerText joins the text of all its descendants.
            if (element != null
                && XmlTools.ContainsChildElement(element, valueName) == true
                && element[valueName].InnerText == value)
            {
                result = true;
            }

            return result;
        }

        /// <summary>
        /// 指定した項目内に指定したアトリビュートが存在するかどうか
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <returns>結果</returns>
        public bool ContainAttr(string keyName, string valueName, string attrName)
        {
            bool result = false;

            XmlElement element = GetKey(_xmlRoot, keyName);
            // Only the first child named valueName is checked for the attribute.
            if (element != null
                && XmlTools.ContainsChildElement(element, valueName) == true
                && XmlTools.ContainsAttribute(element[valueName], attrName) == true)
            {
                result = true;
            }

            return result;
        }

        /// <summary>
        /// 指定した項目を削除する
        /// </summary>
        /// <param name="keyName">項目名</param>
        public void DeleteKey(string keyName)
        {
            if (_xmlRoot != null)
            {
                // Removes the key element together with its whole subtree.
                XmlNode target = GetKey(_xmlRoot, keyName);
                if (target != null && target.ParentNode != null)
                {
                    target.ParentNode.RemoveChild(target);
                }
            }
        }

        /// <summary>
        /// 指定した項目内の値数を取得する
        /// </summary>
        /// <param name="keyName">項目名</param>
        public int GetValueCount(string keyName)
        {
            // Zero for a missing key, the same as for an existing key with no children.
            int result = 0;

            if (_xmlRoot != null)
            {
                XmlElement target = GetKey(_xmlRoot, keyName);
                if (target != null)
                {
                    // Counts every child node, including comments and text, to match the
                    // index-based methods.
                    result = target.ChildNodes.Count;
                }
            }

            return result;
        }

        /// <summary>
        /// 指定した項目内の値を削除する
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueName">名前</param>
        public void DeleteValue(string keyName, string valueName)
        {
            // Removes only the first child named valueName. Later duplicates added by AddValue
            // stay and become reachable by name in turn.
            if (ContainValueName(keyName, valueName) == true)
            {
                XmlNode target = GetKey(_xmlRoot, keyName);
                target.RemoveChild(target[valueName]);
            }
        }

        /// <summary>
        /// 指定した項目内の値を削除する
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueIndex">値のインデックス</param>
        public void DeleteValue(string keyName, int valueIndex)
        {
            if (_xmlRoot != null)
            {
                XmlElement target = GetKey(_xmlRoot, keyName);
                // The index counts all child nodes, as GetValueCount does, so a text or comment
                // node can also be removed this way. Out-of-range indexes are ignored.
                if (target != null && valueIndex >= 0 && valueIndex < target.ChildNodes.Count)
                {
                    target.RemoveChild(target.ChildNodes[valueIndex]);
                }
            }
        }

        /// <summary>
        /// 指定した項目内の指定した名前の値を取得する
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueName">値の名前</param>
        /// <param name="defaultValue">デフォルト値</param>
        /// <returns></returns>
        public string GetValue(string keyName, string valueName, string defaultValue)
        {
            // The default comes back when the document, key or child is absent. An existing but
            // empty child returns an empty string, not the default.
            string result = defaultValue;

            if (_xmlRoot != null)
            {
                XmlElement element = GetKey(_xmlRoot, keyName);
                if (element != null && XmlTools.ContainsChildElement(element, valueName) == true)
                {
                    result = element[valueName].InnerText;
                }
            }

            return result;
        }

        /// <summary>
        /// 指定した項目内の指定したインデックスの値を取得する
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueIndex">値のインデックス</param>
        /// <param name="defaultValue">デフォルト値</param>
        /// <returns></returns>
        public string GetValue(string keyName, int valueIndex, string defaultValue)
        {
            string result = defaultValue;

            if (_xmlRoot != null)
            {
                XmlElement element = GetKey(_xmlRoot, keyName);
                if (element != null && valueIndex >= 0 && valueIndex < element.ChildNodes.Count)
                {
                    // The index runs over all child nodes; for a text or comment node, InnerText
                    // is that node's own text.
                    result = element.ChildNodes[valueIndex].InnerText;
                }
            }

            return result;
        }

        /// <summary>
        /// 指定した項目内の指定した名前の値を取得する
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueName">値の名前</param>
        /// <param name="defaultValue">デフォルト値</param>
        /// <returns></returns>
        public int GetValue(string keyName, string valueName, int defaultValue)
        {
            int result = defaultValue;

            // The default is turned into text so that a missing value parses back to it: a default
            // of 5 with no stored value gives "5", then 5. TryParse writes its out argument even
            // on failure, so stored text such as "abc" yields 0, not the default.
            int.TryParse(GetValue(keyName, valueName, defaultValue.ToString()), out result);

            return result;
        }

        /// <summary>
        /// 指定した項目内の指定したインデックスの値を取得する
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueIndex">値のインデックス</param>
        /// <param name="defaultValue">デフォルト値</param>
        /// <returns></returns>
        public int GetValue(string keyName, int valueIndex, int defaultValue)
        {
            int result = defaultValue;

            // Same round trip as the named overload, with the child chosen by position.
            int.TryParse(GetValue(keyName, valueIndex, defaultValue.ToString()), out result);

            return result;
        }

        /// <summary>
        /// 指定した項目内の指定した名前の値を取得する
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueName">値の名前</param>
        /// <param name="defaultValue">デフォルト値</param>
        /// <returns></returns>
        public bool GetValue(string keyName, string valueName, bool defaultValue)
        {
            bool result = defaultValue;

            // bool.ToString gives "True" or "False", which bool.TryParse reads back without regard
            // to case. Other stored text such as "1" or "yes" yields false.
            bool.TryParse(GetValue(keyName, valueName, defaultValue.ToString()), out result);

            return result;
        }

        /// <summary>
        /// 指定した項目内の指定したインデックスの値を取得する
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueIndex">値のインデックス</param>
        /// <param name="defaultValue">デフォルト値</param>
        /// <returns></returns>
        public bool GetValue(string keyName, int valueIndex, bool defaultValue)
        {
            bool result = defaultValue;

            // Same round trip as the named bool overload, with the child chosen by position.
            bool.TryParse(GetValue(keyName, valueIndex, defaultValue.ToString()), out result);

            return result;
        }

        /// <summary>
        /// 指定した項目内の指定した名前の値を取得する
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueName">値の名前</param>
        /// <returns></returns>
        public string GetAttr(string keyName, string valueName, string attrName, string defaultAttr)
        {
            string result = defaultAttr;

            if (_xmlRoot != null)
            {
                XmlElement element = GetKey(_xmlRoot, keyName);
                if (element != null
                    && XmlTools.ContainsChildElement(element, valueName) == true
                    && XmlTools.ContainsAttribute(element[valueName], attrName) == true)
                {
                    // The value comes from the first child named valueName, even when later
                    // children share that name.
                    result = element[valueName].Attributes[attrName].Value;
                }
            }

            return result;
        }

        /// <summary>
        /// 指定した項目内の指定したインデックスの値を取得する
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueIndex">値のインデックス</param>
        /// <param name="attrName">属性名</param>
        /// <returns></returns>
        public string GetAttr(string keyName, int valueIndex, string attrName, string defaultAttr)
        {
            string result = defaultAttr;

            if (_xmlRoot != null)
            {
                XmlElement element = GetKey(_xmlRoot, keyName);
                if (element != null && valueIndex >= 0 && valueIndex < element.ChildNodes.Count)
                {
                    // The cast expects the node at valueIndex to be an element. A text or comment
                    // node at that position makes it throw InvalidCastException.
                    XmlElement attrElement = (XmlElement)element.ChildNodes[valueIndex];
                    if (XmlTools.ContainsAttribute(attrElement, attrName) == true)
                    {
                        result = attrElement.Attributes[attrName].Value;
                    }
                }
            }

            return result;
        }

        /// <summary>
        /// 指定した項目内の指定した名前の値を取得する
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueName">値の名前</param>
        /// <returns></returns>
        public int GetAttr(string keyName, string valueName, string attrName, int defaultAttr)
        {
            int result = defaultAttr;

            // A missing attribute returns the default through the string round trip, while
            // unparsable attribute text yields 0.
            int.TryParse(GetAttr(keyName, valueName, attrName, defaultAttr.ToString()), out result);

            return result;
        }

        /// <summary>
        /// 指定した項目内の指定したインデックスの値を取得する
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueIndex">値のインデックス</param>
        /// <param name="attrName">属性名</param>
        /// <returns></returns>
        public int GetAttr(string keyName, int valueIndex, string attrName, int defaultAttr)
        {
            int result = defaultAttr;

            int.TryParse(GetAttr(keyName, valueIndex, attrName, defaultAttr.ToString()), out result);

            return result;
        }

        /// <summary>
        /// 指定した項目内の指定した名前の値を取得する
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueName">値の名前</param>
        /// <returns></returns>
        public bool GetAttr(string keyName, string valueName, string attrName, bool defaultAttr)
        {
            bool result = defaultAttr;

            // A missing attribute gives the default. Text other than true or false, in any case,
            // gives false.
            bool.TryParse(GetAttr(keyName, valueName, attrName, defaultAttr.ToString()), out result);

            return result;
        }

        /// <summary>
        /// 指定した項目内の指定したインデックスの値を取得する
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueIndex">値のインデックス</param>
        /// <param name="attrName">属性名</param>
        /// <returns></returns>
        public bool GetAttr(string keyName, int valueIndex, string attrName, bool defaultAttr)
        {
            bool result = defaultAttr;

            bool.TryParse(GetAttr(keyName, valueIndex, attrName, defaultAttr.ToString()), out result);

            return result;
        }

        /// <summary>
        /// 指定した項目内に指定した名前で値を作成して追加する
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueName">名前</param>
        /// <param name="value">値</param>
        public void AddValue(string keyName, string valueName, string value)
        {
            if (_xmlRoot != null)
            {
                // Always appends a new child, even when one with the same name already exists, so
                // repeated calls build a list that can be read by index. The named getters see
                // only the first entry. The key path is created if it is missing.
                XmlElement element = GetKey(_xmlRoot, keyName);
                if (element == null)
                {
                    element = CreateKey(_xmlRoot, keyName);
                }

                XmlElement valueElement = _xmlDocument.CreateElement(valueName);
                valueElement.InnerText = value;
                element.AppendChild(valueElement);
            }
        }

        /// <summary>
        /// 指定した項目内に指定した名前で値を作成して追加する
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="value">値</param>
        public void AddValue(string keyName, string valueName, int value)
        {
            // The int is written with ToString, the same form that the int getters parse back.
            AddValue(keyName, valueName, value.ToString());
        }

        /// <summary>
        /// 指定した項目内に指定した名前で値を作成して追加する
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="value">値</param>
        public void AddValue(string keyName, string valueName, bool value)
        {
            // Stored as "True" or "False".
            AddValue(keyName, valueName, value.ToString());
        }

        /// <summary>
        /// 指定した項目内の指定した名前で値をセットする
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueName">値の名前</param>
        /// <param name="value">値</param>
        public void SetValue(string keyName, string valueName, string value)
        {
            if (_xmlRoot != null)
            {
                XmlElement element = GetKey(_xmlRoot, keyName);
                if (element == null)
                {
                    element = CreateKey(_xmlRoot, keyName);
                }

                // Updates the first child named valueName in place, or appends one if none exists,
                // so repeated calls leave a single value, unlike AddValue. Setting InnerText
                // replaces all of the child's existing content.
                XmlElement valueElement = GetKey(element, valueName);
                if(valueElement == null)
                {
                    valueElement = _xmlDocument.CreateElement(valueName);
                    valueElement.InnerText = value;
                    element.AppendChild(valueElement);
                }
                else
                {
                    valueElement.InnerText = value;
                }
            }
        }

        /// <summary>
        /// 指定した項目内の指定したインデックスの値をセットする
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueIndex">値のインデックス</param>
        /// <param name="value">値</param>
        public void SetValue(string keyName, int valueIndex, string value)
        {
            if (_xmlRoot != null)
            {
                XmlElement element = GetKey(_xmlRoot, keyName);
                if (element == null)
                {
                    element = CreateKey(_xmlRoot, keyName);
                }

                // The key path is created even when the index is out of range, and in that case
                // nothing else changes. An index never appends a new child.
                if (valueIndex >= 0 && valueIndex < element.ChildNodes.Count)
                {
                    // Writes the InnerText of whatever node sits at the index, element or not.
                    element.ChildNodes[valueIndex].InnerText = value;
                }
            }
        }

        /// <summary>
        /// 指定した項目内の指定した名前で値をセットする
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueName">値の名前</param>
        /// <param name="value">値</param>
        public void SetValue(string keyName, string valueName, int value)
        {
            SetValue(keyName, valueName, value.ToString());
        }

        /// <summary>
        /// 指定した項目内の指定したインデックスの値をセットする
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueIndex">値のインデックス</param>
        /// <param name="value">値</param>
        public void SetValue(string keyName, int valueIndex, int value)
        {
            SetValue(keyName, valueIndex, value.ToString());
        }

        /// <summary>
        /// 指定した項目内の指定した名前で値をセットする
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueName">値の名前</param>
        /// <param name="value">値</param>
        public void SetValue(string keyName, string valueName, bool value)
        {
            SetValue(keyName, valueName, value.ToString());
        }

        /// <summary>
        /// 指定した項目内の指定したインデックスの値をセットする
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueIndex">値のインデックス</param>
        /// <param name="value">値</param>
        public void SetValue(string keyName, int valueIndex, bool value)
        {
            SetValue(keyName, valueIndex, value.ToString());
        }

        /// <summary>
        /// 指定した項目内に指定した名前で値を作成して追加する
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="value">値</param>
        public void AddValueAttr(string keyName, string valueName, AttrItem[] attrItems)
        {
            if (_xmlRoot != null)
            {
                XmlElement element = GetKey(_xmlRoot, keyName);
                if (element == null)
                {
                    element = CreateKey(_xmlRoot, keyName);
                }

                // Appends a new child with no text that carries the given attributes, without
                // checking for an existing child of that name. If two items share a name,
                // XmlAttributeCollection.Append replaces the earlier attribute, so the last one
                // wins.
                XmlElement valueElement = _xmlDocument.CreateElement(valueName);

                XmlAttribute valueAttribute;
                foreach(AttrItem attrItem in attrItems)
                {
                    valueAttribute = _xmlDocument.CreateAttribute(attrItem.Name);
                    valueAttribute.Value = attrItem.Value;
                    valueElement.Attributes.Append(valueAttribute);
                }

                element.AppendChild(valueElement);
            }
        }

        /// <summary>
        /// 指定した項目内の指定した名前で値をセットする
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueName">値の名前</param>
        /// <param name="value">値</param>
        public void SetAttr(string keyName, string valueName, string attrName, string attr)
        {
            if (_xmlRoot != null)
            {
                XmlElement element = GetKey(_xmlRoot, keyName);
                if (element == null)
                {
                    element = CreateKey(_xmlRoot, keyName);
                }

                // The value child is created empty if it is missing, then the attribute is created
                // if missing and set. Repeated calls therefore overwrite one attribute instead of
                // adding more.
                XmlElement valueElement = GetKey(element, valueName);
                if (valueElement == null)
                {
                    valueElement = _xmlDocument.CreateElement(valueName);
                    element.AppendChild(valueElement);
                }

                // GetAttributeNode returns null when the element has no attribute of that name.
                XmlAttribute valueAttribute = valueElement.GetAttributeNode(attrName);
                if (valueAttribute == null)
                {
                    valueAttribute = _xmlDocument.CreateAttribute(attrName);
                    valueElement.Attributes.Append(valueAttribute);
                }

                valueAttribute.Value = attr;
            }
        }

        /// <summary>
        /// 指定した項目内の指定したインデックスの値をセットする
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueIndex">値のインデックス</param>
        /// <param name="value">値</param>
        public void SetAttr(string keyName, int valueIndex, string attrName, string attr)
        {
            if (_xmlRoot != null)
            {
                XmlElement element = GetKey(_xmlRoot, keyName);
                if (element == null)
                {
                    element = CreateKey(_xmlRoot, keyName);
                }

                // Out-of-range indexes are ignored after the key path has been created. The node
                // at the index must be an element for the cast below.
                if (valueIndex >= 0 && valueIndex < element.ChildNodes.Count)
                {
                    XmlElement valueElement = (XmlElement)element.ChildNodes[valueIndex];

                    XmlAttribute valueAttribute = valueElement.GetAttributeNode(attrName);
                    if (valueAttribute == null)
                    {
                        valueAttribute = _xmlDocument.CreateAttribute(attrName);
                        valueElement.Attributes.Append(valueAttribute);
                    }

                    valueAttribute.Value = attr;
                }
            }
        }

        /// <summary>
        /// 指定した項目内の指定した名前で値をセットする
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueName">値の名前</param>
        /// <param name="value">値</param>
        public void SetAttr(string keyName, string valueName, string attrName, int attr)
        {
            // The int and bool SetAttr overloads store ToString text, the same form their GetAttr
            // counterparts parse.
            SetAttr(keyName, valueName, attrName, attr.ToString());
        }

        /// <summary>
        /// 指定した項目内の指定したインデックスの値をセットする
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueIndex">値のインデックス</param>
        /// <param name="value">値</param>
        public void SetAttr(string keyName, int valueIndex, string attrName, int attr)
        {
            SetAttr(keyName, valueIndex, attrName, attr.ToString());
        }

        /// <summary>
        /// 指定した項目内の指定した名前で値をセットする
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueName">値の名前</param>
        /// <param name="value">値</param>
        public void SetAttr(string keyName, string valueName, string attrName, bool attr)
        {
            SetAttr(keyName, valueName, attrName, attr.ToString());
        }

        /// <summary>
        /// 指定した項目内の指定したインデックスの値をセットする
        /// </summary>
        /// <param name="keyName">項目名</param>
        /// <param name="valueIndex">値のインデックス</param>
        /// <param name="value">値</param>
        public void SetAttr(string keyName, int valueIndex, string attrName, bool attr)
        {
            SetAttr(keyName, valueIndex, attrName, attr.ToString());
        }

        /// <summary>
        /// 保存フラグ
        /// </summary>
        private void xmlDocument_NodeChanged(object sender, XmlNodeChangedEventArgs e)
        {
            // Edits to node values, such as InnerText or attribute updates, arrive here;
            // structural edits arrive through the two handlers below.
            _seved = false;
        }

        /// <summary>
        /// 保存フラグ
        /// </summary>
        private void xmlDocument_NodeInserted(object sender, XmlNodeChangedEventArgs e)
        {
            // Fired for AppendChild calls made by the add and set methods and by CreateKey.
            _seved = false;
        }

        /// <summary>
        /// 保存フラグ
        /// </summary>
        private void xmlDocument_NodeRemoved(object sender, XmlNodeChangedEventArgs e)
        {
            // Fired for the RemoveChild calls in DeleteKey and DeleteValue.
            _seved = false;
        }

        #region Other

        /// <summary>
        /// Name and value pair consumed by AddValueAttr. The parameterless constructor leaves both
        /// fields as empty strings.
        /// </summary>
        public class AttrItem
        {
            public string Name = "";
            public string Value = "";

            public AttrItem()
            {
            }

            public AttrItem(string name, string value)
            {
                this.Name = name;
                this.Value = value;
            }
        }

        #endregion
    }
}
