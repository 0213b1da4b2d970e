using System.Collections.Generic;

namespace Valvolio.Midi.Instruments
{
    /// <summary>
    /// List of all playable MIDI note numbers
    /// </summary>
    public class MidiNoteCollection : List<MidiNote>
    {
        //============================================
        /// <summary>
        /// Constructor.
        /// </summary>
        public MidiNoteCollection()
        {
            string[] keySigNames = {"C", "Db", "D", "Eb", "E", "F", "Gb", "G", "Ab", "A", "Bb", "B"};
            
            // Builds numbers 0 to 127.
            for (int i = 0; i < 128; i++)
                this.Add (new MidiNote (i, i/12, keySigNames[i%12]));
        }
    }
}
