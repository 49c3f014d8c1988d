/*
 * Adds text-aware helpers to the keyed collection. The Add overloads create an item and then name
 * it, ItemOfText finds an item by text, and GetUniqueText produces a text that no item uses yet.
 */
using System;
using System.Drawing;
using Belsara.Utilitys;

namespace Belsara.BaseCollections
{
    [Serializable]
    public abstract class DataFixedKeyCollectionBase<TCollection, TKey, TItem> : FixedKeyCollectionBase<TCollection, TKey, TItem> where TCollection : DataFixedKeyCollectionBase<TCollection, TKey, TItem> where TKey : struct where TItem : DataFixedKeyObjectItemBase<TCollection, TKey, TItem>
    {
        public virtual TItem Add(TKey key, string text)
        {
            TItem item = base.Add(key);
            // The text is set after the base Add has stored the item and raised Changed, so
            // handlers see it with an empty text.
            item.Text = text;
            return item;
        }

        public virtual TItem Add(TKey key, string text, Image image)
        {
            TItem item = base.Add(key, image);
            item.Text = text;
            return item;
        }

        /// <summary>
        /// Returns the first match in list order, or null when no item has this text.
        /// </summary>
        public virtual TItem ItemOfText(string text)
        {
            TItem item = default(TItem);
            foreach (TItem item2 in this)
            {
                if (item2.Text == text)
                {
                    item = item2;
                    break;
                }
            }
            return item;
        }
        public virtual string GetUniqueText(string prefixText)
        {
            string uniqueText = prefixText;
            // Rewrites the text with TextTools.IncrementIndexLabel until no item has it. Each pass
            // scans the whole collection.
            while (ItemOfText(uniqueText) != null)
            {
                uniqueText = TextTools.IncrementIndexLabel(uniqueText);
            }
            return uniqueText;
        }

    }
}
