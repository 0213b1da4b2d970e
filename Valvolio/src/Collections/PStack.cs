using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;

namespace Valvolio.Collections
{
    /// <summary>
    /// Array-backed stack with a fixed capacity and no growth; Push throws when full.
    /// </summary>
    public class PStack<T> : IEnumerable<T>, IDisposable
    {
        public const int DefaultCapacity = 4096;
        private T[] stack;

        public PStack() : this(DefaultCapacity) { }

        /// <summary>
        /// Limited-size stack implementation. Limiting the size to a reasonable
        /// maximum reduces the likelyhood of unexplained out-of-memory behavior.</summary>
        /// <param name="capacity">Specifies the capacity of the stack.</param>
        /// <remarks>Allocates the array once and never again for better performance.</remarks>
        public PStack(int capacity)
        {
            Capacity = capacity;
            stack = new T[capacity];
            Count = 0;
        }

        int capacity;
        int count;

        #region Properties

        /// <summary>
        /// Gets or sets the capacity of a stack.</summary>
        public int Capacity { get => capacity; private set => capacity = value; }

        /// <summary>
        /// Gets or sets the current element count in the stack.</summary>
        public int Count { get => count; private set => count = value; }
        #endregion




        #region Methods
        public void Clear()
        {
            while (Count > 0)
                Pop();
        }

        /// <summary>
        /// Check if the stack contains a value.</summary>
        /// <param name="value"></param>
        /// <returns></returns>
        /// <remarks>This should be used rarely; it's a linear search.</remarks>
        public bool Contains(T value)
        {
            // The search runs from the top down, matching the enumeration order.
            for (int i = Count - 1; i >= 0; i--)
            {
                if (stack[i].Equals(value))
                    return true;
            }
            return false;
        }

        public void Push(T value)
        {
            if (Count >= Capacity)
                throw new Exception("Stack overflow");
            // Count is also the index of the next free slot, so the post-increment writes and then
            // grows.
            stack[Count++] = value;
        }

        public T Pop()
        {
            if (Count == 0)
                throw new Exception("Stack empty");
            // The top is at Count - 1, so pre-decrementing gives both the index and the new count.
            T result = stack[--Count];
            stack[Count] = default(T); // garbage collection
            return result;
        }

        public T Peek()
        {
            if (Count == 0)
                throw new Exception("Stack empty");

            return stack[Count - 1];
        }
        #endregion

        #region IDisposable Members
        public void Dispose()
        {
            stack = null;
        }
        #endregion
        #region Public Methods
        public override string ToString()
        {
            StringBuilder sb = new StringBuilder();
            // Prints bottom to top, which is the reverse of enumeration order, capped at 32 items.
            for (int i = 0; i < Count && i < 32; i++)
            {
                if (i > 0)
                    sb.Append(", ");
                sb.Append(stack[i].ToString());
            }
            return sb.ToString();
        }
        #endregion

        #region IEnumerable<T> Members

        public IEnumerator<T> GetEnumerator()
        {
            // Enumerates from top to bottom, the order in which Pop would return items.
            for (int i = Count - 1; i >= 0; i--)
            {
                yield return stack[i];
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
