using System;

namespace Valvolio.Collections
{
    public abstract partial class PAbstractHeap<T> where T : IComparable<T>
    {
        #region Binary Heap Members

        /// <summary>
        /// Moves the item at index up while it is preferred to its parent. The children of slot
        /// i are at 2i+1 and 2i+2.
        /// </summary>
        protected void bubbleUp(int index)
        {
            while (index > 0)
            {
                int parent = (index - 1) / 2;
                if (!isPreferred(heap[index], heap[parent]))
                    break;
                swap(index, parent);
                index = parent;
            }
        }

        /// <summary>
        /// Moves the item at index down while a child is preferred to it, taking the preferred
        /// child each time.
        /// </summary>
        protected void trickleDown(int index)
        {
            int child;
            while ((child = 2 * index + 1) < Count)
            {
                if (child + 1 < Count && isPreferred(heap[child + 1], heap[child]))
                    child++;
                if (!isPreferred(heap[child], heap[index]))
                    break;
                swap(index, child);
                index = child;
            }
        }

        /// <summary>
        /// Smaller is preferred in a min-heap, larger in a max-heap.
        /// </summary>
        private bool isPreferred(T a, T b)
        {
            return IsMinHeap ? a.CompareTo(b) < 0 : a.CompareTo(b) > 0;
        }

        /// <summary>
        /// BottomIndex moves with the value it marks, so BottomValue and the full-heap
        /// replacement keep pointing at the least-preferred value.
        /// </summary>
        private void swap(int i, int j)
        {
            T tmp = heap[i];
            heap[i] = heap[j];
            heap[j] = tmp;
            if (BottomIndex == i)
                BottomIndex = j;
            else if (BottomIndex == j)
                BottomIndex = i;
        }

        #endregion
    }
}
