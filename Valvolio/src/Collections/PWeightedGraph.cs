/*
 * Holds a fixed number of vertex slots and an adjacency matrix of weighted edges, and finds a path
 * between two stored values by depth-first search. AddVertex and AddEdge fill slots by index, and
 * an empty slot or cell stays null. FindPath resets the Visited flags and pushes the start value.
 * FindPathDfs then marks vertices and keeps the current path on a stack, which FindPath turns into
 * an array. Weights are stored but the search does not read them.
 */
using System;

namespace Valvolio.Collections
{
    public class PWeightedGraph<T, W> where T : IComparable<T> where W : IComparable<W>
    {
        private PGraphVertex<T>[] vertices;     // vector of vertices
        private PWeightedEdge<W>[,] matrix;     // edge matrix
        private int numVertex;          // number of vertices in graph

        public PWeightedGraph(int NumberOfVertices)
        {
            this.NumberOfVertices = NumberOfVertices;
            Vertices = new PGraphVertex<T>[NumberOfVertices];
            AdjacencyMatrix = new PWeightedEdge<W>[NumberOfVertices, NumberOfVertices];
        }

        public PGraphVertex<T>[] Vertices {
            get { return vertices; }
            internal set { vertices = value; }
        }

        public PWeightedEdge<W>[,] AdjacencyMatrix {
            get { return matrix; }
            internal set { matrix = value; }
        }

        public int NumberOfVertices {
            get { return numVertex; }
            set { numVertex = value; }
        }

        /// <summary>
        /// Each call puts a new edge object in the cell and replaces any earlier edge. With
        /// Bidirectional the reverse cell gets its own object with the same weight, so ValidPath
        /// can be changed per direction.
        /// </summary>
        public void AddEdge(int Start, int End, W Weight, bool Bidirectional)
        {
            AdjacencyMatrix[Start, End] = new PWeightedEdge<W>(Weight);
            if (Bidirectional) AdjacencyMatrix[End, Start] = new PWeightedEdge<W>(Weight);
        }

        /// <summary>
        /// Both directions are always set, Weight from Start to End and RevWeight from End to
        /// Start, whatever Bidirectional holds.
        /// </summary>
        public void AddEdge(int Start, int End, W Weight, W RevWeight, bool Bidirectional)
        {
            AddEdge(Start, End, Weight, false);
            AddEdge(End, Start, RevWeight, false);
        }

        public void AddEdge(int Start, int End, W Weight)
        {
            AddEdge(Start, End, Weight, true);
        }

        public void AddVertex(int Index, T Value)
        {
            Vertices[Index] = new PGraphVertex<T>(Value);
        }

        // Set each vertex Visited value to false
        public void ClearVisited()
        {
            foreach (PGraphVertex<T> Node in Vertices)
                 if (Node != null)
                    Node.Visited = false;
        }

        /// <summary>
        /// Returns the vertex values from Value1 to Value2 along the first depth-first path found,
        /// or null when there is none, as when the start value is absent (FindIndex gives -1).
        /// </summary>
        public T[] FindPath(T Value1, T Value2)
        {
            // If Value2 is absent, index2 stays -1 and no vertex index equals it, so the search
            // exhausts every reachable vertex and returns null.
            int index1 = FindIndex(Value1);
            int index2 = FindIndex(Value2);
            if (index1 < 0) return null;
            PStack<T> resultStack = new PStack<T>();
            ClearVisited();
            resultStack.Push(Vertices[index1].Value);
            if (FindPathDfs(index1, index2, resultStack) == false)
                return null;
            // The end value is on top of the stack, so filling from the last index down puts the
            // start value at result[0]. For the path 0, 2, 5 the pops give 5, 2, 0 into result[2],
            // result[1], result[0].
            T[] result = new T[resultStack.Count];
            int i = resultStack.Count;
            while (i-- > 0)
                result[i] = resultStack.Pop();
            return result;
        }

        private bool FindPathDfs(int index1, int index2, PStack<T> resultStack)
        {
            PGraphVertex<T> CurNode = Vertices[index1];
            if (CurNode == null)
                return false;
            if (index1 == index2)
                return true;
            // A vertex already visited yields false, which stops cycles. Flags are not cleared on
            // backtracking, so each vertex is expanded at most once per FindPath.
            if (CurNode.Visited == false)
            {
                CurNode.Visited = true;
                // Neighbours are tried in index order, so the result is the first path found in
                // that order, not the shortest or lightest. An edge counts only when ValidPath is
                // set and the target slot is filled.
                for (int j = 0; j < NumberOfVertices; j++)
                    if (AdjacencyMatrix[index1, j] != null && AdjacencyMatrix[index1, j].ValidPath && Vertices[j] != null)
                    {
                        resultStack.Push(Vertices[j].Value);
                        if (FindPathDfs(j, index2, resultStack))
                            return true;
                        resultStack.Pop();
                    }
            }
            return false;
        }

        public PGraphVertex<T> Find(T Value)
        {
            for (int i = 0; i < NumberOfVertices; i++)
                if (Vertices[i] != null && Vertices[i].Value.Equals(Value))
                    return Vertices[i];
            return null;
        }

        private int FindIndex(T Value)
        {
            for (int i = 0; i < NumberOfVertices; i++)
                if (Vertices[i] != null && Vertices[i].Value.Equals(Value))
                    return i;
            return -1;
        }

        /// <summary>
        /// Edge stored in a matrix cell. ValidPath starts true and can switch the edge off for
        /// FindPath without removing it.
        /// </summary>
        public class PWeightedEdge<K>
        {
            #region Private Members
            private bool bValidPath;
            private K weight;
            #endregion

            public PWeightedEdge(K Weight)
            {
                ValidPath = true;
                this.Weight = Weight;
            }

            public bool ValidPath {
                get { return bValidPath; }
                set { bValidPath = value; }
            }

            public K Weight {
                get { return weight; }
                set { weight = value; }
            }
        }
    }
}
