/*
 * Closes the node item base over itself with an int key, giving a concrete type a node collection
 * can create.
 */
using System;

namespace Belsara.BaseCollections
{
    [Serializable]
    public class NodeCountKeyObjectItem<TCollection> : NodeCountKeyObjectItemBase<TCollection, NodeCountKeyObjectItem<TCollection>> where TCollection : NodeCountKeyCollectionBase<TCollection, NodeCountKeyObjectItem<TCollection>>
    {
        public NodeCountKeyObjectItem(TCollection ownerCollection, int key) : base(ownerCollection, key) { }
    }
}
