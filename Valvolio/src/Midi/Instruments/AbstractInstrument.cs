using System.Collections.Generic;
using System.Windows.Forms;

namespace Valvolio.Midi.Instruments
{
    //================================
    //================================
    //================================

    /// <summary>
    /// Baseclass for an instrument.
    /// </summary>
    /// <remarks>
    /// This class maintains a dictionary of MidiNote ids, each holding InstrumentNote objects.
    /// </remarks>
    public class AbstractInstrument
    {
        public enum OptimizeAxis { Major, Minor }
        /// <summary>
        /// Shared by all instruments: one static table of MIDI note numbers built once.
        /// </summary>
        internal static MidiNoteCollection MidiNotes = new MidiNoteCollection();

        //================================
        /// <summary>
        /// Constructor.
        /// </summary>
        public AbstractInstrument()
        {
            this.InstrumentNotes = new Dictionary<int, InstrumentNote>();
            // Minor is the default; subclasses such as BassGuitar switch to Major.
            this.OptimizedAxis = OptimizeAxis.Minor;
        }

        //================================
        //================================
        //================================

        /// <summary>
        /// Library of all playable instrument notes.
        /// </summary>
        /// <remarks>
        /// Key of this dictionary is the MidiNote id of the NoteLocation entry.  InstrumentNote objects
        /// are added to base class. Overridden methods to add InstrumentNote objects for each instrument.
        /// </remarks>
        public Dictionary<int, InstrumentNote> InstrumentNotes { get; internal set; }


        //================================
        //================================
        //================================

        /// <summary>
        /// Set to OptimizeAxis.Major or OptimizeAxis.Minor
        /// </summary>
        /// <remarks>
        /// This value indicates which general over-riding axis to set note locations.  If this 
        /// value is set to OptimizeAxis.Minor then this instrument (i.e. Guitar) will 
        /// get note locations based on string number as the priority/boundary with a 
        /// scheme of reducing cost by moving notes on the same string to minimize movement.
        /// The other option is to set this value to OptimizeAxis.Major and then the optimizer 
        /// will attempt to place notes on different sets of strings such that the sum of the 
        /// difference in cost between grips is minimal.
        /// </remarks>
        public virtual OptimizeAxis OptimizedAxis { get; internal set; }
        //================================
        /// <summary>
        /// Display name of instrument.
        /// </summary>
        /// <remarks>
        /// This protected property is over-ridden by child classes.
        /// </remarks>
        protected virtual string Name { get { return "Generic Instrument"; } }
        //================================
        /// <summary>
        /// List of (semi-tone) tuning adjustments for major/minor addresses
        /// </summary>
        /// <remarks>
        /// This property is optional in that some instruments will implement it
        /// (i.e. when the major value of AbstractNoteLocation is something like a string
        /// number which has an adjustment needed or more tradition minor location system,
        /// e.g. 1..12, then an adjustment is needed.
        /// </remarks>
        public virtual int[] TuningAdjustment { get; internal set; }



        //================================
        //================================
        //================================
        /// <summary>
        /// Add an InstrumentNote object to this instrument.
        /// </summary>
        public void AddNote(int MidiNoteId, AbstractNoteLocation NoteLocation)
        {
            InstrumentNote NoteLoc;
            int NoteId = MidiNoteId;

            // Apply tuning adjustments:
            if (TuningAdjustment != null)
                if (TuningAdjustment.Length >= NoteLocation.LocationMinor)
                    NoteId += TuningAdjustment[NoteLocation.LocationMinor -1];

            // Add a new element to the dictionary if needed
            if (!InstrumentNotes.TryGetValue(NoteId, out NoteLoc))
            {
                NoteLoc = new InstrumentNote(NoteId);
                InstrumentNotes.Add(NoteId, NoteLoc);
            }

            // Add this location to the InstrumentNote object.
            NoteLoc .NoteLocations .Add (NoteLocation);
        }
        //================================
        /// <summary>
        /// Lookup possible note locations for a given midi note id.
        /// </summary>
        /// <remarks>
        /// In the case of guitar, this lookup will return a list of string/fret
        /// locations for the requested midi note number.
        /// </remarks>
        public List<AbstractNoteLocation> GetPlayLocations (int MidiNoteId)
        {
            InstrumentNote NoteLoc;
            // Returns the live list held in the dictionary, so callers that change it change the
            // instrument.
            if (InstrumentNotes.TryGetValue(MidiNoteId, out NoteLoc))
                return NoteLoc.NoteLocations;

            // A note the instrument cannot play gives null, not an empty list.
            return null;
        }
        //================================
        /// <summary>
        /// Return a collection of all possible note locations for this instrument.
        /// </summary>
        public List<InstrumentNote> GetAllNoteLocations()
        {
            List<InstrumentNote> retNotes = new List<InstrumentNote>();
            InstrumentNote noteLoc2;

            foreach (InstrumentNote noteLoc in InstrumentNotes.Values)
            {
                foreach (AbstractNoteLocation loc in noteLoc .NoteLocations)
                {
                    // Each location gets its own InstrumentNote, so a pitch with four locations
                    // gives four entries.
                    noteLoc2 = new InstrumentNote (noteLoc.MidiNoteId);
                    noteLoc2.NoteLocations .Add (loc);
                    retNotes .Add (noteLoc2);
                }
            }

            return retNotes;
        }

        //================================
        /// <summary>
        /// Override method which returns true/false to inidicate playability of 
        /// a chord in this instruments tuning format.
        /// </summary>
        public virtual bool ChordLocationsPlayable (Valvolio.Midi.Optimizers.PlayChord Chord)
        {
            // The base instrument accepts every chord; subclasses add their own limits.
            return true;
        }
    }
}
