/*
 * A MidiMessage that adds a beat number to the track, event index, tick and millisecond position
 * held by the base class. Outside the assembly the number is read-only.
 */
namespace Valvolio.Midi
{
    public class BeatMessage : MidiMessage
    {
        int beatNo;

        public BeatMessage() : base()
        {
        }

        public BeatMessage(int trackNo, int trackEventIndex, long absoluteTicks, int milliseconds, int beatNo) : base(trackNo, trackEventIndex, absoluteTicks, milliseconds)
        {
            BeatNo = beatNo;
        }

        public int BeatNo
        {
            get { return beatNo; }
            internal set { beatNo = value; }
        }

        public override string ToString()
        {
            // Prints "Beat: ", then the base text, then the beat number.
            return "Beat: " + base.ToString() + " " + BeatNo;
        }

    }
}
