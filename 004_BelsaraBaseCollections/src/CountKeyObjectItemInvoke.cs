/*
 * Wraps an item whose type is known only at run time and reaches its Key, IndexOf, SetIndex and
 * Import members by reflection. Each member is looked up by name on every call.
 */
using System;

namespace Belsara.BaseCollections
{
    public class CountKeyObjectItemInvoke
    {
        protected object _item;
        protected Type _itemType;

        /// <summary>
        /// The run-time type is read once here, so the item must not be null.
        /// </summary>
        public CountKeyObjectItemInvoke(object item) { _item = item; _itemType = item.GetType(); }

        public static object CreateInstance(Type itemType, int key)
        {
            // Passes a null owner and the key, so the type needs a constructor taking those two
            // arguments. The new item starts outside any collection.
            return itemType.InvokeMember(null, System.Reflection.BindingFlags.CreateInstance, null, null, new object[] { null, key });
        }

        public object Item { get { return _item; } }
        public int Key { get { return (int)_itemType.InvokeMember("Key", System.Reflection.BindingFlags.GetProperty, null, _item, null); } }
        public int IndexOf { get { return (int)_itemType.InvokeMember("IndexOf", System.Reflection.BindingFlags.GetProperty, null, _item, null); } }
        public void SetIndex(int index) { _itemType.InvokeMember("SetIndex", System.Reflection.BindingFlags.InvokeMethod, null, _item, new object[] { index }); }

        public void Import(object item) { _itemType.InvokeMember("Import", System.Reflection.BindingFlags.InvokeMethod, null, _item, new object[] { item }); }


    }
}
