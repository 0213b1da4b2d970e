using System;
using System.Collections.Generic;

namespace Valvolio.Collections
{
    /// <summary>
    /// Tree node with a fixed number of child slots; an empty slot is null. Searches compare keys
    /// through IComparable and return the first node whose key compares equal, or null.
    /// </summary>
    public abstract class PAbstractTreeNode<K, T> : IDisposable where K : IComparable<K>
    {
        /// <summary>
        /// Called before a node is accepted; false skips the node and everything below it.
        /// </summary>
        public delegate bool NodeVisiting(PAbstractTreeNode<K, T> node);

        protected PAbstractTreeNode(int childCount, K key, T value)
        {
            Children = new PAbstractTreeNode<K, T>[childCount];
            Key = key;
            Value = value;
        }

        protected PAbstractTreeNode<K, T>[] Children { get; private set; }

        public K Key { get; private set; }

        public T Value { get; set; }

        /// <summary>
        /// Visits this node, then each child subtree in slot order.
        /// </summary>
        public PAbstractTreeNode<K, T> DepthFirstSearch(K key, NodeVisiting visiting)
        {
            if (visiting != null && visiting(this) == false)
                return null;
            if (Key.CompareTo(key) == 0)
                return this;
            foreach (PAbstractTreeNode<K, T> child in Children)
            {
                PAbstractTreeNode<K, T> result = child == null ? null : child.DepthFirstSearch(key, visiting);
                if (result != null)
                    return result;
            }
            return null;
        }

        /// <summary>
        /// Visits the tree level by level, each level in slot order.
        /// </summary>
        public PAbstractTreeNode<K, T> BreadthFirstSearch(K key, NodeVisiting visiting)
        {
            Queue<PAbstractTreeNode<K, T>> pending = new Queue<PAbstractTreeNode<K, T>>();
            pending.Enqueue(this);
            while (pending.Count > 0)
            {
                PAbstractTreeNode<K, T> node = pending.Dequeue();
                if (visiting != null && visiting(node) == false)
                    continue;
                if (node.Key.CompareTo(key) == 0)
                    return node;
                foreach (PAbstractTreeNode<K, T> child in node.Children)
                    if (child != null)
                        pending.Enqueue(child);
            }
            return null;
        }

        /// <summary>
        /// Releases the whole subtree below this node.
        /// </summary>
        public void Dispose()
        {
            for (int i = 0; i < Children.Length; i++)
            {
                if (Children[i] != null)
                    Children[i].Dispose();
                Children[i] = null;
            }
        }
    }
}
