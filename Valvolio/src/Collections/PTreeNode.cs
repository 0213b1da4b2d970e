/*
 * Binary tree node built on PAbstractTreeNode that exposes slots 0 and 1 of Children as the left
 * and right subtrees PTree links together.
 */
using System;

namespace Valvolio.Collections
{
    public class PTreeNode<K, T> : PAbstractTreeNode<K, T>
        where K : IComparable<K>
    {
        public PTreeNode(K Key, T Value)
            : base(2, Key, Value)
        {
        }


        /// <summary>
        /// PTree places both smaller keys and duplicate keys here.
        /// </summary>
        public PTreeNode<K, T> LeftNode {
            get 
            {
                return (PTreeNode<K, T>)Children[0];
            }
            set
            {
                Children[0] = value;
            }
        }

        public PTreeNode<K, T> RightNode {
            get 
            {
                return (PTreeNode<K, T>)Children[1]; 
            }
            set 
            {
                Children[1] = value;
            } 
        }
    }
}
