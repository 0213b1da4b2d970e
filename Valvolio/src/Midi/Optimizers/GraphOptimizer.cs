/*
 * Assigns playable locations to a group of MIDI chords on an instrument. Initialize must run
 * first: it stores the instrument and builds a weighted graph over the instrument's note
 * locations. FindBestProgression refuses to run until that instrument is stored. It then attaches
 * a ChordLocations list to each chord and a GroupLocations list to the whole group, and those
 * classes do the ranking. A separate recursive search keeps the cheapest sequence of chord
 * locations in bestLocations and bestCost, which persist across its calls.
 */
using System;
using System.Collections.Generic;
using Valvolio.Collections;
using Valvolio.Midi.Chords;
using Valvolio.Midi.Instruments;

namespace Valvolio.Midi.Optimizers
{
    public class GraphOptimizer : IOptimizer 
    {
        /// <summary>
        /// Holds one vertex per InstrumentNote returned by the instrument, keyed by that note's
        /// index in the returned list.
        /// </summary>
        internal PWeightedGraph<AbstractNoteLocation, int> graph = null;

        /// <summary>
        /// Results of progressionHelper: a copy of the cheapest full progression found so far and
        /// its total cost.
        /// </summary>
        List<PlayChord> bestLocations = null;
        int bestCost = 0;

        public GraphOptimizer()
        {
        }

        #region Properties

        private AbstractInstrument Instrument { get; set; }

        #endregion Properties

        #region Methods

        public void Initialize(AbstractInstrument Instrument)
        {
            int i = 0;

            this.Instrument = Instrument;

            List<InstrumentNote> instrumentNoteLocations = Instrument.GetAllNoteLocations();
            graph = new PWeightedGraph<AbstractNoteLocation, int>(instrumentNoteLocations.Count);

            // Only the first entry of each note's NoteLocations becomes a vertex, so other
            // locations of the same note are not in the graph.
            foreach (InstrumentNote noteLocation in instrumentNoteLocations)
                graph.AddVertex(i++, noteLocation.NoteLocations[0]);

            // build initial graph
            i = 0;
            for (; i < instrumentNoteLocations.Count; i++)
            {
                // Because j starts at i, each unordered pair is visited once, and every vertex
                // also gets an edge to itself with cost 0.
                for (int j = i; j < instrumentNoteLocations.Count; j++)
                {
                    AbstractNoteLocation ni = instrumentNoteLocations[i].NoteLocations[0];
                    AbstractNoteLocation nj = instrumentNoteLocations[j].NoteLocations[0];

                    // The weight is the absolute value of the summed differences, not the sum of
                    // absolute differences. For example, major 3 / minor 1 against major 1 / minor
                    // 4 gives 2 + (-3) = -1, which is stored as 1.
                    int cost = ni.CostMajor - nj.CostMajor + (ni.CostMinor - nj.CostMinor);
                    if (cost < 0)
                        cost = -cost;

                    graph.AddEdge(i, j, cost, true);
                }
            }
        }

        public void FindBestProgression(MidiChordGroup ChordGroup)
        {
            if (this.Instrument == null)
                throw new Exception("Initialize() method must be called first with an instance of an Instrument");

            ChordLocations cl;
            // The per-chord lists are built first because GroupLocations reads
            // chord.ChordLocations for every chord of the group.
            foreach (MidiChord chord in ChordGroup)
            {
                cl = new ChordLocations(this.Instrument);
                cl.BuildLocationList(this.Instrument, chord);
                chord.ChordLocations = cl;
            }
            GroupLocations gl = new GroupLocations(Instrument);
            gl.BuildLocationList(Instrument, ChordGroup);
            ChordGroup.GroupLocations = gl;
        }

        /// <summary>
        /// Searches depth-first over every combination of one location per chord; two chords with 2
        /// and 3 locations give 6 full progressions. The locations list holds the chosen prefix, so
        /// its last item is always the previous chord's choice.
        /// </summary>
        private void progressionHelper(MidiChordGroup chordGroup, int chordIndex, List<PlayChord> locations, int totalCost)
        {
            if (chordIndex >= chordGroup.Count)
            {
                // found a full progression check for lowest cost
                if (totalCost < bestCost)
                {
                    // A fresh list is copied here because locations keeps changing as the search
                    // backtracks.
                    bestLocations = new List<PlayChord>();
                    bestCost = totalCost;
                    foreach (PlayChord chordLocation in locations)
                    {
                        bestLocations.Add(chordLocation);
                    }
                }
                return;
            }

            int newCost;

            MidiChord chord = chordGroup[chordIndex];
            foreach (PlayChord chordLocation in chord.ChordLocations)
            {
                PlayChord cl = chordLocation;
                if (chordIndex > 0)
                {
                    PlayChord lastLocation = locations[chordIndex - 1];

                    // The step cost is the distance between the two chords' midpoints, which are
                    // in thousandths. Major averages 2500 and 4000 with minor averages 1000 and
                    // 1500 cost 1500 + 500 = 2000.
                    newCost = Math.Abs(cl.AverageLocationMajor - lastLocation.AverageLocationMajor) +
                            (Math.Abs(cl.AverageLocationMinor - lastLocation.AverageLocationMinor));
                }
                else
                    newCost = 0;

                locations.Add(cl);
                progressionHelper(chordGroup, chordIndex + 1, locations, totalCost + newCost);
                // Removing the last choice restores the prefix before the next sibling location is
                // tried.
                locations.RemoveAt(locations.Count - 1);
            }
        }

        #endregion Methods
    }
}
