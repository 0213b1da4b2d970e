using System;
using System.Text;

namespace Valvolio.Midi
{
    //=====================================================
    /// <summary>
    /// This class is a MidiMessage of type ChannelMessage.
    /// </summary>
    /// <remarks>
    /// Every MidiMessage object found in a MidiEvent MIDI file has an absolute 
    /// ticks value for the actual timing plus a computed millisecond value.
    /// This class extends MidiMessage adding notation support managed by the 
    /// library runtime engine.
    /// </remarks>
    public class ChannelMessage : MidiMessage
    {
        //=====================================================
        public enum ChannelCommand
        {
            /// <summary>
            /// NoteOff command with 2 data bytes for key and velocity.
            /// </summary>
            NoteOff = 0x80,
            /// <summary>
            /// NoteOn command with 2 data bytes for key and velocity.
            /// </summary>
            NoteOn = 0x90,
            /// <summary>
            /// per note afterTouch, 2 data bytes for key and touch amount.
            /// </summary>
            NoteAfterTouch = 0xA0,
            /// <summary>
            /// Controller command has 2 data bytes for the controller number and value
            /// </summary>
            Controller = 0xB0,
            /// <summary>
            /// Program change message to change an instrument context.
            /// </summary>
            ProgramChange = 0xC0,
            /// <summary>
            /// Change after touch.
            /// </summary>
            ChannelAfterTouch = 0xD0,
            /// <summary>
            /// Pitch bend change.  Follow message with 2 data bytes for pitch value.
            /// </summary>
            PitchBend = 0xE0
        }
        //=====================================================
        public ChannelMessage(int trackNo, int trackEventIndex, long absoluteTicks, int milliseconds)
            : base(trackNo, trackEventIndex, absoluteTicks, milliseconds)
        {
        }
        //=====================================================
        /// <summary>
        /// The command element of the channel message.
        /// </summary>
        public ChannelCommand Command { get; set; }
        //=====================================================
        /// <summary>
        /// Channel number for this channel message.
        /// </summary>
        /// <remarks>
        /// The channel number's bound is 0 and 15.
        /// </remarks>
        public int Channel { get; set; }
        //=====================================================
        /// <summary>
        /// Controller messages found which pairs with this channel message.
        /// </summary>
        /// <remarks>
        /// If this message is a NoteOn message this list may hold one or more
        /// Controller messages found support the note at the time of play.  Since
        /// each channelMessage's list may be different, optimization must occur at
        /// this time of construction.
        /// </remarks>
        internal MidiMessageCollection ControllerMessages { get; set; }
        //=====================================================
        /// <summary>
        /// The number of controller messages found.
        /// </summary>
        public int ControllerMessageCount 
        {
            get
            {
                if (ControllerMessages == null)
                    return 0;

                return ControllerMessages.Count;
            }
        }
        //=====================================================
        /// <summary>
        /// The first data byte for this message.
        /// </summary>
        public int Data1 { get; set; }
        //=====================================================
        /// <summary>
        /// The second data byte for this mesage.
        /// </summary>
        public int Data2 { get; set; }
        //=====================================================
        /// <summary>
        /// Combine data2 & data1 to a 14 bit value.
        /// </summary>
        /// <remarks>
        /// Data2 is shifted left by 7 bits and then combined with data1
        /// to compute the value (e.g. pitch bend or controller value).
        /// </remarks>
        public int Data1_2
        {
            get
            {
                // Each byte holds 7 bits, e.g. Data1 0 and Data2 64 give 8192, the pitch bend
                // centre.
                return (Data2 << 7) | Data1;
            }
            set
            {
                // Values over 14 bits are cut down to their low 14 bits by the masks.
                Data1 = value & 0x7f;
                Data2 = (value >> 7) & 0x7f;
            }
        }
        //=====================================================
        internal int DataByteCount
        {
            get
            {
                switch (this.Command)
                {
                    case ChannelCommand.ProgramChange:
                    case ChannelCommand.ChannelAfterTouch:
                        // These two commands carry one data byte; every other command carries two.
                        return 1;
                }
                return 2;
            }
        }
        //=====================================================
        /// <summary>
        /// Any external object to support this message instance.
        /// </summary>
        /// <remarks>
        /// When this message is played via the library engine, an AbstractInstrument
        /// object is used to look up notation matching the external object assigned.
        /// </remarks>
        public object ExternalObject { get; set;  }
        //=====================================================
        /// <summary>
        /// Composes the midi message integer value.
        /// </summary>
        internal int Message
        {
            get
            {
                // Packs status in the low byte with Data1 and Data2 above, e.g. NoteOn on channel
                // 1 with key 60 and velocity 100 gives 0x90 | 1 | 60<<8 | 100<<16.
                int message = (int) this . Command | this . Channel |
                    (this . Data1 << 8) | (this . Data2 << 16);
                return message;
            }
        }
        //=====================================================
        public int NoteOffMilliseconds { get; private set; }
        //=====================================================
        public int PitchBendNote { get; private set; }
        //=====================================================
        public MidiMessageCollection PitchBends { get; internal set; }
        //=====================================================
        public int PitchBendCount
        {
            get
            {
                if (PitchBends == null)
                    return 0;
                return PitchBends.Count;
            }
        }
        //=====================================================
        //=====================================================
        //=====================================================
        internal void AddPitchBend(ChannelMessage channelMsg)
        {
            // indicates fine tune back to zero, ignore this message
            if (channelMsg .Data1_2 == 8192)
                return;

            // The list is created only on first use, so PitchBends stays null for notes without
            // bends and PitchBendCount reports 0.
            if (PitchBends == null)
                PitchBends = new MidiMessageCollection();
            PitchBends.Add(channelMsg);
        }
        //=====================================================
        internal void AddControllerMessage(ChannelMessage channelMsg)
        {
            if (ControllerMessages == null)
                ControllerMessages = new MidiMessageCollection();
            ControllerMessages.Add(channelMsg);
        }
        //=====================================================
        private const double SemiToneUnits = 682.66666666666663;
        internal void SetBendNote(ChannelMessage noteOnMessage)
        {
            // A full bend of 16383 is 8191 above centre, about 12.0 units, so key 60 maps to 72;
            // the rounding moves halves away from zero.
            this.PitchBendNote = noteOnMessage.Data1 + (int)Math.Round((Data1_2 - 8192) / ChannelMessage.SemiToneUnits,
                0, MidpointRounding.AwayFromZero);
        }
        internal void SetNewVolume(int volume)
        {
            this.Data2 = volume;
        }
        internal void SetNoteOff(ChannelMessage noteOffMessage)
        {
            this.NoteOffMilliseconds = noteOffMessage.MilliSeconds;
        }
        //=====================================================
        //=====================================================
        //=====================================================
        public override int GetHashCode()
        {
            // Hash and equality use only Command and Data1, so the same note on a different
            // channel or time counts as equal.
            int hashCode = 19;
            hashCode = hashCode * 41 + (int) this.Command;
            hashCode = hashCode * 11 + this .Data1;
            return hashCode;
        }
        //=====================================================
        public override bool Equals(object obj)
        {
            ChannelMessage midiMsg = obj as ChannelMessage;
            if (midiMsg == null)
                return false;
            return (midiMsg.Command == this.Command && midiMsg.Data1 == this.Data1);
        }
        //=====================================================
        public override string ToString()
        {
            StringBuilder displayVal = new StringBuilder("ChannelMsg: ");
            displayVal.Append(base.ToString());
            // NoteOffMilliseconds stays 0 until SetNoteOff runs, so unmatched notes show no end
            // time.
            if (NoteOffMilliseconds > 0)
                displayVal.Append("-" + NoteOffMilliseconds);
            displayVal.Append(" ");
            displayVal.Append(Command);
            displayVal.Append(" (");
            displayVal.Append(Channel);
            displayVal.Append(", ");
            switch (Command)
            {
                case ChannelCommand.PitchBend:
                    displayVal.Append(this.Data1_2);
                    break;
                default:
                    displayVal.Append(this.Data1);
                    displayVal.Append(", ");
                    displayVal.Append(this.Data2);
                    break;
            }
            displayVal.Append(") ");

            if (PitchBendCount > 0)
            {
                foreach (ChannelMessage chanMsg in PitchBends)
                {
                    displayVal.Append("\r\n  bend: ");
                    displayVal.Append(chanMsg.ToString());
                }
            }

            if (ControllerMessageCount > 0)
            {
                foreach (ChannelMessage chanMsg in ControllerMessages)
                {
                    displayVal.Append("\r\n  ctrl: ");
                    displayVal.Append(chanMsg.ToString());
                }
            }

            return displayVal.ToString();
        }
    }
}
