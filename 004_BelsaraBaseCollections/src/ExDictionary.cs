using System;
using System.Collections.Generic;

namespace Belsara.BaseCollections
{
    /// <summary>
    /// 不带有事件的字典。
    /// </summary>
    [Serializable]
    public class ExDictionary<TKey, TValue> : System.Collections.IEnumerable, IDisposable
    {
        /// <summary>
        /// 默认构造方法。
        /// </summary>
        public ExDictionary()
        {
            // _items keeps keys in insertion order and _keyItems maps each key to its value; every
            // method keeps both holding the same keys.
            _items = new List<TKey>();
            _keyItems = new Dictionary<TKey, TValue>();
        }

        #region IDisposable 成员

        protected bool _disposed = false;

        public void Dispose()
        {
            this.Dispose(true);
            GC.SuppressFinalize(this);
        }

        protected virtual void Dispose(bool disposing)
        {
            if (!_disposed)
            {
                // After Dispose both stores are null, so any later member call throws
                // NullReferenceException.
                _items = null;
                _keyItems = null;

                _disposed = true;
            }
        }

        #endregion
        /// <summary>
        /// 元素。
        /// </summary>
        protected List<TKey> _items;
        /// <summary>
        /// 基于键值的集合。
        /// </summary>
        protected Dictionary<TKey, TValue> _keyItems;
        /// <summary>
        /// 数量。
        /// </summary>
        public virtual int Count
        {
            get
            {
                return this._keyItems.Count;
            }
        }
        /// <summary>
        /// 将指定的对象导入到当前对象。
        /// </summary>
        /// <param name="exDic">源对象。</param>
        public virtual void Import(ExDictionary<TKey, TValue> exDic)
        {
            // Clearing first makes this an exact copy of exDic, order included, rather than a
            // merge.
            Clear();

            foreach (TKey key in exDic._items)
            {
                this._items.Add(key);
            }
            foreach (KeyValuePair<TKey, TValue> item in exDic._keyItems)
            {
                this._keyItems.Add(item.Key, item.Value);
            }
        }
        /// <summary>
        /// 清空。
        /// </summary>
        public virtual void Clear()
        {
            this._items.Clear();
            this._keyItems.Clear();
        }
        /// <summary>
        /// 添加元素。
        /// </summary>
        /// <param name="key">键值“key”。</param>
        /// <param name="value">新项“value”。</param>
        public virtual void Add(TKey key, TValue value)
        {
            // A duplicate or null key makes the dictionary throw ArgumentException or
            // ArgumentNullException.
            this._items.Add(key);
            this._keyItems.Add(key, value);
        }
        /// <summary>
        /// 指定键值的访问器。
        /// </summary>
        /// <param name="key">键值。</param>
        public virtual TValue this[TKey key]
        {
            get
            {
                return this._keyItems[key];
            }
            set
            {
                // A new key is appended to _items; an existing key keeps its place in the order.
                if (!this._keyItems.ContainsKey(key))
                {
                    this._items.Add(key);
                }
                this._keyItems[key] = value;
            }
        }
        /// <summary>
        /// 指定键值的元素是否存在，如果存在返回True。
        /// </summary>
        /// <param name="key"></param>
        /// <returns></returns>
        public virtual bool ContainsKey(TKey key)
        {
            return this._keyItems.ContainsKey(key);
        }
        /// <summary>
        /// 删除指定元素。
        /// </summary>
        /// <param name="key">键值“key”。</param>
        public virtual void Remove(TKey key)
        {
            this._items.Remove(key);
            this._keyItems.Remove(key);
        }
        /// <summary>
        /// 删除指定序号的元素。
        /// </summary>
        /// <param name="index">序号“index”。</param>
        public virtual void Remove(int index)
        {
            // The key is read from _items before RemoveAt drops it; swapping these lines would
            // remove the wrong map entry or go out of range.
            this._keyItems.Remove(this._items[index]);
            this._items.RemoveAt(index);
        }
        /// <summary>
        /// 指定序号的键值访问器。
        /// </summary>
        /// <param name="index">序号。</param>
        public virtual TKey KeyAt(int index)
        {
            return this._items[index];
        }
        /// <summary>
        /// 指定序号的元素访问器。
        /// </summary>
        /// <param name="index">序号。</param>
        public virtual TValue ValueAt(int index)
        {
            return this._keyItems[this._items[index]];
        }
        /// <summary>
        /// 返回一个该枚举器。
        /// </summary>
        /// <returns>该枚举器。</returns>
        public virtual System.Collections.IEnumerator GetEnumerator()
        {
            // Yields KeyValuePair items in the dictionary's own order, not the insertion order
            // kept in _items.
            return this._keyItems.GetEnumerator();
        }
    }
}
