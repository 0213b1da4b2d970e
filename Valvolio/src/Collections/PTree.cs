using System;

namespace Valvolio.Collections
{
    /// <summary>
    /// Binary search tree keyed by K; smaller keys go left, larger right, and a duplicate key is
    /// placed directly as the left child of the existing node.
    /// </summary>
    public class PTree<K, T> where K : IComparable<K>
    {
        private int count;
        private PTreeNode<K, T> rootNode;

        public PTree()
        {
            Count = 0;
        }

        public int Count {
            get { return count; }
            private set { count = value; }
        }

        public PTreeNode<K, T> RootNode {
            get { return rootNode; }
            internal set { rootNode = value; }
        }

        public void Add(K Key, T Value)
        {
            Add(new PTreeNode<K, T>(Key, Value));
        }

        public void Add(PTreeNode<K,T> Node)
        {
            // The first node becomes the root; Count rises by one per call whichever branch is
            // taken.
            if (RootNode == null)
                RootNode = Node;
            else
                Add(RootNode, Node);
            Count++;
        }

        private void Add(PTreeNode<K, T> ParentNode, PTreeNode<K, T> Node)
        {
            // cmp > 0 means the existing key is larger, so the new node goes left.
            int cmp = ParentNode.Key.CompareTo(Node.Key);
            if (cmp > 0) // Node belongs to left subtree
            {
                if (ParentNode.LeftNode != null)
                    Add(ParentNode.LeftNode, Node);
                else
                    ParentNode.LeftNode = Node;
            }
            else if (cmp < 0) // Node belongs to right subtree
            {
                if (ParentNode.RightNode != null)
                    Add(ParentNode.RightNode, Node);
                else
                    ParentNode.RightNode = Node;
            }
            else // Key already included, insert the new node as left child
            {
                // The new node takes over the old left subtree, so a node passed in with children
                // of its own has its left child replaced.
                Node.LeftNode = ParentNode.LeftNode;
                ParentNode.LeftNode = Node;
            }
        }

        // Find first node with specified key
        public PTreeNode<K,T> Find(K Key)
        {
            return Find(RootNode, Key);
        }

        /// <summary>
        /// Returns the first node met on the search path whose key compares equal; for duplicates
        /// that is the one nearest the root.
        /// </summary>
        internal PTreeNode<K, T> Find(PTreeNode<K, T> Node, K Key)
        {
            if (Node != null)
            {
                int cmp = Node.Key.CompareTo(Key);
                if (cmp == 0)
                    return Node;
                else if (cmp > 0) // search for Node with Key on left subtree
                {
                    if (Node.LeftNode != null)
                        return Find(Node.LeftNode, Key);
                }
                else if (Node.RightNode != null) // search for Node with Key on right subtree
                    return Find(Node.RightNode, Key);
            }
            return null;
        }

        /// <summary>
        /// Returns null on an empty tree; otherwise the node's own search result is cast back to
        /// PTreeNode.
        /// </summary>
        public PTreeNode<K, T> DepthFirstSearch(K Key, PAbstractTreeNode<K,T>.NodeVisiting Visiting)
        {
            if (RootNode == null) return null;
            return (PTreeNode<K, T>)RootNode.DepthFirstSearch(Key, Visiting);
        }

        public PTreeNode<K, T> BreadthFirstSearch(K Key, PAbstractTreeNode<K,T>.NodeVisiting Visiting)
        {
            if (RootNode == null) return null;
            return (PTreeNode<K, T>)RootNode.BreadthFirstSearch(Key, Visiting);
        }

        public PAbstractTreeNode<K, T> InOrderSearch(T Value, PAbstractTreeNode<K, T>.NodeVisiting Visiting)
        {
            return InOrderSearch(RootNode, Value, Visiting);
        }

        /// <summary>
        /// Searches by value, not key, so it may visit every node; returning null from Visiting
        /// stops the search only within the current subtree's caller chain, and the right subtree
        /// of that node is skipped.
        /// </summary>
        private PAbstractTreeNode<K,T> InOrderSearch(PTreeNode<K,T> Node, T Value, PAbstractTreeNode<K, T>.NodeVisiting Visiting)
        {
            // InOrder Search: 
            //              left first, current node, right last
            // Will always search left first.
            if (Node == null) return null;
            PAbstractTreeNode<K, T> result;
            if (Node.LeftNode != null)
            {
                result = InOrderSearch(Node.LeftNode, Value, Visiting);
                if (result != null) return result;
            }
            // Visiting: if Visiting specified, call it. Visit node if it returns true
            if(Visiting != null && Visiting(Node) == false)
                return null;
            
            // Visit Node
            if (Node.Value.Equals(Value))
                return Node;
            
            // Visit right node
            if (Node.RightNode != null)
            {
                result = InOrderSearch(Node.RightNode, Value, Visiting);
                if (result != null) return result;
            }
            return null;
        }

        public void Dispose()
        {
            // An empty tree has no RootNode, so there is nothing to dispose then.
            if (RootNode != null)
                RootNode.Dispose();
            RootNode = null;
            Count = 0;
        }
    }
}
