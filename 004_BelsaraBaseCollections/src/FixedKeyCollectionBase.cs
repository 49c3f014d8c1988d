/*
 * Stores items both in an ordered list and in a dictionary by key, and keeps the two in step on
 * every add, insert, remove and reorder. New items are created by reflection from a type held in
 * ObjectCreateItemArgs. Each mutation clears the collection's saved flag and raises Changed unless
 * ChangedEnabled is false. Import rebuilds this collection to match another one, reusing items
 * whose key and type match, and Clone runs Import on a shallow copy. XML load replaces all items,
 * while XML save emits one Item element per item in list order.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Drawing;
using System.Xml;
using Belsara.Utilitys;

namespace Belsara.BaseCollections
{
    [Serializable]
    public abstract class FixedKeyCollectionBase<TCollection, TKey, TItem> : IEnumerable<TItem>, IDisposable where TCollection : FixedKeyCollectionBase<TCollection, TKey, TItem> where TKey : struct where TItem : FixedKeyObjectItemBase<TCollection, TKey, TItem>
    {
        protected bool _disposed;
        ~FixedKeyCollectionBase() { Dispose(false); }
        public void Dispose() { Dispose(true); GC.SuppressFinalize(this); }
        /// <summary>
        /// Drops the event and both containers, so any later use of Count, indexers or enumeration
        /// on a disposed collection hits a null reference.
        /// </summary>
        protected virtual void Dispose(bool disposing) { if (!_disposed) { Changed = null; _items = null; _keyItems = null; _disposed = true; } }

        public event CollectionBaseEventHandler Changed = null;
        /// <summary>
        /// When false, OnChanged raises nothing. Import switches it off while it rebuilds and
        /// raises a single Changed at the end.
        /// </summary>
        public bool ChangedEnabled = true;

        /// <summary>
        /// Holds the item order. _keyItems holds the same items by key, and every mutating method
        /// updates both.
        /// </summary>
        protected Collection<TItem> _items = null;
        protected Dictionary<TKey, TItem> _keyItems = null;
        protected ObjectCreateItemArgs _objectCreateItemArgs = null;
        /// <summary>
        /// When set, it overrides the default args, so CreateItem builds this type instead of
        /// ItemType.
        /// </summary>
        protected ObjectCreateItemArgs _custamObjectCreateItemArgs = null;
        protected bool _saved = true;

        public FixedKeyCollectionBase() { CreateObjects(); }

        protected virtual Object CreateItem(TKey key)
        {
            return CreateItem(key, GetObjectCreateItemArgs());
        }

        protected virtual Object CreateItem(TKey key, ObjectCreateItemArgs args)
        {
            // Calls a constructor taking this collection and the key on the chosen type. The
            // resulting object is cast to TItem by the callers.
            return args.ItemType.InvokeMember(null, System.Reflection.BindingFlags.CreateInstance, null, null, new object[] { this, key });
        }

        public virtual ObjectCreateItemArgs CustamObjectCreateItemArgs { get { return _custamObjectCreateItemArgs; } set { _custamObjectCreateItemArgs = value; } }
        public virtual ObjectCreateItemArgs GetObjectCreateItemArgs()
        {
            if (_custamObjectCreateItemArgs == null)
            {
                return _objectCreateItemArgs;
            }
            else
            {
                return _custamObjectCreateItemArgs;
            }
        }
        public virtual Type ItemType { get { return typeof(TItem); } }

        protected virtual void CreateObjects()
        {
            _items = new Collection<TItem>();
            _keyItems = new Dictionary<TKey, TItem>();
            // ItemType is virtual and this runs from the base constructor, so an override is
            // called before any derived constructor body has run.
            _objectCreateItemArgs = new ObjectCreateItemArgs(ItemType);
        }

        public virtual int Count { get { return _items.Count; } }
        public virtual bool Contains(TKey key) { return _keyItems.ContainsKey(key); }
        public virtual bool Contains(TItem item) { return _items.Contains(item); }

        #region "列挙"
        IEnumerator<TItem> IEnumerable<TItem>.GetEnumerator() { return _items.GetEnumerator(); }
        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() { return _items.GetEnumerator(); }
        #endregion
        #region "項目の追加"
        /// <summary>
        /// Every add, insert, remove and clear passes through here, so suppressing it silences all
        /// change notification.
        /// </summary>
        protected virtual void OnChanged(EventArgs e) { if (ChangedEnabled) { if (Changed != null) { Changed(this, e); } } }
        public virtual void Clear()
        {
            // Clearing an already empty collection raises no event and keeps the saved flag.
            if (_items.Count != 0)
            {
                _items.Clear();
                _keyItems.Clear();
                _saved = false;
                OnChanged(new EventArgs());
            }
        }

        /// <summary>
        /// Add with a key that is already stored throws from Dictionary.Add.
        /// </summary>
        protected virtual void Add(TItem item)
        {
            _items.Add(item);
            _keyItems.Add(item.Key, item);
            _saved = false;
            OnChanged(new EventArgs());
        }

        public virtual TItem Add(TKey key)
        {
            TItem item = (TItem)CreateItem(key);
            Add(item);
            return item;
        }

        public virtual TItem Add(TKey key, Image image)
        {
            TItem item = (TItem)CreateItem(key);
            // The image is set before the item is stored, so Changed handlers already see it.
            item.Image = image;
            Add(item);
            return item;
        }

        protected virtual void Insert(int index, TItem item)
        {
            // An index at or past the end appends instead of throwing.
            if (index < _items.Count)
            {
                _items.Insert(index, item);
            }
            else
            {
                _items.Add(item);
            }
            _keyItems.Add(item.Key, item);
            _saved = false;
            OnChanged(new EventArgs());
        }

        #endregion
        #region "項目の削除"
        public virtual bool Remove(TItem item)
        {
            // Also runs Changed for Remove(key) and RemoveAt, which both resolve the item and
            // delegate here.
            _keyItems.Remove(item.Key);
            _items.Remove(item);
            _saved = false;
            OnChanged(new EventArgs());

            return true;
        }

        public virtual void Remove(TKey key)
        {
            Remove(_keyItems[key]);
        }

        public virtual void RemoveAt(int Index)
        {
            Remove(_items[Index]);
        }
        #endregion
        #region "項目の取得"
        /// <summary>
        /// Throws KeyNotFoundException for a missing key; TryItem returns null instead.
        /// </summary>
        public virtual TItem this[TKey key] { get { return _keyItems[key]; } }

        public virtual TItem TryItem(TKey key)
        {
            TItem item = default(TItem);
            if (_keyItems.ContainsKey(key))
            {
                item = _keyItems[key];
            }
            return item;
        }

        public virtual TItem ItemOfEquals(TItem item)
        {
            TItem foundItem = default(TItem);
            foreach (TItem item2 in this)
            {
                if (item2.Equals(item))
                {
                    foundItem = item;
                    break;
                }
            }
            return foundItem;
        }

        #endregion
        #region "項目位置"
        public virtual int IndexOf(TItem item) { return _items.IndexOf(item); }
        public virtual int IndexOf(TKey key) { return IndexOf(this[key]); }
        public virtual TItem ItemAt(int index) { return _items[index]; }

        public virtual void SetIndex(TItem item, int index)
        {
            // Negative indexes and the item's current position do nothing. Example with [A,B,C,D]
            // and SetIndex(A,2): indexItem is C, removing A leaves [B,C,D], and Insert(2,A) gives
            // [B,C,A,D], so A ends at index 2.
            if (IndexOf(item) != index && index >= 0)
            {
                TItem indexItem = default(TItem);
                // indexItem is taken before the removal, so an index beyond the last item makes
                // the item append at the end.
                if (index < _items.Count)
                {
                    indexItem = ItemAt(index);
                }
                // This removal raises no event; the Insert or Add that follows raises one Changed
                // for the whole move.
                _keyItems.Remove(item.Key);
                _items.Remove(item);

                if (indexItem != null)
                {
                    Insert(index, item);
                }
                else
                {
                    Add(item);

                }
            }
        }
        public virtual void SetIndex(TKey key, int index) { SetIndex(this[key], index); }
        public virtual void MovePositionBefore(TItem item, TKey afterKey)
        {
            if (Contains(afterKey))
            {
                MovePositionBefore(item, this[afterKey]);
            }
            else
            {
                MovePositionBefore(item, default(TItem));
            }
        }
        public virtual void MovePositionBefore(TItem item, TItem afterItem)
        {
            // With no target item, the item moves to the end.
            int index = Count;
            if (afterItem != null)
            {
                index = IndexOf(afterItem);
                int current = IndexOf(item);
                // Shifts left because removing the item first moves the target down one slot.
                // Example with [A,B,C,D], moving A before C: index 2 becomes 1, and SetIndex gives
                // [B,A,C,D].
                if (current >= 0 && current < index) { index -= 1; }
            }
            SetIndex(item, index);
        }
        public virtual void MovePositionAfter(TItem item, TKey beforeKey)
        {
            if (Contains(beforeKey))
            {
                MovePositionAfter(item, this[beforeKey]);
            }
            else
            {
                MovePositionAfter(item, default(TItem));
            }
        }
        public virtual void MovePositionAfter(TItem item, TItem beforeItem)
        {
            int index = 0;
            // Index 0 when there is no target item. Otherwise the slot right after it, counted as
            // if the moving item were already taken out.
            if (beforeItem != null)
            {
                // Example with [A,B,C,D], moving A after C: index 3, A sits before it so index
                // becomes 2, and SetIndex gives [B,C,A,D]. Moving D after A: index 1 stays, giving
                // [A,D,B,C].
                index = IndexOf(beforeItem) + 1;
                int current = IndexOf(item);
                if (current >= 0 && current < index) { index -= 1; }
            }
            SetIndex(item, index);
        }

        #endregion
        #region "保存"
        public virtual bool Saved
        {
            get
            {
                // Reports saved only if the collection flag and every item's flag are all true.
                bool savedValue = _saved;
                foreach (TItem item in this)
                {
                    savedValue = savedValue & item.Saved;
                }
                return savedValue;
            }
            set
            {
                // Pushes the flag to every item, so setting true also resets each item's own flag.
                _saved = value;
                foreach (TItem item in this)
                {
                    item.Saved = value;
                }
            }
        }

        #endregion
        #region "コピー"
        public virtual TCollection Clone()
        {
            // MemberwiseClone shares the lists, dictionary and Changed subscribers with this
            // collection. CreateObjects then gives the copy its own containers before Import fills
            // them, so the copy's later edits don't reach the source's lists.
            TCollection collection = (TCollection)MemberwiseClone();
            collection.CreateObjects();
            collection.Import((TCollection)this);
            return collection;
        }
        /// <summary>
        /// Makes this collection match the source in keys, order, item types and data while keeping
        /// existing item objects where possible.
        /// </summary>
        public virtual void Import(TCollection sourceCollection)
        {
            //同期切断
            ChangedEnabled = false;
            // Counts down so that removing at the current position leaves the lower indexes still
            // to visit unchanged.
            int item;
            //削除された項目をこのコレクションから削除
            for (item = Count - 1; item >= 0; item -= 1)
            {
                TItem currentItem = ItemAt(item);
                if (sourceCollection.Contains(currentItem.Key) == false)
                {
                    Remove(currentItem.Key);
                }
            }
            //必要な項目をこのコレクションから取得
            Dictionary<TKey, TItem> snap = new Dictionary<TKey, TItem>();
            // Keeps surviving items so the same objects can be reused under their keys after the
            // containers are emptied.
            foreach (KeyValuePair<TKey, TItem> keyvaluepair in _keyItems)
            {
                snap.Add(keyvaluepair.Key, keyvaluepair.Value);
            }
            _items.Clear();
            _keyItems.Clear();
            //取得元コレクションの項目をこのコレクションに取得
            foreach (TItem sourceItem in sourceCollection)
            {
                TItem destItem = default(TItem);
                if (snap.ContainsKey(sourceItem.Key))
                {
                    destItem = snap[sourceItem.Key];
                    // An existing item of a different run-time type is dropped and a new one of
                    // the source's type is made.
                    if (destItem.GetType() != sourceItem.GetType())
                    {
                        snap.Remove(sourceItem.Key);
                        destItem = default(TItem);
                    }
                }
                if (destItem == null)
                {
                    destItem = (TItem)CreateItem(sourceItem.Key, new ObjectCreateItemArgs(sourceItem.GetType()));
                }
                // Added before Import so the item is already stored when its data is copied.
                // Reused items keep their own owner reference.
                Add(destItem);
                destItem.Import(sourceItem);
            }
            // Overwrites the false flag left by the Add calls, so the result carries the source's
            // saved state.
            _saved = sourceCollection._saved;
            //同期再開
            ChangedEnabled = true;
            //同期通知
            OnChanged(new EventArgs());
        }

        #endregion
        #region "Xml 操作"
        public virtual void LoadXml(XmlElement parent)
        {
            Clear();
            foreach (XmlElement itemElement in parent.ChildNodes)
            {
                if (itemElement.Name == "Item")
                {
                    // The item starts with the default key. Its LoadXml reads the real key before
                    // Add stores it in the dictionary, so Add must come second. Duplicate keys in
                    // the XML throw there.
                    TItem item = (TItem)CreateItem(default(TKey));
                    item.LoadXml(itemElement);
                    Add(item);
                }
            }
        }
        /// <summary>
        /// Same as the overload above, with the args passed on to each item. Clear raises Changed
        /// once, and each Add raises it again.
        /// </summary>
        public virtual void LoadXml(XmlElement parent, XmlIOArgs args)
        {
            Clear();
            foreach (XmlElement itemElement in parent.ChildNodes)
            {
                if (itemElement.Name == "Item")
                {
                    TItem item = (TItem)CreateItem(default(TKey));
                    item.LoadXml(itemElement, args);
                    Add(item);
                }
            }
        }

        public virtual void AppendXml(XmlElement parent)
        {
            foreach (TItem item in this)
            {
                item.AppendXml(XmlTools.AppendElement(parent, "Item"));
            }
        }

        public virtual void AppendXml(XmlElement parent, XmlIOArgs args)
        {
            foreach (TItem item in this)
            {
                item.AppendXml(XmlTools.AppendElement(parent, "Item"), args);
            }
        }

        public virtual void WriteXml(XmlWriter writer, XmlIOArgs args)
        {
            foreach (TItem item in this)
            {
                // The Item element is opened first; the item then writes its attributes before any
                // child content, as XmlWriter requires.
                writer.WriteStartElement("Item");
                item.WriteXml(writer, args);
                writer.WriteEndElement();
            }
        }

        #endregion
    }
}
