using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;

namespace Valvolio.Collections
{
    /// <summary>
    /// This class is used to link all the PlinkedListNodes.</summary>
    /// <typeparam name="T">PLinkedList T</typeparam>
    public class PLinkedList<T> : IEnumerable<PLinkedListNode<T>>, IDisposable
    {
        #region Constructors
        /// <summary>
        /// Singly linked with head and tail pointers, so Add is O(1) while Remove and Contains are
        /// O(n).
        /// </summary>
        public PLinkedList()
        {
            Count = 0;
        }
        #endregion

        #region Properties

        public int Count { get; private set; }

        public PLinkedListNode<T> Head { get; private set; }

        private PLinkedListNode<T> Tail { get; set; }

        #endregion

        #region Methods

        /// <summary>
        /// Adds an item to the end of the list. If the list is empty, the new node
        /// becomes Head and Tail.</summary>
        /// <param name="item">Any kind of 'T' data, stored in a new PLinkedListNode.</param>
        public void Add(T item)
        {
            if (Head == null)
            {
                Head = new PLinkedListNode<T>(item);
                Tail = Head;
            }
            else
            {
                // The tail pointer lets appends skip walking the chain.
                Tail.NextNode = new PLinkedListNode<T>(item);
                Tail = Tail.NextNode;
            }
            Count++;
        }

        /// <summary>
        /// Removes the first node holding the item from the list.</summary>
        /// <param name="item">The 'T' data to remove.</param>
        public void Remove(T item)
        {
            PLinkedListNode<T> node = Head;
            PLinkedListNode<T> prev = null;

            while (node != null)
            {
                if (node.DataItem.Equals(item))
                {
                    // The tail must move back to the predecessor (null for a single node) before
                    // unlinking, or later appends attach to a detached node.
                    if (node == Tail)
                        Tail = prev;

                    if (prev != null)
                    {
                        // prev.NextNode is the matched node here, so this clears its data just
                        // before it is unlinked.
                        prev.NextNode.Dispose();
                        prev.NextNode = node.NextNode;
                    }
                    else
                    {
                        Head = Head.NextNode;
                    }
                    Count--;
                    return;
                }

                prev = node;
                node = node.NextNode;
            }
            // Removing an absent item throws instead of returning false.
            throw new Exception("Node not found");
        }

        /// <summary>
        /// Verifica se PLinkedLists contem o node com o item especificado. Olha por cada 
        /// node, verificando se o node.DataItem é igual ao item que foi recebido no parametro.
        /// Retornando false se nao esta na lista, ou true se esta na lista.</summary>
        /// <param name="item">Specifies the item to check if is on the PLinkedList or not</param>
        /// <returns>Se esta na lista retorna true, se nao esta retorna false</returns>
        public bool Contains(T item)
        {
            PLinkedListNode<T> node = Head;
            while (node != null)
            {
                if (node.DataItem.Equals(item))
                    return true;
                node = node.NextNode;
            }
            return false;
        }

        /// <summary>
        /// Disposes each node in the list (clearing its data) and resets the count.</summary>
        public void Dispose()
        {
            // Next is read before disposing, because Dispose clears only the data; links and Head
            // stay in place.
            PLinkedListNode<T> node = Head;
            while (node != null)
            {
                PLinkedListNode<T> temp = node.NextNode;
                node.Dispose();
                node = temp;
            }
            Count = 0;
        }

        /// <summary>
        /// Flatten this list into a string, for debugging purposes.</summary>
        /// <returns></returns>
        public override string ToString()
        {
            StringBuilder sb = new StringBuilder();
            PLinkedListNode<T> node = Head;
            int count = 0;
            // At most 32 items are printed, to bound the debug output.
            while (node != null && count < 32)
            {
                if (sb.Length > 0)
                    sb.Append(", ");
                sb.Append(node.DataItem.ToString());
                node = node.NextNode;
                count++;
            }
            return sb.ToString();
        }
        #endregion

        #region IEnumerable<PLinkedListNode<T>> Members

        public IEnumerator<PLinkedListNode<T>> GetEnumerator()
        {
            for (PLinkedListNode<T> node = Head; node != null; node = node.NextNode)
                yield return node;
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
