using System;

namespace Valvolio.Collections
{
    /// <summary>
    /// This class contains information of each linked list node, and is used by the PLinkedList class that links 
    /// together each list node...</summary>
    /// <typeparam name="T">PLinkedListNode T</typeparam>
    public class PLinkedListNode<T> : IDisposable
    {
        #region Construction and Disposing

        /// <summary>
        /// Settable only inside the library, so outside code cannot corrupt the chain.
        /// </summary>
        public PLinkedListNode<T> NextNode { get; internal set; }

        public T DataItem { get; internal set; }


        public PLinkedListNode(T item)
        {
            DataItem = item;
        }
        #endregion
        #region IDisposable Members
        /// <summary>
        /// Dispose method clears the data 
        /// associated with that node.</summary>
        public void Dispose()
        {
            // Only the data is cleared; NextNode is kept so a list walk that is still running can
            // continue.
            DataItem = default(T);
        }
        #endregion
    }
}
