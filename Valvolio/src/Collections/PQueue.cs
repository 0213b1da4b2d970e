/*
 * First-in first-out queue stored in a fixed array used as a ring buffer. Push writes at tail and
 * Pop reads at head, and each index moves forward and wraps to 0 at Capacity. Only Count tells an
 * empty queue from a full one, because head equals tail in both cases. Contains, ToString and the
 * enumerator all walk Count slots from head with the same wrap-around.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;

namespace Valvolio.Collections
{
    public class PQueue<T> : IEnumerable<T>, IDisposable
    {
        #region Constructors

        public const int DefaultCapacity = 4096;

        private T[] queue;

        public PQueue() : this(DefaultCapacity) { }

        /// <summary>
        /// Initializes a queue.</summary>
        /// <param name="Capacity"></param>
        public PQueue(int Capacity)
        {
            this.Capacity = Capacity;
            queue = new T[Capacity];
            head = tail = 0;
            Count = 0;
        }
        #endregion



        //Queue variables
        int head;
        /// <summary>
        /// tail is the next slot Push writes; head is the slot of the oldest item.
        /// </summary>
        int tail;
        int capacity;
        int count;

        #region Properties

        public int Capacity { get => capacity; private set => capacity = value; }

        public int Count { get => count; private set => count = value; }
        #endregion




        #region Queue Methods

        public void Clear()
        {
            // Empties the queue by popping each item, which also clears every used slot and leaves
            // head equal to tail.
            while (Count > 0)
                Pop();
        }

        /// <summary>
        /// Check if the queue contains a value.</summary>
        /// <param name="Value"></param>
        /// <returns></returns>
        public bool Contains(T Value)
        {
            int index = head;
            for (int i = 0; i < Count; i++)
            {
                if (queue[index].Equals(Value))
                    return true;
                if (++index >= Capacity)
                    index = 0;
            }
            return false;
        }

        public void Push(T Value)
        {
            // The array never grows, so once Count reaches Capacity, Push throws instead of
            // overwriting the oldest item.
            if (Count >= Capacity)
                throw new Exception("Queue overflow");

            // Example with Capacity 4: after four pushes tail wraps from 4 to 0 while head stays
            // 0, and Count 4 marks the queue as full.
            queue[tail++] = Value;
            if (tail >= Capacity)
                tail = 0;
            Count++;
        }

        public T Pop()
        {
            if (Count == 0)
                throw new Exception("Queue empty");

            T result = queue[head];
            // The slot is reset to default(T) after reading, so the queue no longer holds a
            // reference to the removed item.
            queue[head++] = default(T);
            if (head >= Capacity)
                head = 0;
            Count--;
            return result;
        }

        public T Peek()
        {
            if (Count == 0)
                throw new Exception("Queue empty");

            return queue[head];
        }

        #endregion




        #region IDisposable Members
        public void Dispose()
        {
            queue = null;
        }
        #endregion

        #region Public Methods
        public override string ToString()
        {
            StringBuilder sb = new StringBuilder();
            int next = head;
            // Lists at most 32 items, oldest first.
            for (int i = 0; i < Count && i < 32; i++)
            {
                if (i > 0)
                    sb.Append(", ");
                sb.Append(queue[next++].ToString());
                if (next >= Capacity)
                    next = 0;
            }

            return sb.ToString();
        }
        #endregion

        #region IEnumerable<T> Members

        public IEnumerator<T> GetEnumerator()
        {
            int i = head;
            int n = 0;
            while (n < Count)
            {
                yield return queue[i++];
                if (i >= Capacity)
                    i = 0;
                n++;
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
