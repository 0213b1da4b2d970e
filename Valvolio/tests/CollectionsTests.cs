/*
 * Exercises the collection types through their public members: stack and queue, linked list and
 * hashtable, bounded heaps, a binary tree searched both ways and then disposed, and plain and
 * weighted graphs. Every test builds its own instances, so no state passes between tests.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Valvolio.Collections;
using Xunit;

public class CollectionsTests
{
    /// <summary>
    /// Removes items until Count reaches zero, so the list shows the whole order in which the heap
    /// hands items out. The heap is left empty.
    /// </summary>
    static List<T> Drain<T>(PAbstractHeap<T> heap) where T : IComparable<T>
    {
        List<T> items = new List<T>();
        while (heap.Count > 0) items.Add(heap.Remove());
        return items;
    }

    [Fact]
    public void StackIsLastInFirstOutAndQueueFirstInFirstOut()
    {
        PStack<int> stack = new PStack<int>();
        PQueue<int> queue = new PQueue<int>();
        foreach (int i in new[] { 1, 2, 3 }) { stack.Push(i); queue.Push(i); }
        Assert.Equal(new[] { 3, 2, 1 }, new[] { stack.Pop(), stack.Pop(), stack.Pop() });
        Assert.Equal(new[] { 1, 2, 3 }, new[] { queue.Pop(), queue.Pop(), queue.Pop() });
        Assert.Equal("Queue empty", Assert.Throws<Exception>(() => queue.Peek()).Message);
    }

    [Fact]
    public void LinkedListAndHashtableAddFindRemove()
    {
        PLinkedList<string> list = new PLinkedList<string>();
        foreach (string s in new[] { "a", "b", "c" }) list.Add(s);
        list.Remove("b");
        Assert.Equal(new[] { "a", "c" }, list.Select(n => n.DataItem));

        PHashtable<string, int> table = new PHashtable<string, int>(8);
        for (int i = 0; i < 30; i++) table.Add("k" + i, i);
        table.Remove("k5");
        int value;
        Assert.Equal(29, table["k29"]);
        Assert.False(table.TryGetValue("k5", out value));
        Assert.Equal(29, table.Count);
        Assert.True(table.MaxDepth > 1);
    }

    [Fact]
    public void FullHeapsKeepTheBestN()
    {
        PMinHeap<int> low = new PMinHeap<int>(4);
        PMaxHeap<int> high = new PMaxHeap<int>(4);
        // With room for 4, the fifth add keeps the best four. The min heap drops 5 and keeps 1 to
        // 4, so its worst kept item, BottomValue, is 4. The max heap drops 5 and keeps 9 down to
        // 6, so its BottomValue is 6.
        foreach (int i in new[] { 1, 5, 3, 2, 4 }) low.Add(i);
        foreach (int i in new[] { 9, 5, 7, 8, 6 }) high.Add(i);
        Assert.Equal(4, low.BottomValue);
        Assert.Equal(6, high.BottomValue);
        Assert.Equal(new[] { 1, 2, 3, 4 }, Drain(low));
        Assert.Equal(new[] { 9, 8, 7, 6 }, Drain(high));
    }

    [Fact]
    public void HeapOrderAndBottomValueFollowSwapsRemoveAndClear()
    {
        // A fixed seed makes the 200 values, and so the outcome, the same on every run.
        Random random = new Random(7);
        int[] values = Enumerable.Range(0, 200).Select(i => random.Next(1000)).ToArray();
        PHeap<int> heap = new PHeap<int>(200);
        foreach (int v in values) heap.Add(v);
        // PHeap hands out the smallest item first, so its BottomValue is the largest item it
        // holds.
        Assert.Equal(values.Max(), heap.BottomValue);
        Assert.Equal(values.OrderBy(v => v), Drain(heap));

        PMinHeap<int> min = new PMinHeap<int>(8);
        foreach (int v in new[] { 1, 5, 3, 2 }) min.Add(v);
        Assert.Equal(5, min.BottomValue);
        // BottomValue must follow Clear. After adding 1, 5, 3, 2 and clearing, it is 8 from the
        // new items, not the old 5. After removing 1 from 1, 2, 9 it is still 9.
        min.Clear();
        min.Add(7);
        min.Add(8);
        Assert.Equal(8, min.BottomValue);
        min.Clear();
        foreach (int v in new[] { 1, 2, 9 }) min.Add(v);
        Assert.Equal(1, min.Remove());
        Assert.Equal(9, min.BottomValue);
    }

    static PTree<int, string> Tree()
    {
        PTree<int, string> tree = new PTree<int, string>();
        // Inserted in this order, the keys form a balanced tree: 50 at the root, 30 and 70 below
        // it, then 20, 40, 60 and 80 as leaves.
        foreach (int k in new[] { 50, 30, 70, 20, 40, 60, 80 }) tree.Add(k, "v" + k);
        return tree;
    }

    [Fact]
    public void TreeSearchesVisitDepthOrBreadthFirst()
    {
        PTree<int, string> tree = Tree();
        List<int> order = new List<int>();
        Assert.Equal("v60", tree.DepthFirstSearch(60, n => { order.Add(n.Key); return true; }).Value);
        // Depth first finishes the 30 subtree (20, 40) before moving to 70, and stops at 60
        // without visiting 80.
        Assert.Equal(new[] { 50, 30, 20, 40, 70, 60 }, order);
        order.Clear();
        Assert.Equal("v60", tree.BreadthFirstSearch(60, n => { order.Add(n.Key); return true; }).Value);
        Assert.Equal(new[] { 50, 30, 70, 20, 40, 60 }, order);
        Assert.Equal("v40", tree.Find(40).Value);
    }

    [Fact]
    public void TreeVisitorFalsePrunesAndMissingKeyGivesNull()
    {
        PTree<int, string> tree = Tree();
        // Returning false at 30 prunes 30 and its child 20, so both searches miss 20. Breadth
        // first still reaches 80 through 70.
        Assert.Null(tree.DepthFirstSearch(20, n => n.Key != 30));
        Assert.Null(tree.BreadthFirstSearch(20, n => n.Key != 30));
        Assert.Equal("v80", tree.BreadthFirstSearch(80, n => n.Key != 30).Value);
        Assert.Null(tree.DepthFirstSearch(55, null));
        PTreeNode<int, string> root = tree.RootNode;
        // The root is taken before Dispose so the test can check that its links were cleared. A
        // second Dispose on the emptied tree must not throw.
        tree.Dispose();
        Assert.Null(root.LeftNode);
        Assert.Equal(0, tree.Count);
        tree.Dispose();
    }

    [Fact]
    public void GraphsFindPathsAndSkipEdgesToEmptySlots()
    {
        PGraph<string> graph = new PGraph<string>(5);
        foreach (int i in new[] { 0, 1, 2 }) graph.AddVertex(i, "v" + i);
        // Slot 4 holds no vertex, so this edge must not break FindPath. No path is expected from
        // v2 back to v0.
        graph.AddEdge(0, 4);
        graph.AddEdge(0, 1);
        graph.AddEdge(1, 2, false);
        Assert.Equal(new[] { "v0", "v1", "v2" }, graph.FindPath("v0", "v2"));
        Assert.Null(graph.FindPath("v2", "v0"));
        Assert.Null(graph.FindPath("v9", "v0"));

        PWeightedGraph<string, int> weighted = new PWeightedGraph<string, int>(4);
        foreach (int i in new[] { 0, 1, 2 }) weighted.AddVertex(i, "v" + i);
        // The edge to the empty slot 3 must likewise be ignored, which leaves the direct edge from
        // 0 to 2 as the path.
        weighted.AddEdge(0, 3, 1);
        weighted.AddEdge(0, 2, 5);
        Assert.Equal(new[] { "v0", "v2" }, weighted.FindPath("v0", "v2"));
        Assert.Null(weighted.FindPath("v9", "v0"));
    }
}
