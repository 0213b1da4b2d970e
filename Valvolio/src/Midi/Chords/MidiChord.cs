/*
 * Collects NoteOn messages that sound together as one chord. It tracks the latest note-off time so
 * start, end and duration can be read, and it compares chords by their notes in order.
 */
using System;
using System.Collections.Generic;
using System.Text;

namespace Valvolio.Midi.Chords
{
    public class MidiChord
    {
        private bool _firstChordInMeasure;
        private List<ChannelMessage> _notes;
        private Midi.Optimizers.ChordLocations _chordLocations;
        /// <summary>
        /// Largest NoteOffMilliseconds among notes passed to Add; 0 until one with a positive value
        /// arrives. Adding through the Notes list directly skips this update.
        /// </summary>
        private int maxMilliseconds=0;
       
        public MidiChord()
        {
            Notes=new List<ChannelMessage>();
        }

        public bool FirstChordInMeasure
        {
            get { return (_firstChordInMeasure); }
            internal set { _firstChordInMeasure = value; }
        }

        public List<ChannelMessage> Notes
        {
            get { return (_notes); }
            internal set { _notes = value; }
        }

        public Midi.Optimizers.ChordLocations ChordLocations
        {
            get { return (_chordLocations); }
            internal set { _chordLocations = value; }
        }

        public void Add(ChannelMessage msg)
        {
            if (msg.NoteOffMilliseconds > maxMilliseconds)
                maxMilliseconds = msg.NoteOffMilliseconds;
            Notes.Add(msg);
        }

        public int StartMilliseconds
        {
            get
            {
                // Start is taken from the first note added, not the earliest; an empty chord
                // throws here.
                return (Notes[0].MilliSeconds);
            }
        }

        public int EndMilliseconds
        {
            get
            {
                return (maxMilliseconds);
            }
        }

        public int Duration
        {
            get
            {
                // Example: start 1000 and notes ending at 1400 and 1500 give 500.
                return (maxMilliseconds - StartMilliseconds);
            }
        }

        public override int GetHashCode()
        {
            int pv = 29;
            // Order matters, matching the index-by-index comparison in Equals.
            foreach (ChannelMessage cm in Notes)
                pv = pv * 37 + cm.GetHashCode();
            return (pv);
        }

        public override bool Equals(object obj)
        {
            // obj must be a MidiChord; the direct cast throws for any other type.
            MidiChord c = (MidiChord)obj;
            if (c.Notes.Count != Notes.Count)
                return (false);

            for (int i = 0; i < Notes.Count; i++)
            {
                if (!Notes[i].Equals(c.Notes[i]))
                    return (false);
            }

            return (true);
        }

        public override string ToString()
        {
            StringBuilder sb = new StringBuilder("MidiChord: Notes=");
            sb.Append(Notes.Count);
            sb.Append(" ");
            sb.Append(StartMilliseconds.ToString());
            // Duration is shown only once a note-off time has been recorded.
            if(maxMilliseconds > 0)
                sb.Append(" (" + Duration.ToString() + ")");

            return (sb.ToString());
        }
    }
}
