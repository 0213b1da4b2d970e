/*
 * Models a four-string bass whose note locations are string and fret pairs. The constructor sets
 * Major as the optimized axis. It then calls AddNote once for each fret from 0 through 22 on
 * strings 4 down to 1, and every StringNoteLocation gets the same tuning array. The open strings
 * sit five note numbers apart (28, 33, 38, 43), so most note numbers receive several locations on
 * different strings, which gives the optimizer a choice. ChordLocationsPlayable then accepts or
 * rejects the locations picked for one chord: no string may be used twice, and the fretted notes
 * must fit in a small span.
 */
using System;

namespace Valvolio.Midi.Instruments
{
    //================================
    //================================
    //================================
    public class BassGuitar : AbstractInstrument
    {
        //================================
        /// <summary>
        /// Constructor.
        /// </summary>
        public BassGuitar(int[] TuningAdjustment)
        {
            // The same array is passed to every StringNoteLocation below and indexed by string
            // number in AddNote.
            this.TuningAdjustment = TuningAdjustment;
            // Bass chooses positions by grip across strings rather than staying on one string.
            this.OptimizedAxis = OptimizeAxis.Major;

            //----------------
            // String #4 (E)
            //----------------
            AddNote(28, new StringNoteLocation(4, 0, TuningAdjustment));
            // On string 4 the note number is 28 plus the fret, so fret 1 is 29 and fret 22 is 50.
            AddNote(29, new StringNoteLocation(4, 1, TuningAdjustment));
            AddNote(30, new StringNoteLocation(4, 2, TuningAdjustment));
            AddNote(31, new StringNoteLocation(4, 3, TuningAdjustment));
            AddNote(32, new StringNoteLocation(4, 4, TuningAdjustment));
            AddNote(33, new StringNoteLocation(4, 5, TuningAdjustment));
            AddNote(34, new StringNoteLocation(4, 6, TuningAdjustment));
            AddNote(35, new StringNoteLocation(4, 7, TuningAdjustment));
            AddNote(36, new StringNoteLocation(4, 8, TuningAdjustment));
            AddNote(37, new StringNoteLocation(4, 9, TuningAdjustment));
            AddNote(38, new StringNoteLocation(4, 10, TuningAdjustment));
            AddNote(39, new StringNoteLocation(4, 11, TuningAdjustment));
            AddNote(40, new StringNoteLocation(4, 12, TuningAdjustment));
            AddNote(41, new StringNoteLocation(4, 13, TuningAdjustment));
            AddNote(42, new StringNoteLocation(4, 14, TuningAdjustment));
            AddNote(43, new StringNoteLocation(4, 15, TuningAdjustment));
            AddNote(44, new StringNoteLocation(4, 16, TuningAdjustment));
            AddNote(45, new StringNoteLocation(4, 17, TuningAdjustment));
            AddNote(46, new StringNoteLocation(4, 18, TuningAdjustment));
            AddNote(47, new StringNoteLocation(4, 19, TuningAdjustment));
            AddNote(48, new StringNoteLocation(4, 20, TuningAdjustment));
            AddNote(49, new StringNoteLocation(4, 21, TuningAdjustment));
            AddNote(50, new StringNoteLocation(4, 22, TuningAdjustment));

            //----------------
            // String #3 (A)
            //----------------
            AddNote(33, new StringNoteLocation(3, 0, TuningAdjustment));
            // String 3 starts at 33, five above string 4, so 33 to 50 were already given on string
            // 4; e.g. 33 is both string 4 fret 5 and string 3 fret 0.
            AddNote(34, new StringNoteLocation(3, 1, TuningAdjustment));
            AddNote(35, new StringNoteLocation(3, 2, TuningAdjustment));
            AddNote(36, new StringNoteLocation(3, 3, TuningAdjustment));
            AddNote(37, new StringNoteLocation(3, 4, TuningAdjustment));
            AddNote(38, new StringNoteLocation(3, 5, TuningAdjustment));
            AddNote(39, new StringNoteLocation(3, 6, TuningAdjustment));
            AddNote(40, new StringNoteLocation(3, 7, TuningAdjustment));
            AddNote(41, new StringNoteLocation(3, 8, TuningAdjustment));
            AddNote(42, new StringNoteLocation(3, 9, TuningAdjustment));
            AddNote(43, new StringNoteLocation(3, 10, TuningAdjustment));
            AddNote(44, new StringNoteLocation(3, 11, TuningAdjustment));
            AddNote(45, new StringNoteLocation(3, 12, TuningAdjustment));
            AddNote(46, new StringNoteLocation(3, 13, TuningAdjustment));
            AddNote(47, new StringNoteLocation(3, 14, TuningAdjustment));
            AddNote(48, new StringNoteLocation(3, 15, TuningAdjustment));
            AddNote(49, new StringNoteLocation(3, 16, TuningAdjustment));
            AddNote(50, new StringNoteLocation(3, 17, TuningAdjustment));
            AddNote(51, new StringNoteLocation(3, 18, TuningAdjustment));
            AddNote(52, new StringNoteLocation(3, 19, TuningAdjustment));
            AddNote(53, new StringNoteLocation(3, 20, TuningAdjustment));
            AddNote(54, new StringNoteLocation(3, 21, TuningAdjustment));
            AddNote(55, new StringNoteLocation(3, 22, TuningAdjustment));

            //----------------
            // String #2 (D)
            //----------------
            AddNote(38, new StringNoteLocation(2, 0, TuningAdjustment));
            // String 2 repeats the pattern from 38 and reaches 60, so a note such as 43 now has
            // three positions: string 4 fret 15, string 3 fret 10 and string 2 fret 5.
            AddNote(39, new StringNoteLocation(2, 1, TuningAdjustment));
            AddNote(40, new StringNoteLocation(2, 2, TuningAdjustment));
            AddNote(41, new StringNoteLocation(2, 3, TuningAdjustment));
            AddNote(42, new StringNoteLocation(2, 4, TuningAdjustment));
            AddNote(43, new StringNoteLocation(2, 5, TuningAdjustment));
            AddNote(44, new StringNoteLocation(2, 6, TuningAdjustment));
            AddNote(45, new StringNoteLocation(2, 7, TuningAdjustment));
            AddNote(46, new StringNoteLocation(2, 8, TuningAdjustment));
            AddNote(47, new StringNoteLocation(2, 9, TuningAdjustment));
            AddNote(48, new StringNoteLocation(2, 10, TuningAdjustment));
            AddNote(49, new StringNoteLocation(2, 11, TuningAdjustment));
            AddNote(50, new StringNoteLocation(2, 12, TuningAdjustment));
            AddNote(51, new StringNoteLocation(2, 13, TuningAdjustment));
            AddNote(52, new StringNoteLocation(2, 14, TuningAdjustment));
            AddNote(53, new StringNoteLocation(2, 15, TuningAdjustment));
            AddNote(54, new StringNoteLocation(2, 16, TuningAdjustment));
            AddNote(55, new StringNoteLocation(2, 17, TuningAdjustment));
            AddNote(56, new StringNoteLocation(2, 18, TuningAdjustment));
            AddNote(57, new StringNoteLocation(2, 19, TuningAdjustment));
            AddNote(58, new StringNoteLocation(2, 20, TuningAdjustment));
            AddNote(59, new StringNoteLocation(2, 21, TuningAdjustment));
            AddNote(60, new StringNoteLocation(2, 22, TuningAdjustment));

            //----------------
            // String #1 (G)
            //----------------
            AddNote(43, new StringNoteLocation(1, 0, TuningAdjustment));
            // String 1 starts at 43, which makes every note from 43 to 50 reachable on all four
            // strings; 43 is also string 1 fret 0.
            AddNote(44, new StringNoteLocation(1, 1, TuningAdjustment));
            AddNote(45, new StringNoteLocation(1, 2, TuningAdjustment));
            AddNote(46, new StringNoteLocation(1, 3, TuningAdjustment));
            AddNote(47, new StringNoteLocation(1, 4, TuningAdjustment));
            AddNote(48, new StringNoteLocation(1, 5, TuningAdjustment));
            AddNote(49, new StringNoteLocation(1, 6, TuningAdjustment));
            AddNote(50, new StringNoteLocation(1, 7, TuningAdjustment));
            AddNote(51, new StringNoteLocation(1, 8, TuningAdjustment));
            AddNote(52, new StringNoteLocation(1, 9, TuningAdjustment));
            AddNote(53, new StringNoteLocation(1, 10, TuningAdjustment));
            AddNote(54, new StringNoteLocation(1, 11, TuningAdjustment));
            AddNote(55, new StringNoteLocation(1, 12, TuningAdjustment));
            AddNote(56, new StringNoteLocation(1, 13, TuningAdjustment));
            AddNote(57, new StringNoteLocation(1, 14, TuningAdjustment));
            AddNote(58, new StringNoteLocation(1, 15, TuningAdjustment));
            AddNote(59, new StringNoteLocation(1, 16, TuningAdjustment));
            AddNote(60, new StringNoteLocation(1, 17, TuningAdjustment));
            AddNote(61, new StringNoteLocation(1, 18, TuningAdjustment));
            AddNote(62, new StringNoteLocation(1, 19, TuningAdjustment));
            AddNote(63, new StringNoteLocation(1, 20, TuningAdjustment));
            AddNote(64, new StringNoteLocation(1, 21, TuningAdjustment));
            // Fret 22 on string 1 gives 65, the highest note here, so the constructor covers 28 to
            // 65 with 92 AddNote calls in all; note numbers outside that range get no location
            // from it.
            AddNote(65, new StringNoteLocation(1, 22, TuningAdjustment));
        }
        //================================
        
        protected override string Name
        {
            // A fixed display name that does not depend on the tuning array passed to the
            // constructor.
            get { return "Bass Guitar"; }
        }
        //================================
        //================================
        //================================

        public override bool ChordLocationsPlayable(Valvolio.Midi.Optimizers.PlayChord ChordLocations)
        {
            // only valid for count > 1
            if (ChordLocations .Count > 1)
            {
                // 999 and -1 are sentinels; if hiFret is still -1 after the loop, no fretted note
                // was seen.
                int lowFret = 999, hiFret = -1;
                // cnt counts the locations already checked, so the inner loop below compares each
                // location only with those before it.
                int cnt= 0;
                // The cast assumes every location in the chord is a StringNoteLocation; another
                // type throws InvalidCastException.
                foreach (StringNoteLocation loc in ChordLocations)
                {
                    // Open strings need no finger, so they do not widen the fret span.
                    if (!loc .IsOpenString)
                    {
                        // Example: locations at frets 2, 0 and 5 skip the open string and end with
                        // lowFret 2 and hiFret 5, a span of 3, which passes the check below.
                        if (loc .FretNo > hiFret) 
                            hiFret = loc .FretNo;
                        // A chord with only one fretted note gets equal low and high frets, a span
                        // of 0; frets 3 and 8 give a span of 5, so that chord is rejected.
                        if (loc .FretNo < lowFret) 
                            lowFret = loc .FretNo;
                    }
                    // already validated string location in StringNoteLocation class
                    for (int i = 0; i < cnt; i++)
                    {
                        //can never be 2 notes on same string:
                        StringNoteLocation l2 = (StringNoteLocation)ChordLocations[i];
                        // The earlier location is read by index, which follows the same order as
                        // the foreach; two notes on string 3 are rejected whatever their frets.
                        if (loc .StringNo == l2 .StringNo)
                            return false;
                    }
                    // Raised only after the inner loop, so a location is never compared with
                    // itself.
                    cnt++;
                }
                // Only open strings, or a fret span of at most 4
                if (hiFret < 0 || (hiFret - lowFret) <= 4)
                    return true;
                else
                    return false;
            }
            else
                return true;
        }
    }
}
