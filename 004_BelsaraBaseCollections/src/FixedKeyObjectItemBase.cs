/*
 * Base for an item that belongs to one owner collection and carries a fixed key. It keeps an image
 * and a saved flag. The position methods only forward to the owner and do nothing without one. The
 * XML methods read and write the key as a Key attribute through overridable string converters.
 * WriteXml calls WriteXmlAttribute and then WriteXmlElement, and subclasses add to either.
 */
using System;
using System.Drawing;
using System.Xml;
using Belsara.Utilitys;

namespace Belsara.BaseCollections
{
    [Serializable]
    public abstract class FixedKeyObjectItemBase<TCollection, TKey, TItem> : IDisposable where TCollection : FixedKeyCollectionBase<TCollection, TKey, TItem> where TKey : struct where TItem : FixedKeyObjectItemBase<TCollection, TKey, TItem>
    {
        protected bool _disposed;
        ~FixedKeyObjectItemBase() { Dispose(false); }
        public void Dispose() { Dispose(true); GC.SuppressFinalize(this); }
        protected virtual void Dispose(bool disposing) { if (!_disposed) { _ownerCollection = null; _image = null; _disposed = true; } }

        protected Image _image = null;
        /// <summary>
        /// Not serialized, so an item from Deserialize has no owner: IndexOf reports 0 and the move
        /// methods do nothing.
        /// </summary>
        [NonSerialized] protected TCollection _ownerCollection = null;
        protected TKey _key = new TKey();
        protected bool _saved = true;

        public FixedKeyObjectItemBase(TCollection ownerCollection, TKey key) { _ownerCollection = ownerCollection; _key = key; }

        public virtual TCollection OwnerCollection { get { return _ownerCollection; } }
        public virtual TKey Key { get { return _key; } }
        public override string ToString() { return _key.ToString(); }
        /// <summary>
        /// Returns 0 when there is no owner, the same value as the first position. The owner's
        /// IndexOf gives -1 if it does not hold this item.
        /// </summary>
        public virtual int IndexOf { get { int v = 0; if (_ownerCollection != null) { v = _ownerCollection.IndexOf((TItem)this); }; return v; } }
        public virtual void SetIndex(int index) { if (_ownerCollection != null) { _ownerCollection.SetIndex((TItem)this, index); } }
        public virtual void MovePositionBefore(TKey afterKey) { if (_ownerCollection != null) { _ownerCollection.MovePositionBefore((TItem)this, afterKey); } }
        public virtual void MovePositionBefore(TItem afterItem) { if (_ownerCollection != null) { _ownerCollection.MovePositionBefore((TItem)this, afterItem); } }
        public virtual void MovePositionAfter(TKey beforeKey) { if (_ownerCollection != null) { _ownerCollection.MovePositionAfter((TItem)this, beforeKey); } }
        public virtual void MovePositionAfter(TItem beforeItem) { if (_ownerCollection != null) { _ownerCollection.MovePositionAfter((TItem)this, beforeItem); } }

        public virtual bool Saved { get { return _saved; } set { _saved = value; } }
        public virtual Image Image { get { return _image; } set { _image = value; } }

        /// <summary>
        /// Copies the image reference and the saved flag only. Key and owner stay as they are.
        /// </summary>
        public virtual void Import(TItem item)
        {
            _image = item._image;
            _saved = item._saved;
        }

        /// <summary>
        /// Supplies an XmlIOArgs built with null, so subclasses only need to override the
        /// two-argument version.
        /// </summary>
        public virtual void LoadXml(XmlElement parent) { LoadXml(parent, new XmlIOArgs(null)); }
        public virtual void LoadXml(XmlElement parent, XmlIOArgs args)
        {
            // Only the key is read here. Subclasses call this first and then read their own
            // attributes.
            _key = ConvertStringToTKey(XmlTools.GetAttributeValueString(parent, "Key"));
        }

        public virtual void AppendXml(XmlElement parent) { AppendXml(parent, new XmlIOArgs(null)); }
        public virtual void AppendXml(XmlElement parent, XmlIOArgs args)
        {
            XmlTools.AppendAttribute(parent, "Key", ConvertTKeyToString(_key));
        }

        public void WriteXml(XmlWriter writer, XmlIOArgs args)
        {
            // Attributes go first because XmlWriter accepts no attributes once element content has
            // started.
            WriteXmlAttribute(writer, args); WriteXmlElement(writer, args);
        }
        public virtual void WriteXmlAttribute(XmlWriter writer, XmlIOArgs args)
        {
            XmlTools.WriteAttribute(writer, "Key", ConvertTKeyToString(_key));
        }
        public virtual void WriteXmlElement(XmlWriter writer, XmlIOArgs args)
        {
        }

        /// <summary>
        /// The defaults treat the key as an Int32 both ways; for example key 7 is written as "7"
        /// and read back as 7. Keys of another type need both methods overridden.
        /// </summary>
        protected virtual TKey ConvertStringToTKey(string keyString) { return (TKey)(object)(Convert.ToInt32(keyString)); }
        protected virtual string ConvertTKeyToString(TKey key) { return Convert.ToInt32(key).ToString(); }

        /// <summary>
        /// Binary form of the item without its owner collection, which is marked NonSerialized.
        /// </summary>
        public virtual byte[] Serialize() { return SerializeTools.Serialize(this); }
        public static TItem Deserialize(byte[] objBytes) { return (TItem)SerializeTools.Deserialize(objBytes); }

    }

}
