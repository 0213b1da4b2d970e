/*
 * Builds every sequence of locations, one per chord of a group, in which a note carried over from
 * the previous chord keeps the same position. locationListBuilder extends a PlayGroup chord by
 * chord, copying it for each candidate location, and pushes each complete sequence into a PMinHeap
 * of PlayGroup. BuildLocationList then empties that heap into this list. Each chord's
 * ChordLocations must be filled before the build runs.
 */
using System.Collections.Generic;
using Valvolio.Collections;
using Valvolio.Midi.Chords;
using Valvolio.Midi.Instruments;

namespace Valvolio.Midi.Optimizers
{
    public class GroupLocations : List<PlayGroup>
    {
        /// <summary>
        /// Size passed to the heap that collects the finished groups.
        /// </summary>
        private const int MaxLocationsPerGroup = 16;

        #region Constructors

        public GroupLocations(AbstractInstrument Instrument)
        {
            this.Instrument = Instrument;
        }

        #endregion Constructors

        #region Properties

        public AbstractInstrument Instrument { get; private set; }

        #endregion Properties

        #region Methods

        public void BuildLocationList(AbstractInstrument Instrument, MidiChordGroup Group)
        {
            PMinHeap<PlayGroup> pg = new PMinHeap<PlayGroup>(MaxLocationsPerGroup);
            PlayGroup tmpPg = new PlayGroup(Instrument);
            locationListBuilder(Instrument, pg, tmpPg, Group, 0);

            // Groups are added to this list in the order the heap's Remove yields them.
            while (pg.Count > 0)
                this.Add(pg.Remove());
        }

        /// <summary>
        /// Returns -1 only when index is past the last chord, which tells the caller that the group
        /// it just extended is complete; otherwise it returns 0. An empty group, or a chord with no
        /// surviving location, adds nothing to the heap.
        /// </summary>
        private int locationListBuilder(AbstractInstrument Instrument, PMinHeap<PlayGroup> masterGroupList, PlayGroup curPlayGroup, MidiChordGroup group, int index)
        {
            if (index >= group.Count)
                return -1;

            PlayGroup plc;
            MidiChord chord = group[index];
            foreach (PlayChord chordLocation in chord.ChordLocations)
            {
                bool duplicateLoc = true;

                if (index > 0)
                {
                    // need to check agains last chord added for duplicates
                    MidiChord lastChord = group[index - 1];
                    // At this point curPlayGroup holds exactly index chords, so this is the
                    // location picked for the previous chord.
                    PlayChord lastChordLocation = curPlayGroup[index - 1];

                    int ii = 0;
                    // ii and jj walk chord.Notes and lastChord.Notes in step with the location
                    // lists, so each location's notes are taken to be in the same order as its
                    // chord's notes.
                    foreach (AbstractNoteLocation note in chordLocation)
                    {
                        int jj = 0;
                        foreach (AbstractNoteLocation lastNote in lastChordLocation)
                        {
                            // A note with the same Data1 in both chords but a different major or
                            // minor position rejects this location. Notes not shared with the
                            // previous chord never cause a rejection.
                            if (chord.Notes[ii].Data1 == lastChord.Notes[jj].Data1)
                            {
                                if ((note.LocationMajor != lastNote.LocationMajor) || (note.LocationMinor != lastNote.LocationMinor))
                                {
                                    duplicateLoc = false;
                                    break;
                                }
                            }
                            jj++;
                        }
                        if (!duplicateLoc)
                        {
                            break;
                        }
                        ii++;
                    }
                }
                if (duplicateLoc)
                {
                    // A new copy for each candidate keeps sibling branches from sharing one list.
                    plc = new PlayGroup(Instrument);
                    foreach (PlayChord pc in curPlayGroup)
                        plc.Add(pc);

                    plc.Add(chordLocation);

                    if (locationListBuilder(Instrument, masterGroupList, plc, group, index + 1) < 0)
                    {
                        masterGroupList.Add(plc);
                    }
                }
            }
            return 0;
        }

        #endregion Methods
    }
}
