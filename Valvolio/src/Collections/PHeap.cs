/*
 * Min-heap over the shared fixed-size heap; it only sets the ordering flag and inherits all adding
 * and removing.
 */
using System;

namespace Valvolio.Collections
{
    /// <summary>
    /// A binary min-heap with a fixed capacity.</summary>
    /// <typeparam name="T"></typeparam>
    public class PHeap<T> : PAbstractHeap<T> where T : IComparable<T>
    {
        #region Constructions
        public PHeap()
            : base()
        { }

        public PHeap(int capacity)
            : base(capacity)
        { }
        #endregion

        #region Binary Heap Members
        /// <summary>
        /// With true, Add marks a new item as bottom when it exceeds the current bottom value.
        /// </summary>
        internal override bool IsMinHeap
        {
            get { return true; }
        }
        #endregion
    }
}
