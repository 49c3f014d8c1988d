/*
 * Holds a value with a note and a saved flag. The setters clear the flag only when they get a
 * different value. The XML methods read and write Value and Note attributes, converting the value
 * as string, bool or, in every other case, int.
 */
using System;
using System.Xml;
using Belsara.Utilitys;

namespace Belsara.BaseCollections
{
    [Serializable]
    public class ValueAndNoteObjectItem<TValue>
    {
        protected TValue _value = default(TValue);
        protected string _note = "";
        protected bool _saved = true;

        public ValueAndNoteObjectItem(TValue value) : this(value, "") { }
        public ValueAndNoteObjectItem(TValue value, string note)
        {
            _value = value;
            _note = note;
        }

        /// <summary>
        /// Compares with the current value's Equals, so the current value must not be null when a
        /// new one is set.
        /// </summary>
        public virtual TValue Value { get { return _value; } set { if (_value.Equals(value) == false) { _value = value; _saved = false; } } }
        public virtual string Note { get { return _note; } set { if (_note != value) { _note = value; _saved = false; } } }
        public virtual bool Saved { get { return _saved; } set { _saved = value; } }

        /// <summary>
        /// Copies value and note but leaves this item's saved flag as it was.
        /// </summary>
        public virtual void Import(ValueAndNoteObjectItem<TValue> item)
        {
            _value = item._value;
            _note = item._note;
        }

        public virtual void LoadXml(XmlElement parent)
        {
            if (typeof(TValue) == typeof(string))
            {
                // Each branch reads the attribute as the matching type, then casts through object
                // to reach TValue.
                _value = (TValue)(object)XmlTools.GetAttributeValueString(parent, "Value");
            }
            else if (typeof(TValue) == typeof(bool))
            {
                _value = (TValue)(object)XmlTools.GetAttributeValueBoolean(parent, "Value");
            }
            else
            {
                // Any other TValue is read as an integer and unboxed, so it has to be int.
                _value = (TValue)(object)XmlTools.GetAttributeValueInteger(parent, "Value");
            }
            _note = XmlTools.GetAttributeValueString(parent, "Note");
        }

        public virtual void AppendXml(XmlElement parent)
        {
            if (typeof(TValue) == typeof(string))
            {
                XmlTools.AppendAttribute(parent, "Value", (string)(object)_value);
            }
            else if (typeof(TValue) == typeof(bool))
            {
                XmlTools.AppendAttribute(parent, "Value", (bool)(object)_value);
            }
            else
            {
                // The same fallback as LoadXml: any other TValue is written by casting it to int.
                XmlTools.AppendAttribute(parent, "Value", (int)(object)_value);
            }
            XmlTools.AppendAttribute(parent, "Note", _note);
        }

    }
}
