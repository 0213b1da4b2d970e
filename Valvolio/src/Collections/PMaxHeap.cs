using System;

namespace Valvolio.Collections
{
    /// <summary>
    /// Keeps the largest values at the top. Once full it acts as a "keep the best N" buffer,
    /// replacing the smallest held value.
    /// </summary>
    public class PMaxHeap<T> : PAbstractHeap<T> where T : IComparable<T>
    {
        #region Constructions
        public PMaxHeap()
            : base()
        { }

        public PMaxHeap(int capacity)
            : base(capacity)
        { }
        #endregion

        #region Binary Heap Members

        internal override bool IsMinHeap
        {
            get { return false; }
        }
        #endregion

        #region Queue Members

        /// <summary>
        /// Insert any value. When the heap is full, the new value replaces
        /// the least valuable value if it is more valuable.</summary>
        /// <param name="value"></param>
        public override void Add(T value)
        {
            if (Count < Capacity)
            {
                base.Add(value);
            }
            else
            {
                // Replace the least valuable value (at the bottom index) if the
                // new value is more valuable
                int i = BottomIndex;
                // Equal values are ignored, so ties never evict what is already held.
                if (value.CompareTo(heap[i]) > 0)
                {
                    heap[i] = value;
                    // The bottom is found again by a full linear scan, so each replacement when
                    // full costs O(n) in addition to the bubble-up.
                    BottomIndex = findSmallestIndex();
                    bubbleUp(i);
                }
            }
        }

        /// <summary>
        /// Linear scan over the live items that returns the first index of the smallest value.
        /// </summary>
        private int findSmallestIndex()
        {
            T m = heap[0];
            int h = 0;
            for (int i = 1; i < Count; i++)
            {
                if (heap[i].CompareTo(m) < 0)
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
