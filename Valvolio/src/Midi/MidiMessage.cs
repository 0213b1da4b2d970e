namespace Valvolio.Midi
{
    /// <summary>
    /// Class is baseclass for MidiMessages.
    /// </summary>
    /// <remarks>
    /// Each MidiMessage object holds internal data for the relative timing position in the 
    /// MIDI file plus an index to the MidiTrack from where the message was read.</remarks>
    public class MidiMessage
    {
        //============================================
        /// <summary>
        /// MidiMsg constructor.
        /// </summary>
        public MidiMessage()
        {
        }
        //============================================
        /// <summary>
        /// MidiMsg 2nd constructor.
        /// </summary>
        public MidiMessage(int trackNo, int trackEventIndex, long absoluteTicks, int milliseconds)
        {
            this.trackNo = trackNo;
            this.trackEventIndex = trackEventIndex;
            // Ticks keep the file position exactly; milliseconds are the derived playback time.
            this.AbsoluteTicks = absoluteTicks;
            this.MilliSeconds = milliseconds;
        }
        //============================================
        /// <summary>
        /// Absolute tick position of this message.
        /// </summary>
        internal long AbsoluteTicks { get; set; }
        //============================================
        /// <summary>
        /// Number of milliseconds from beginning of song file.
        /// </summary>
        public int MilliSeconds { get; internal set; }

        //============================================
        internal int trackEventIndex;
        internal int trackNo;
        //============================================
        /// <summary>
        /// Track number and milliseconds of this message.
        /// </summary>
        public override string ToString()
        {
            // Used as the prefix in ChannelMessage.ToString.
            return trackNo + " " + MilliSeconds;
        }
    }
}
