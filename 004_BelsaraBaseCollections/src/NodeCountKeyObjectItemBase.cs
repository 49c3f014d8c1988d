/*
 * Adds an integer parent key to the inherited item data; the class comment says that Key and this
 * value together link items into a tree. The parent key travels along every copy and storage path.
 * Import copies it from another item, LoadXml reads it from the ParentItemKey attribute, and
 * AppendXml and WriteXmlAttribute write it back. Each override runs the base method first and then
 * handles the parent key.
 */
using System;
using System.Xml;
using Belsara.Utilitys;

namespace Belsara.BaseCollections
{
    /// <summary>
    /// “基于节点计数键值”的组件集合中的组件元素对象实现。
    /// 本节点代表着已经具有数据，并且可以作为其他节点的根节点。
    /// 作为数据项的根节点，这里将提供为根节点服务的方法。
    /// 这个抽象类代表着一个“基于节点计数键值”的组件集合元素。
    /// </summary>
    /// 
    /// <typeparam name="TCollection">
    /// “基于节点计数键值”的组件集合。
    /// </typeparam>
    /// 
    /// <typeparam name="TItem">
    /// 集合中的组件元素类型。
    /// </typeparam>
    [Serializable]
    public abstract class NodeCountKeyObjectItemBase<TCollection, TItem> 
        : DataCountKeyObjectItemBase<TCollection, TItem>
        where TCollection : NodeCountKeyCollectionBase<TCollection, TItem>
        where TItem : NodeCountKeyObjectItemBase<TCollection, TItem>
    {
        #region 属性

        /// <summary>
        /// 父项键值。
        /// </summary>
        protected int _parentItemKey;
        /// <summary>
        /// 父项键值属性。
        /// 实质上该类的 Key 属性和父项 ParentItemKey 属性构成了一棵“组件树”。
        /// </summary>
        public int ParentItemKey
        {
            get
            {
                return _parentItemKey;
            }
            // Any value is stored, with no check that an item with that key exists.
            set
            {
                _parentItemKey = value;
            }
        }

        #endregion

        /// <summary>
        /// 构造方法。
        /// </summary>
        public NodeCountKeyObjectItemBase(TCollection ownerCollection, int key)
            : base(ownerCollection, key)
        {
        }

        /// <summary>
        /// Returns the inherited _text field instead of the key.
        /// </summary>
        public override string ToString()
        {
            return _text;
        }

        #region 基本方法

        /// <summary>
        /// 导入组件属性。
        /// </summary>
        public override void Import(TItem item)
        {
            base.Import(item);

            // Only the parent key is copied here. The inherited fields come from base.Import
            // above.
            _parentItemKey = item._parentItemKey;
        }

        #endregion

        #region 文件存储

        public override void LoadXml(XmlElement parent, XmlIOArgs args)
        {
            base.LoadXml(parent, args);

            // Goes through the same key conversion as the writers below, so a saved element
            // round-trips its parent key.
            _parentItemKey = ConvertStringToTKey(XmlTools.GetAttributeValueString(parent, "ParentItemKey"));
        }

        public override void AppendXml(XmlElement parent, XmlIOArgs args)
        {
            base.AppendXml(parent, args);

            XmlTools.AppendAttribute(parent, "ParentItemKey", ConvertTKeyToString(_parentItemKey));
        }

        public override void WriteXmlAttribute(XmlWriter writer, XmlIOArgs args)
        {
            base.WriteXmlAttribute(writer, args);
            // XmlWriter only accepts attributes before any child content, so callers must write
            // this before the element's children.
            XmlTools.WriteAttribute(writer, "ParentItemKey", this.ConvertTKeyToString(_parentItemKey));
        }

        #endregion
    }
}
