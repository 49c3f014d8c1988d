/*
 * Carries the run-time type that CreateItem instantiates by reflection.
 */
using System;

namespace Belsara.BaseCollections
{
    public class ObjectCreateItemArgs
    {
        public Type ItemType;

        public ObjectCreateItemArgs(Type itemType) 
        { 
            ItemType = itemType; 
        }
    }
}
