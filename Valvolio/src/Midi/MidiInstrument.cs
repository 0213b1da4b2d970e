/*
 * Pairs an instrument name with the track and channel it plays on, and builds a label with the
 * track as a prefix that is used for equality.
 */
using System;

namespace Valvolio.Midi
{
    public class MidiInstrument : IEquatable<MidiInstrument>
    {
        string instrumentName;
        string instrumentNameWithTrack;
        int track;
        int channel;

        public MidiInstrument(Instrument instrument, int track, int channel)
        {
            this.InstrumentName = instrument.ToString();
            this.Track = track;
            this.Channel = channel;
            // Built once here, so later changes to Track or InstrumentName through their setters
            // do not update it. On track 2 the label is "2: " followed by the name.
            this.InstrumentNameWithTrack = this.Track + ": " + this.InstrumentName;
        }

        public string InstrumentName
        {
            get { return instrumentName; }
            internal set { instrumentName = value; }
        }

        public string InstrumentNameWithTrack
        {
            get { return instrumentNameWithTrack; }
            internal set { instrumentNameWithTrack = value; }
        }

        public int Track
        {
            get { return track; }
            internal set { track = value; }
        }

        public int Channel
        {
            get { return channel; }
            internal set { channel = value; }
        }

        public bool Equals(MidiInstrument other)
        {
            // The channel is ignored, so the same name on the same track counts as equal across
            // channels. A null argument throws.
            return (this.InstrumentNameWithTrack.Equals(other.InstrumentNameWithTrack));
        }
    }
}
