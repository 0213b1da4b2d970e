/*
 * Event data that reports progress through a MIDI file. It holds which track of how many is being
 * handled, the position within that track's length, the current message, and completed and
 * cancelled flags.
 */
using System;

namespace Valvolio.Midi
{
    public class MidiFileEventArgs : EventArgs
    {
        bool cancelled;
        bool completed;
        MidiMessage currentMessage;
        int currentTrackPosition;
        int currentTrackLength;
        int track;
        int trackCount;

        /// <summary>
        /// Leaves the counts and positions at zero, both flags false and the message null.
        /// </summary>
        public MidiFileEventArgs() : base()
        {
        }

        public MidiFileEventArgs( int currentTrack, int trackCount) : base()
        {
            Track = currentTrack;
            TrackCount = trackCount;
        }

        /// <summary>
        /// The only property with a public setter, so an event handler can set it; every other
        /// property is written only within the assembly.
        /// </summary>
        public bool Cancelled
        {
            get { return cancelled; }
            set { cancelled = value; }
        }

        public bool Completed
        {
            get { return completed; }
            internal set { completed = value; }
        }

        public MidiMessage CurrentMessage
        {
            get { return currentMessage; }
            internal set { currentMessage = value; }
        }

        public int CurrentTrackPosition
        {
            get { return currentTrackPosition; }
            internal set { currentTrackPosition = value; }
        }

        public int CurrentTrackLength
        {
            get { return currentTrackLength; }
            internal set { currentTrackLength = value; }
        }

        public int Track
        {
            get { return track; }
            internal set { track = value; }
        }

        public int TrackCount
        {
            get { return trackCount; }
            internal set { trackCount = value; }
        }
    }
}
