using System;

namespace Valvolio.Collections
{
    /// <summary>
    /// A binary min-heap with a fixed capacity.</summary>
    /// <typeparam name="T"></typeparam>
    public class PMinHeap<T> : PAbstractHeap<T> where T : IComparable<T>
    {
        #region Constructions
        public PMinHeap()
            : base()
        { }

        /// <summary>
        /// Same fixed-capacity rules as the base heap.
        /// </summary>
        public PMinHeap(int capacity)
            : base(capacity)
        { }
        #endregion

        #region Binary Heap Members

        internal override bool IsMinHeap
        {
            get { return true; }
        }
        #endregion

        #region Queue Methods

        /// <summary>
        /// Insert any value. When the heap is full, the new value replaces
        /// the largest value if it is smaller.</summary>
        /// <param name="value"></param>
        public override void Add(T value)
        {
            if (Count < Capacity)
            {
                base.Add(value);
            }
            else
            {
                // Replace the largest value (at the bottom index) if the
                // new value is smaller
                int i = BottomIndex;
                // Equal values are ignored, so ties never evict what is already held.
                if (value.CompareTo(heap[i]) < 0)
                {
                    heap[i] = value;
                    // The bottom is found again by a linear scan; a replacement when full costs
                    // O(n).
                    BottomIndex = findLargestIndex();
                    bubbleUp(i);
                }
            }
        }

        /// <summary>
        /// Linear scan returning the first index holding the largest live value.
        /// </summary>
        private int findLargestIndex()
        {
            T m = heap[0];
            int h = 0;
            for (int i = 1; i < Count; i++)
            {
                if (heap[i].CompareTo(m) > 0)
                {
                    m = heap[i];
                    h = i;
                }
            }
            return h;
        }

        #endregion
    }
}
