/*
 * An immutable note record holding an id, an octave and a name, each set once by the constructor
 * because every setter is private.
 */
using System.Text;

namespace Valvolio.Midi.Instruments
{
    public class MidiNote
    {
        int noteId;
        int octave;
        string noteName;

        /// <summary>
        /// The parameter names match the property names, so the property assignments need `this.`.
        /// </summary>
        public MidiNote(int NoteId, int Octave, string NoteName)
        {
            this.NoteId = NoteId;
            this.Octave = Octave;
            this.NoteName = NoteName;
        }

        public int NoteId
        {
            get { return noteId; }
            private set { noteId = value; }
        }
        
        public int Octave
        {
            get { return octave; }
            private set { octave = value; }
        }

        public string NoteName
        {
            get { return noteName; }
            private set { noteName = value; }
        }

        /// <summary>
        /// The octave is left out of the text, so a note with id 60 and name "C" prints "C (60)".
        /// </summary>
        public override string ToString()
        {
            StringBuilder bui = new StringBuilder();
            bui.Append(NoteName);
            bui.Append(" (");
            bui.Append(NoteId);
            bui.Append(")");
            return bui.ToString();
        }
    }
}
