using System.Collections.Generic;

namespace Valvolio.Midi.Instruments
{
    //============================================
    //============================================
    //============================================
    /// <summary>
    /// Lists all possible locations on instrument to play this note.
    /// </summary>
    /// <remarks> 
    /// Not every MidiNote is used by this instrument, but if it is playable then
    /// there will be a list of all locations it may be played.  MidiNote ids are those
    /// which come directly from the MIDI file and are not to be confused with other
    /// note definitions in this package.
    /// </remarks>
    public class InstrumentNote
    {
        //============================================
        /// <summary>
        /// Constructor.
        /// </summary>
        public InstrumentNote(int MidiNoteId)
        {
            // No range check: the id is stored as given, including tuned ids from AddNote.
            this.MidiNoteId = MidiNoteId;
            // Create list to hold note locations for this instrument.
            this.NoteLocations = new List<AbstractNoteLocation>();
        }
        //============================================
        //============================================
        //============================================
        public int MidiNoteId { get; internal set; }
        //============================================
        /// <summary>
        /// List of note locations playable for this MidiNote.
        /// </summary>
        /// <remarks>
        /// One or more note locations playable for this MidiNote on the
        /// instrument with which the InstrumentNote instance is assigned.
        /// </remarks>
        public List<AbstractNoteLocation> NoteLocations { get; internal set; }
    }
}
