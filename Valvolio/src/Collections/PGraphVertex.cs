using System;

namespace Valvolio.Collections
{
    /// <summary>Represents a graph's vertex.</summary>
    /// <typeparam name="T">The generic type representing our Graph's data structure value.</typeparam>
    public class PGraphVertex<T> where T : IComparable<T>
    {
        /// <summary>Constructs a vertex with no value.</summary>
        public PGraphVertex()
        {
            // A new vertex starts unvisited, so it is included in the next search even without
            // ClearVisited.
            Visited = false;
        }

        /// <summary>Constructs a vertex with a value.</summary>
        /// <param name="Value">Vertex value.</param>
        public PGraphVertex(T Value) : this()
        {
            // Graph lookups compare this value with Equals, so equal values on two vertices make
            // only the first one findable.
            this.Value = Value;
        }

        #region Properties

        /// <summary>Represents the vertices value.</summary>
        private T value;

        /// <summary>Represents the visited flags.</summary>
        private bool visited;

        /// <summary>Gets or sets the vertex's value.</summary>
        public T Value { get => value; set => this.value = value; }

        /// <summary>Gets or sets a visited flag that is used on the search algorithms.</summary>
        public bool Visited { get => visited; set => visited = value; }
        #endregion
    }
}
