using System;

namespace Valvolio.Collections
{
    /// <summary>Represents a Graph data structure (made for unweighted graphs).</summary>
    /// <typeparam name="T">Represents the generic type used in the Graph operations.</typeparam>
    public class PGraph<T> where T : IComparable<T>
    {
        /// <summary>Constructor with the number of total vertices as parameter.</summary>
        /// <param name="NumberOfVertices">Total vertices in the graph (graph's capacity).</param>
        public PGraph(int NumberOfVertices)
        {
            // The vertex array and the n-by-n matrix both take this size, so memory grows with the
            // square of the vertex count. For example, 1000 vertices need a million matrix cells.
            this.NumberOfVertices = NumberOfVertices;
            Vertices = new PGraphVertex<T>[NumberOfVertices];
            AdjacencyMatrix = new bool[NumberOfVertices, NumberOfVertices];
        }

        /// <summary>Represents the graph's vertices.</summary>
        private PGraphVertex<T>[] vertices;

        /// <summary>Represents the graph's adjacency matrix</summary>
        private bool[,] adjacencyMatrix;

        /// <summary>Represents the number of vertices (graph's capacity).</summary>
        private int numberOfVertices;

        #region Properties

        /// <summary>Gets or sets the graph's vertices.</summary>
        public PGraphVertex<T>[] Vertices { get => vertices; internal set => vertices = value; }

        /// <summary>Gets the graph's adjacency matrix.</summary>
        public bool[,] AdjacencyMatrix { get => adjacencyMatrix; internal set => adjacencyMatrix = value; }

        /// <summary>Gets or sets the graph's number of vertices (capacity).</summary>
        public int NumberOfVertices { get => numberOfVertices; set => numberOfVertices = value; }
        #endregion



        /// <summary>Adds an edge to the graph representing the pairs of indexes.</summary>
        /// <param name="Start">Edge's first vertex index.</param>
        /// <param name="End">Edge's second vertex index.</param>
        /// <remarks>This is an unweighted graph so the edges have no weight, they are just added.</remarks>
        public void AddEdge(int Start, int End, bool Bidirectional)
        {
            // No bounds check beyond the array's own; an index outside 0..NumberOfVertices-1
            // throws IndexOutOfRangeException.
            AdjacencyMatrix[Start, End] = true;
            if (Bidirectional)
                AdjacencyMatrix[End, Start] = true;
        }

        /// <summary>Adds an edge to the graph representing the pairs of indexes.</summary>
        /// <param name="Start">Edge's first vertex index.</param>
        /// <param name="End">Edge's second vertex index.</param>
        /// <remarks>This is an unweightewd graph so the edges have no weight, tey are just added.</remarks>
        public void AddEdge(int Start, int End)
        {
            // The short overload always adds the edge in both directions.
            AddEdge(Start, End, true);
        }

        /// <summary>Adds a vertex to our graph representing a vertex at index 'Index' containing the generic value of our Graph.</summary>
        /// <param name="Index">Index representing our new vertex.</param>
        /// <param name="Value">Generic value of our Graph data structure.</param>
        public void AddVertex(int Index, T Value)
        {
            // Replaces any vertex already at this index; existing edges stay in the matrix.
            Vertices[Index] = new PGraphVertex<T>(Value);
        }

        /// <summary>Clears the visited flags.</summary>
        public void ClearVisited()
        {
            foreach(PGraphVertex<T> currentVertex in Vertices)
            {
                // Slots with no vertex are skipped, because the array may be sparse.
                if(currentVertex!=null)currentVertex.Visited = false;
            }
        }

        /// <summary>Finds a path for Depth First Search between the source value and the target value.</summary>
        /// <param name="Value1">Search start value.</param>
        /// <param name="Value2">Search end value.</param>
        /// <returns>An array of vertices representing the path between the two vertices.</returns>
        public T[] FindPath(T Value1, T Value2)
        {
            // The first vertex with an equal value wins; a missing value gives -1, and a missing
            // start value gives no path.
            int index1 = FindIndex(Value1);
            int index2 = FindIndex(Value2);
            if (index1 < 0) return null;

            // The path stack uses the default stack capacity, so a path longer than 4096 vertices
            // overflows it.
            PStack<T> pathStack = new PStack<T>();

            // Visited flags are shared state on the vertices, so they are reset before every
            // search, and concurrent searches on one graph interfere.
            ClearVisited();

            // The start value is pushed first so the popped array begins with the source.
            pathStack.Push(Vertices[index1].Value);

            // A search that finds no path returns null rather than an empty array.
            if (!FindPathDfs(index1, index2, pathStack))
                return null;

            T[] result = new T[pathStack.Count];
            int i = pathStack.Count;
            while (i-- > 0) result[i] = pathStack.Pop();
            return result;
        }

        /// <summary>Finds a path for Depth First Search between the source value and the target value.</summary>
        /// <param name="index1">Search start vertex index.</param>
        /// <param name="index2">Search end vertex index.</param>
        /// <param name="resultStack">Search result stack. If the path could not be found this is empty.</param>
        /// <returns>Returns true if the path search was successful, otherwise returns false.</returns>
        private bool FindPathDfs(int index1, int index2, PStack<T> resultStack)
        {
            // A missing vertex ends the branch (the loop below skips edges to empty slots). This is
            // checked before the equality test, so a path to an empty slot is never reported.
            if (Vertices[index1] == null)
                return false;

            // Reached before the visited check, so the target counts as found even if it was
            // marked earlier.
            if (index1 == index2)
                return true;

            // The visited mark stops cycles from recursing forever. Recursion depth can reach the
            // vertex count.
            if (!Vertices[index1].Visited)
            {
                Vertices[index1].Visited = true;

                for (int i = 0; i < NumberOfVertices; i++)
                {
                    if(AdjacencyMatrix[index1,i] && Vertices[i] != null)
                    {
                        // The neighbour is pushed before recursing and popped on failure, so the
                        // stack always holds the current branch.
                        resultStack.Push(Vertices[i].Value);
                        if(FindPathDfs(i, index2, resultStack))
                            return true;
                        resultStack.Pop();
                    }
                }
            }
            return false;
        }

        /// <summary>Finds the vertex that represents a value.</summary>
        /// <param name="Value">Vertex representative generic value.</param>
        /// <returns>Returns the first vertex that represents that value, if no vertex is found returns null.</returns>
        public PGraphVertex<T> Find(T Value)
        {
            for (int i = 0; i < NumberOfVertices; i++)
            {
                if (Vertices[i] != null && Vertices[i].Value.Equals(Value))
                    return Vertices[i];
            }
            return null;
        }

        /// <summary>Finds a vertex index representing a value in our Graph.</summary>
        /// <param name="Value">Vertex value representativeness.</param>
        /// <returns></returns>
        private int FindIndex(T Value)
        {
            for (int i = 0; i < NumberOfVertices; i++)
            {
                // Empty slots are skipped; matching uses Equals, not CompareTo.
                if (Vertices[i] != null && Vertices[i].Value.Equals(Value))
                    return i;
            }
            return -1;
        }
    }
}
