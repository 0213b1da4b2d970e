/*
 * A MidiMessage that adds a measure number to the base position fields. The number can be set only
 * inside the assembly, through the constructor or the internal setter.
 */
namespace Valvolio.Midi
{
    public class MeasureMessage : MidiMessage
    {
        int measureNo;

        public MeasureMessage() : base()
        {
        }

        public MeasureMessage(int trackNo, int trackEventIndex, long absoluteTicks, int milliseconds, int measureNo) : base(trackNo, trackEventIndex, absoluteTicks, milliseconds)
        {
            MeasureNo = measureNo;
        }

        public int MeasureNo
        {
            get { return measureNo; }
            internal set { measureNo = value; }
        }

        public override string ToString()
        {
            return "Measure: " + base.ToString() + " " + MeasureNo;
        }
    }
}
