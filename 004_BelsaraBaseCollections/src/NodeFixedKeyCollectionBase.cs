/*
 * Adds items under a parent item. Each Add creates the item through the base, stores the parent's
 * key or a default key for no parent, and then sets the text.
 */
using System;
using System.Drawing;

namespace Belsara.BaseCollections
{
    [Serializable]
    public abstract class NodeFixedKeyCollectionBase<TCollection, TKey, TItem> : DataFixedKeyCollectionBase<TCollection, TKey, TItem> where TCollection : NodeFixedKeyCollectionBase<TCollection, TKey, TItem> where TKey : struct where TItem : NodeFixedKeyObjectItemBase<TCollection, TKey, TItem>
    {
        public virtual TItem Add(TItem parentItem, TKey key, string text)
        {
            TItem item = base.Add(key);
            if (parentItem == null)
            {
                // The default TKey, zero for numeric keys, is what a top-level item gets as its
                // parent key.
                item.ParentItemKey = new TKey();
            }
            else
            {
                item.ParentItemKey = parentItem.Key;
            }
            // ParentItemKey and Text are set after the base Add has already raised Changed.
            item.Text = text;
            return item;
        }

        public virtual TItem Add(TItem parentItem, TKey key, string text, Image image)
        {
            TItem item = base.Add(key, image);
            if (parentItem == null)
            {
                item.ParentItemKey = new TKey();
            }
            else
            {
                item.ParentItemKey = parentItem.Key;
            }
            item.Text = text;
            return item;
        }
    }
}
