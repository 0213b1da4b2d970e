using System;
using System.Collections.Generic;

namespace Valvolio.Midi.Chords
{
    public class MidiChordCollection:List<MidiChord>
    {
        /// <summary>
        /// Notes that start within 10 percent of the first note's duration after its start join the
        /// same chord.
        /// </summary>
        private const float NoteOverlap = 10f; //percent 
        private int _totalNotes; 
        
        /// <summary>
        /// Initializes a new instance of the Valvolio.Midi.Chords.MidiChordCollection class.
        /// </summary>
        public MidiChordCollection()
        {
            TotalNotes = 0;
        }

        public int TotalNotes
        {
            get { return (_totalNotes); }
            private set { _totalNotes = value; }
        }

        public void BuildChords(MidiMessageCollection NormalizedTracks, int WatchChannel)
        {
            int i, j;
            MidiMessage msg, msg2;
            ChannelMessage cmsg, cmsg2;
            MidiChord nextChord;
            bool foundAChord;
            bool firstChordInMeasure = false;

            i = 0;
            while (i < NormalizedTracks.Count)
            {
                foundAChord = false;
                msg = NormalizedTracks[i];
                if (msg.GetType() == typeof(ChannelMessage)) //NoteOff is a ChannelMessage
                {
                    cmsg = (ChannelMessage)msg;
                    if (cmsg.Channel == WatchChannel //we care about this channel
                        && cmsg.Command == ChannelMessage.ChannelCommand.NoteOn //it is a NodeOn event
                        && cmsg.NoteOffMilliseconds > 0 //trash hack assuming NoteOn/Off pairs are clean and this is the first NoteOn
                        )
                    {
                        nextChord = new MidiChord();
                        nextChord.FirstChordInMeasure = firstChordInMeasure;
                        nextChord.Add(cmsg);
                        Add(nextChord);
                        TotalNotes++;
                        firstChordInMeasure=false;

                        //Look ahead to see if there are any others on basically the same time
                        int noteDurMillis = cmsg.NoteOffMilliseconds - cmsg.MilliSeconds;
                        // A note from 1000 to 1500 ms gives a 50 ms window, so later notes that
                        // start before 1050 join the chord.
                        float millisAllowed =noteDurMillis*NoteOverlap/100;
                        int noteWindowMillis = (int)(cmsg.MilliSeconds + millisAllowed);

                        j = i + 1;
                        while (j < NormalizedTracks.Count)
                        {
                            msg2 = NormalizedTracks[j];
                            if (msg2.GetType() == typeof(ChannelMessage)) //NoteOff is a ChannelMessage
                            {
                                cmsg2 = (ChannelMessage)msg2;
                                if (cmsg2.Channel == WatchChannel //we care about this channel
                                    && cmsg2.Command == ChannelMessage.ChannelCommand.NoteOn //it is a NodeOn event
                                    && cmsg2.NoteOffMilliseconds > 0 //trash hack assuming NoteOn/Off pairs are clean and this is a NoteOn
                                )
                                {
                                    if (cmsg2.MilliSeconds < noteWindowMillis)
                                    {
                                        nextChord.Add(cmsg2);
                                        TotalNotes++;
                                    }
                                    else
                                    {
                                        //outside the "same time" window
                                        break;
                                    }
                                }
                            }
                            else if (msg2.GetType() == typeof(MeasureMessage))
                                firstChordInMeasure = true;
                            j++;
                        }

                        //drop i to end of chord
                        foundAChord = true;
                        // Scanning resumes at the first message outside the window, so anything
                        // the look-ahead skipped is never looked at again.
                        i = j;
                    }
                }
                else if (msg.GetType() == typeof(MeasureMessage))
                    firstChordInMeasure = true;

                //if chord, already at i+chord
                if (!foundAChord) i++;
            }
        }
    }
}
