/*
 * Gives items with any struct key a display text and a note. ToString shows the text. Both setters
 * clear the saved flag only on a real change. Import copies both fields after the base copy. The
 * three XML paths emit or read Text and Note attributes after the base has written or read Key.
 */
using System;
using System.Xml;
using Belsara.Utilitys;

namespace Belsara.BaseCollections
{
    [Serializable]
    public abstract class DataFixedKeyObjectItemBase<TCollection, TKey, TItem> : FixedKeyObjectItemBase<TCollection, TKey, TItem> where TCollection : DataFixedKeyCollectionBase<TCollection, TKey, TItem> where TKey : struct where TItem : DataFixedKeyObjectItemBase<TCollection, TKey, TItem>
    {
        protected string _text = "";
        protected string _note = "";

        public DataFixedKeyObjectItemBase(TCollection ownerCollection, TKey key) : base(ownerCollection, key) { }

        public override string ToString() { return _text; }
        public virtual string Text { get { return _text; } set { if (_text != value) { _text = value; _saved = false; } } }
        public virtual string Note { get { return _note; } set { if (_note != value) { _note = value; _saved = false; } } }
        /// <summary>
        /// Without an owner collection there are no siblings to compare against, so the prefix is
        /// returned unchanged.
        /// </summary>
        public virtual string GetUniqueText(string prefixText)
        {
            string uniqueText = prefixText;
            if (_ownerCollection != null) { uniqueText = _ownerCollection.GetUniqueText(prefixText); }
            return uniqueText;
        }

        /// <summary>
        /// Key is not copied here; the collection has already created this item with the source's
        /// key.
        /// </summary>
        public override void Import(TItem item)
        {
            base.Import(item);
            _text = item._text;
            _note = item._note;
        }

        public override void LoadXml(XmlElement parent, XmlIOArgs args)
        {
            base.LoadXml(parent, args);
            // Assigns the fields directly, so an item just loaded keeps its saved state.
            _text = XmlTools.GetAttributeValueString(parent, "Text");
            _note = XmlTools.GetAttributeValueString(parent, "Note");
        }

        public override void AppendXml(XmlElement parent, XmlIOArgs args)
        {
            base.AppendXml(parent, args);
            // Attribute order in the output is Key, Text, Note, because the base appends Key
            // first.
            XmlTools.AppendAttribute(parent, "Text", _text);
            XmlTools.AppendAttribute(parent, "Note", _note);
        }

        public override void WriteXmlAttribute(XmlWriter writer, XmlIOArgs args)
        {
            // The base writes Key first. Text and Note are added while the element is still open
            // for attributes.
            base.WriteXmlAttribute(writer, args);
            XmlTools.WriteAttribute(writer, "Text", _text);
            XmlTools.WriteAttribute(writer, "Note", _note);
        }

    }
}
