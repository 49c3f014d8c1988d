/*
 * Fixes the key type of the keyed item base to int and passes the owner collection and key
 * straight through to it.
 */
using System;

namespace Belsara.BaseCollections
{
    [Serializable]
    public abstract class CountKeyObjectItemBase<TCollection, TItem> : FixedKeyObjectItemBase<TCollection, int, TItem> where TCollection : CountKeyCollectionBase<TCollection, TItem> where TItem : CountKeyObjectItemBase<TCollection, TItem>
    {
        public CountKeyObjectItemBase(TCollection ownerCollection, int key) : base(ownerCollection, key) { }
    }
}
