/*
 * Adds a display text and a note to integer-keyed items. Changing either through its setter marks
 * the item unsaved. Import copies both, and the XML methods read and write them as Text and Note
 * attributes after the base class has handled the key. ToString returns the text. GetUniqueText
 * defers to the owner collection and returns the prefix unchanged when there is no owner.
 */
using System;
using System.Xml;
using Belsara.Utilitys;

namespace Belsara.BaseCollections
{
    [Serializable]
    public abstract class DataCountKeyObjectItemBase<TCollection, TItem> : CountKeyObjectItemBase<TCollection, TItem> where TCollection : DataCountKeyCollectionBase<TCollection, TItem> where TItem : DataCountKeyObjectItemBase<TCollection, TItem>
    {
        protected string _text = "";
        protected string _note = "";

        public DataCountKeyObjectItemBase(TCollection ownerCollection, int key) : base(ownerCollection, key) { }

        public override string ToString() { return _text; }
        /// <summary>
        /// Assigning the text it already has leaves the saved flag alone; only a real change clears
        /// it.
        /// </summary>
        public virtual string Text { get { return _text; } set { if (_text != value) { _text = value; _saved = false; } } }
        public virtual string Note { get { return _note; } set { if (_note != value) { _note = value; _saved = false; } } }
        public virtual string GetUniqueText(string prefixText)
        {
            string uniqueText = prefixText;
            if (_ownerCollection != null) { uniqueText = _ownerCollection.GetUniqueText(prefixText); }
            return uniqueText;
        }

        /// <summary>
        /// The base copies the image and saved flag first; then text and note are taken from the
        /// source.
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
            // Fields are set directly rather than through the setters, so loading does not clear
            // the saved flag.
            _text = XmlTools.GetAttributeValueString(parent, "Text");
            _note = XmlTools.GetAttributeValueString(parent, "Note");
        }

        public override void AppendXml(XmlElement parent, XmlIOArgs args)
        {
            base.AppendXml(parent, args);
            XmlTools.AppendAttribute(parent, "Text", _text);
            XmlTools.AppendAttribute(parent, "Note", _note);
        }

        public override void WriteXmlAttribute(XmlWriter writer, XmlIOArgs args)
        {
            base.WriteXmlAttribute(writer, args);
            XmlTools.WriteAttribute(writer, "Text", _text);
            XmlTools.WriteAttribute(writer, "Note", _note);
        }

    }
}
