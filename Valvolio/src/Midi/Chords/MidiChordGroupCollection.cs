using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Valvolio.Midi.Optimizers;
using Valvolio.Midi.Instruments;

namespace Valvolio.Midi.Chords
{
    //================================
    //================================
    //================================

    /// <summary>
    /// List of MidiChordGroup objects.
    /// </summary>
    /// <remarks>
    /// MidiChordGroup objects are comprised of lists of MidiChord objects.  MidiChord objects 
    /// are comprised of lists on MidiNotes.
    /// </remarks>
    public class MidiChordGroupCollection : List<MidiChordGroup>
    {
        /// <summary>
        /// Value of time between MidiChord objects that causes them to be
        /// placed into a different MidiChordGroup object.
        /// </summary>
        private const int MillisecondsBetweenGroups = 500;
        private const int MeasuresPerGroup = 1;

        private static int[] bestGroupLocation;
        private int iter;
        private static int bestScore;


        //================================
        /// <summary>
        /// Constructor.
        /// </summary>
        public MidiChordGroupCollection(AbstractInstrument Instrument)
        {
            this.Instrument = Instrument;
            this.UniqueChordGroups = new Dictionary<MidiChordGroup, int>();
            this.SplitBy = SplitGroupsBy.MeasureAndTimeGap;
        }     
        //================================
        /// <summary>
        /// Constructor.
        /// </summary>
        public MidiChordGroupCollection(AbstractInstrument Instrument, IOptimizer Optimizer) 
            : this(Instrument)
        {
            this.Optimizer = Optimizer;
        }
        //================================
        //================================
        //================================

        private AbstractInstrument Instrument { get; set; }
        public IOptimizer Optimizer { get; internal set; }
        /// <summary>
        /// Value can be: Measure, TimeGap, MeasureAndTimeGap
        /// </summary>
        public SplitGroupsBy SplitBy { get; internal set; }

        /// <summary>
        ///  This is a dictionary of all unique MidiChordGroup object, and a count of how
        ///  many of each are found in the MidiChordGroups list.
        /// </summary>
        public Dictionary<MidiChordGroup, int> UniqueChordGroups { get; private set; }

        //================================
        //================================
        //================================

        /// <summary>
        /// Split all MidiChord objects into MidiChordGroup objects each holding one
        /// or more MidiChord objects.
        /// </summary>
        /// <remarks>
        /// MidiChordGroup objects are used to build a list of note locations playable
        /// in a selected instrument/tuning scheme.  
        /// </remarks>
        public void BuildChordGroups (MidiChordCollection MidiChords)
        {
            MidiChordGroup grp;
            bool afterTimeGap, splitMeasure;
            int measureBarCount=0;

            //----------------
            // Start 1st chord in 1st group.
            //----------------
            grp = new MidiChordGroup(true);
            // MidiChords must hold at least one chord; an empty collection throws here before the
            // loop runs.
            grp.Add(MidiChords[0]);
            this.Add (grp);

            //----------------
            // For each chord (after 1st).
            //----------------
            for (var i = 1; i < MidiChords.Count; i++)
            {
                //--------
                // First see if this chord is separated far enough in time to
                // require staring a new group.
                //--------
                afterTimeGap = splitMeasure = false;
                if ((this.SplitBy & SplitGroupsBy.TimeGap) != 0)
                {
                    // The gap is measured from the end of the previous chord to the start of this
                    // one, so overlapping chords give a negative gap and never split on time.
                    if (MidiChords[i].StartMilliseconds - MidiChords[i - 1].EndMilliseconds > MillisecondsBetweenGroups)
                        afterTimeGap = splitMeasure = true;
                }
                if ((this.SplitBy & SplitGroupsBy.Measure) != 0)
                {
                    // The count only rises on a chord flagged as first in its measure, so chords
                    // inside a measure stay in the current group.
                    if (MidiChords[i].FirstChordInMeasure)
                        measureBarCount++;

                    // Presently splits every measure - no need to change that because we
                    // line up so many groups for chaining (with startOfChain and endOfChain individually set).
                    if (measureBarCount >= MeasuresPerGroup)
                    {
                        // A time gap and a measure split share this flag; afterTimeGap stays true
                        // only when the gap caused the split.
                        splitMeasure = true;
                        measureBarCount = 0;
                    }
                }

                //--------
                // If key split by measure/time gap, or both, then start a new MidiChord group.
                //--------
                if (splitMeasure)
                {
                    grp = new MidiChordGroup(afterTimeGap);
                    this.Add(grp);
                }
                // Every chord lands in exactly one group; the current group is reused until a
                // split replaces it.
                grp.Add(MidiChords[i]);
            }


            //----------------
            // Create collection of unique MidiChordGroup objects and their counts
            //----------------
            int cnt = 0;
            foreach (MidiChordGroup chordGroup in this)
            {
                // Grouping relies on MidiChordGroup equality and hashing, so equal groups from
                // different places in the song share one dictionary entry and count.
                if (this.UniqueChordGroups.TryGetValue (chordGroup, out cnt))
                    this.UniqueChordGroups[chordGroup] = cnt + 1;
                else
                    this.UniqueChordGroups.Add(chordGroup, 1);
            }
        }

        /// <summary>
        /// BuildChordGroups must run first; with no unique groups the search arrays are empty.
        /// </summary>
        public void OptimizeNoteLocations()
        {
            int cnt;
            List<MidiChordGroup> tmpChordGrps = new List<MidiChordGroup>();

            // Throw an exception if Optimizer has not been set.
            if (Optimizer == null)
                throw new Exception("Optimizer property not set");

            //----------------
            // Initialize the Optimizer
            //----------------
            Optimizer.Initialize(this.Instrument);

            //----------------
            // Find the LocationGroup and CostGroup for each unique MidiChordGroup.
            //----------------
            int uniqueId = 0;
            MidiChordGroup chordGroup;
            // The dictionary key order fixes each UniqueGroupIndex, and the later loop matches
            // that same order when it counts ix.
            foreach (MidiChordGroup u in this.UniqueChordGroups.Keys)
            {
                chordGroup = u;
                chordGroup.UniqueGroupIndex = uniqueId;
                // FindBestProgression is expected to fill GroupLocations on the unique group
                // before it is shared below.
                this.Optimizer.FindBestProgression (chordGroup);
                Console.WriteLine("Unique Group " + uniqueId + "  Notes/Chords=" + chordGroup .Count + 
                                            "  Locations=" + chordGroup .GroupLocations.Count);
                tmpChordGrps.Add(chordGroup);
                uniqueId++;
            }
            
            //----------------
            //----------------
            //----------------
            Console.WriteLine("");
            // Marks which unique groups have already had their first occurrence flagged, indexed
            // in dictionary key order.
            bool[] foundFirstUnique = new bool[this.UniqueChordGroups.Count];
            foreach (MidiChordGroup chordGrp in this)
            {
                int ix = 0;
                foreach (MidiChordGroup u in this.UniqueChordGroups.Keys)
                {
                    chordGroup = u;
                    if (chordGroup.Equals(chordGrp))
                    {
                        // The key may be this very group, whose locations are already set, so only
                        // the other copies pick up the shared list and index.
                        if (chordGrp.GroupLocations == null)
                        {
                            chordGrp.GroupLocations = chordGroup.GroupLocations;
                            chordGrp.UniqueGroupIndex = chordGroup.UniqueGroupIndex;
                        }
                        // Only the first occurrence in song order gets the flag; findBest chooses
                        // a location there and reuses it for later copies.
                        if (!foundFirstUnique[ix])
                        {
                            chordGrp.FirstInUniqueGroupList = true;
                            foundFirstUnique[ix] = true;
                        }
                        break;
                    }
                    ix++;
                }    
            }

            
            //----------------
            //----------------
            //----------------
            uniqueId = 0;
            foreach (MidiChordGroup chordGrp in this)
            {
                if (this.UniqueChordGroups.TryGetValue(chordGrp, out cnt))
                    Console.WriteLine("Group " + uniqueId + " one of " + cnt + " Notes/Chords=" + chordGrp.Count +
                        " Locations=" + chordGrp.GroupLocations.Count + " UIdx=" + chordGrp.UniqueGroupIndex);
                else
                    Console.WriteLine("Group " + uniqueId + " not found");
                uniqueId++;
            }

            //----------------
            //----------------
            //----------------
            int[] selectedGroupLocation = new int[tmpChordGrps .Count];
            // One selected location per unique group, not per group, so repeated passages are
            // played the same way.
            bestGroupLocation = new int[tmpChordGrps .Count];
            // Starting at int.MaxValue means the first complete path always becomes the best.
            bestScore = int.MaxValue;
            iter = 0;
            MessageBox.Show("Find Best");
            // Recursion depth equals the number of groups in the song, one call per group.
            this.findBest(0, null, 0, selectedGroupLocation);
            MessageBox.Show("Done Finding Best");
            Console.WriteLine("Best");
            Console.WriteLine("====");
            int sU = 0;
            foreach (int i in bestGroupLocation)
                Console.WriteLine((sU++) + ": " + i);
        }

        /// <summary>
        /// Depth-first walk over groups in song order, adding the movement between consecutive
        /// chosen PlayGroups to the score.
        /// </summary>
        private void findBest(int scoreSoFar, PlayGroup prevPg, int index, int[] selectedGroupLocation)
        {
            // Reaching past the last group means a full path; only a strictly lower score replaces
            // the stored best.
            if (index >= Count)
            {
                if (scoreSoFar < bestScore)
                {
                    bestScore = scoreSoFar;
                    MessageBox.Show(Convert .ToString(bestScore));
                    Array.Copy(selectedGroupLocation, bestGroupLocation, selectedGroupLocation.Length);
                }
                return;
            }

            int score;
            MidiChordGroup chordGrp = this[index];
            int uniqueIndex = chordGrp.UniqueGroupIndex;
            PlayGroup pg;
            iter ++;
            if (chordGrp.FirstInUniqueGroupList)
            {
                // Every location of the unique group is tried at its first occurrence.
                for (int i = 0; i < chordGrp.GroupLocations.Count; i++)
                {
                    pg = chordGrp.GroupLocations[i];
                    if (prevPg != null)
                        score = Math.Abs(prevPg.AverageLocationMajor - pg.AverageLocationMajor) + Math.Abs(prevPg.AverageLocationMinor - pg.AverageLocationMinor);
                    else
                        score = 0;
                    selectedGroupLocation[uniqueIndex] = i;
                    this.findBest(scoreSoFar + score, pg, index + 1, selectedGroupLocation);
                }
            }
            else
            {
                // Later copies reuse the location picked at the first occurrence, which always
                // comes earlier in song order.
                pg = chordGrp.GroupLocations[selectedGroupLocation[uniqueIndex]];
                if (prevPg != null)
                    score = Math.Abs(prevPg.AverageLocationMajor - pg.AverageLocationMajor) + Math.Abs(prevPg.AverageLocationMinor - pg.AverageLocationMinor);
                else
                    score = 0;
                this.findBest(scoreSoFar + score, pg, index + 1, selectedGroupLocation);
            }
        }


        //================================
        //================================
        //================================

        public enum SplitGroupsBy { Measure = 1, TimeGap = 2, MeasureAndTimeGap = 1 | 2 }
    }
}
