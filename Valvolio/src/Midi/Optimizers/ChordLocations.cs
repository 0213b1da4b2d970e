/*
 * Finds the ways to place a chord's notes on an instrument. A depth-first recursion picks one play
 * location per note and prunes partial chords the instrument calls unplayable; complete chords
 * collect in a heap that is then drained into this list.
 */
using System;
using System.Collections.Generic;
using Valvolio.Collections;
using Valvolio.Midi.Instruments;
using Valvolio.Midi.Chords;

namespace Valvolio.Midi.Optimizers {
    public class ChordLocations : List<PlayChord> {
        public ChordLocations(AbstractInstrument Instrument) {
            this.Instrument = Instrument;
        }

        private AbstractInstrument instrument;
        public AbstractInstrument Instrument {
            get {
                return instrument;
            }
            private set {
                instrument = value;
            }
        }

        private const int MaxNotesPerChord = 10;

        public void BuildLocationList(AbstractInstrument Instrument, MidiChord Chord) {
            PMinHeap<PlayChord> masterChordList = new PMinHeap<PlayChord>(MaxNotesPerChord);
            PlayChord chordLocation = new PlayChord(Instrument, Chord);
            locationListBuilder(Instrument, masterChordList, chordLocation, Chord, 0);

            // Drains the heap into the list in the order its Remove yields them.
            while (masterChordList.Count > 0)
                Add(masterChordList.Remove());
        }

        private int locationListBuilder(AbstractInstrument Instrument, PMinHeap<PlayChord> masterChordList, PlayChord curPlayChord, MidiChord chord, int index) {
            // Past the last note, -1 tells the caller its chord is complete; a chord with no notes
            // adds nothing.
            if (index >= chord.Notes.Count) return -1;

            PlayChord plc;
            List<AbstractNoteLocation> noteLocations = Instrument.GetPlayLocations(chord.Notes[index].Data1);

            foreach (AbstractNoteLocation location in noteLocations) {
                // A fresh copy per location keeps sibling branches from sharing notes.
                plc = new PlayChord(Instrument, chord);

                foreach (AbstractNoteLocation loc in curPlayChord)
                    plc.Add(loc);

                plc.Add(location);

                if (Instrument.ChordLocationsPlayable(plc)) {
                    // For example, two notes with three locations each give at most nine complete
                    // chords.
                    if (locationListBuilder(Instrument, masterChordList, plc, chord, index + 1) < 0) {
                        masterChordList.Add(plc);
                    }
                }
            }
            return 0;
        }

    }
}
