/*
 * Fixed-capacity binary heap stored in an array, where IsMinHeap decides between min and max
 * order. Items fill heap[0..Count-1], and the root at index 0 is what Peek returns. Add stores the
 * new item at slot Count and passes that index to bubbleUp. Remove takes the root, moves the last
 * item up and calls trickleDown(0). BottomIndex marks the slot that Add treats as holding the
 * value at the other end from the root.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;

namespace Valvolio.Collections
{
    public abstract partial class PAbstractHeap<T> : IEnumerable<T>, IDisposable where T : IComparable<T>
    {
        public const int DefaultCapacity = 4096;
        protected T[] heap;

        public PAbstractHeap() : this(DefaultCapacity)
        {
        }

        public PAbstractHeap(int capacity)
        {
            Capacity = capacity;
            heap = new T[capacity];
            Count = 0;
            BottomIndex = 0;
        }

        /// <summary>
        /// Slot of the bottom value. It stays 0 until Add compares a second item; Clear resets it
        /// to 0, and so does Remove when the marked slot was the last one.
        /// </summary>
        internal int BottomIndex { get; set; }

        # region Properties

        public T BottomValue 
        {
            get
            {
                if (BottomIndex >= Count)
                    throw new Exception("Heap empty");
                return heap[BottomIndex];
            }

        }

        public int Capacity { get; private set; }

        public int Count { get; protected set; }

        internal abstract bool IsMinHeap { get; }

        public T TopValue
        {
            get
            {
                return Peek();
            }
        }

	    # endregion

        #region Queue methods

        public virtual void Add(T value)
        {
            if (Count >= Capacity)
                throw new Exception("Heap overflow");

            heap[Count] = value;
            // Example in a min-heap of 2 and 5 with 5 marked: adding 7 finds 7 larger than 5 and
            // marks slot 2. The first item skips this step because there is nothing to compare it
            // with.
            if (Count > 0)
            {
                if (IsMinHeap ? value.CompareTo(BottomValue) > 0
                             : value.CompareTo(BottomValue) < 0)
                    BottomIndex = Count;
            }
            // bubbleUp receives the new item's index before Count is incremented.
            bubbleUp(Count++);
        }

        public void Clear()
        {
            while (Count > 0)
            {
                // Clearing slots releases references so the garbage collector can reclaim them.
                heap[--Count] = default(T);
            }
            BottomIndex = 0;
        }

        public T Peek()
        {
            if (Count == 0)
                throw new Exception("Heap empty");
            return heap[0];
        }

        public virtual T Remove()
        {
            if (Count == 0)
                throw new Exception("Heap empty");
            T value = heap[0];
            // The last item moves to the root (taking the bottom mark along if it held it) and its
            // old slot is cleared before trickleDown restores heap order from the top.
            heap[0] = heap[--Count];
            heap[Count] = default(T);
            if (BottomIndex == Count)
                BottomIndex = 0;
            trickleDown(0);
            return value;
        }

        public bool Contains(T value)
        {
            for (int i = 0; i < Count; i++)
            {
                // Linear Equals scan of the filled slots; heap order does not shorten it.
                if (heap[i].Equals(value))
                    return true;
            }
            return false;
        }

        #endregion

        #region Public Members
        public override string ToString()
        {
            StringBuilder sb = new StringBuilder();
            // Prints at most the first 32 slots, in array order.
            for (int i = 0; i < Count && i < 32; i++)
            {
                if (i > 0)
                    sb.Append(", ");
                sb.Append(heap[i].ToString());
            }

            return sb.ToString();
        }
        #endregion

        #region IDisposable Members

        public void Dispose()
        {
            Clear();
            heap = null;
        }

        #endregion

        #region IEnumerable<T> Members

        /// <summary>
        /// Yields the filled slots in array order, not in sorted order; the first one yielded is
        /// what Peek returns.
        /// </summary>
        public IEnumerator<T> GetEnumerator()
        {
            for (int i = 0; i < Count; i++)
            {
                yield return heap[i];
            }
        }

        #endregion

        #region IEnumerable Members

        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }

        #endregion
    }
}
