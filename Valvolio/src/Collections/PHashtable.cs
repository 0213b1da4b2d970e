using System;
using System.Collections.Generic;

namespace Valvolio.Collections
{
    /// <summary>
    /// Separate-chaining table whose bucket count is fixed at construction. Chains just grow longer
    /// as items are added, because it never rehashes.
    /// </summary>
    public class PHashtable<K, V> : IEnumerable<KeyValuePair<K, V>>, IDisposable 
        where K : IComparable<K>
    {
        #region Constructors

        public const int DefaultCapacity = 16384;

        /// <summary>
        /// Not referenced by the shown methods; bucket selection uses Capacity only.
        /// </summary>
        private const int HashPrime = 49157;

        /// <summary>
        /// A null bucket means empty. Buckets are created on first Add and nulled again when their
        /// last item is removed.
        /// </summary>
        public PLinkedList<KeyValuePair<K, V>>[] hashTable;

        public PHashtable()
            : this(DefaultCapacity)
        { }

        private Type keyType = typeof(K);

        /// <summary>
        /// Creates a new instance of Hashtable.</summary>
        /// <param name="capacity">Number of buckets of the new hashtable.</param>
        public PHashtable(int capacity)
        {
            Capacity = capacity;
            hashTable = new PLinkedList<KeyValuePair<K, V>>[Capacity];
            Count = 0;
        }
        #endregion





        #region Properties

        public int Capacity { get; internal set; }

        public int Count { get; set; }

        public V this[K key]
        {
            get
            {
                // A null key throws from GetHashCode here rather than reporting "Invalid Key".
                var list = hashTable[getHashCode(key)];
                if (list == null)
                    throw new Exception("Invalid Key");

                var node = getLinkedListNode(list, key);
                if (node == null)
                    throw new Exception("Invalid Key");

                return node.DataItem.Value;
            }
        }

        /// <summary>
        /// Attempts to get a value for the specified key.</summary>
        /// <returns>True if a value was found.</returns>
        public bool TryGetValue(K key, out V value)
        {
            var list = hashTable[getHashCode(key)];
            if (list != null)
            {
                var node = getLinkedListNode(list, key);
                if (node != null)
                {
                    value = node.DataItem.Value;
                    return true;
                }
            }
            value = default(V);
            return false;
        }

        public System.Collections.Generic.List<K> Keys
        {
            get
            {
                List<K> keys = new List<K>();
                foreach (KeyValuePair<K, V> kvp in this)
                    keys.Add(kvp.Key);
                return keys;
            }
        }

        /// <summary>Gets the hash collision rate as a value between 0 (no collisions)
        /// and <i>size</i> (a single bucket containing <i>size</i> items). A
        /// good hash scheme will have a value of about 1.0 or less depending on
        /// how much space has been reserved. A poor hash scheme will have a collision
        /// rate greater than 1.0.</summary>
        public double CollisionRate
        {
            get
            {
                if (Count > 0)
                {
                    int collisions = 0;
                    for (int i = 0; i < Capacity; i++)
                    {
                        if (hashTable[i] != null)
                            collisions += hashTable[i].Count - 1; // -1 ...first item is not a collision
                    }
                    return ((double)collisions) / Count;
                }
                else
                    return 0;
            }
        }

        #endregion





        #region Methods

        /// <summary>
        /// Add a key-value pair.</summary>
        /// <param name="key"></param>
        /// <param name="value"></param>
        public void Add(K key, V value)
        {
            int hash = getHashCode(key);
            if (hashTable[hash] == null)
                hashTable[hash] = new PLinkedList<KeyValuePair<K, V>>();
            // Duplicate keys are not rejected. A second Add with the same key appends another
            // pair, and lookups return the first one added.
            hashTable[hash].Add(new KeyValuePair<K, V>(key, value));
            Count++;
        }

        /// <summary>
        /// Check if the hashtable contains a key. Similar to TryGetValue.</summary>
        /// <param name="key"></param>
        /// <returns>true if the hashtable has a specific key.</returns>
        public bool Contains(K key)
        {
            var list = hashTable[getHashCode(key)];
            return list == null ? false : getLinkedListNode(list, key) != null;
        }

        /// <summary>Removes a key-value pair from the hashtable.</summary>
        /// <param name="key"></param>
        public void Remove(K key)
        {
            int hash = getHashCode(key);
            var list = hashTable[hash];
            if (list == null)
                throw new Exception("Invalid Key");

            var node = getLinkedListNode(list, key);
            if (node == null)
                throw new Exception("Invalid Key");

            // List.Remove matches the whole pair with Equals, so the first pair equal to this
            // node's key and value is the one removed.
            list.Remove(node.DataItem);
            Count--;

            // Empty buckets go back to null so Used, MaxDepth and the null checks stay accurate.
            if (list.Count == 0)
            {
                list.Dispose();
                hashTable[hash] = null;
            }
        }

        /// <summary>Gets the hash code for the specified object.</summary>
        /// <param name="item">An object.</param>
        /// <returns>A hash code for the object that fits in the hashtable.</returns>
        private int getHashCode(object item)
        {
            // The cast to uint keeps negative hash codes in range. For example, -7 becomes
            // 4294967289 before the modulo, so the index is never negative.
            return (int)(((uint)item.GetHashCode()) % (uint)Capacity);
        }

        private PLinkedListNode<KeyValuePair<K, V>> getLinkedListNode(PLinkedList<KeyValuePair<K, V>> list, K key)
        {
            PLinkedListNode<KeyValuePair<K, V>> node = list.Head;
            while (node != null)
            {
                KeyValuePair<K, V> kvp = node.DataItem;
                // Keys compare by Equals, so K must override Equals consistently with GetHashCode.
                if (key.Equals(kvp.Key))
                    break;
                node = node.NextNode;
            }
            return node;
        }
        #endregion
        #region IDisposable Members

        public void Dispose()
        {
            // Count and the array are not reset, so the table is only fit for discarding
            // afterwards.
            if (hashTable != null)
            {
                for (int i = 0; i < Capacity; i++)
                {
                    if (hashTable[i] != null)
                    {
                        hashTable[i].Dispose();
                        hashTable[i] = null;
                    }
                }
            }
        }
        #endregion
        #region Statistics

        /// <summary>Gets the maximum linked list depth.</summary>
        public int MaxDepth
        {
            get
            {
                int maxDepth = 0;
                for (int i = 0; i < Capacity; i++)
                {
                    if (hashTable[i] != null)
                    {
                        if (hashTable[i].Count > maxDepth)
                            maxDepth = hashTable[i].Count;
                    }
                }
                return maxDepth;
            }
        }

        /// <summary>Gets the number of buckets being used (used by the hash function).</summary>
        public int Used
        {
            get
            {
                int usedCount = 0;
                for (int i = 0; i < Capacity; i++)
                {
                    if (hashTable[i] != null)
                    {
                        usedCount++;
                    }
                }
                return usedCount;
            }
        }
        #endregion
        #region IEnumerable<KeyValuePair<K,V>> Members
        public IEnumerator<KeyValuePair<K, V>> GetEnumerator()
        {
            // Buckets are visited in index order, so the enumeration order follows hash values,
            // not insertion order.
            for (int i = 0; i < Capacity; i++)
            {
                if (hashTable[i] != null)
                {
                    foreach (PLinkedListNode<KeyValuePair<K, V>> node in hashTable[i])
                        yield return node.DataItem;
                }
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
