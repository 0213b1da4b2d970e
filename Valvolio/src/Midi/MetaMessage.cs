/*
 * Holds one meta event from a MIDI track: a command code and its raw data bytes, both set inside
 * the assembly. Typed readers decode the bytes by command: getTempo returns an integer,
 * getTimeSignature returns a nested TimeSignature, and getText returns ASCII text. Each of them
 * throws when the command does not match. MetaString chooses the matching decoding, so ToString
 * can print any meta event.
 */
using System;
using System.Text;

namespace Valvolio.Midi
{
    public class MetaMessage : MidiMessage
    {
        MetaCommand command;
        byte[] metaBytes;

        public MetaMessage()
            : base()
        {
        }

        public MetaMessage(int trackNo, int trackEventIndex, long absoluteTicks, int milliSeconds):base(trackNo, trackEventIndex, absoluteTicks, milliSeconds)
        {
        }

        public MetaCommand Command
        {
            get { return command; }
            internal set { command = value; }
        }

        public byte[] MetaBytes
        {
            get { return metaBytes; }
            internal set { metaBytes = value; }
        }

        public string MetaString
        {
            get { 
                // Tempo and time signature are checked before the byte fallback, so their binary
                // data is shown as numbers rather than as ASCII.
                if( Command == MetaCommand.Tempo) {
                    return getTempo().ToString();
                }
                else if( Command == MetaCommand.TimeSignature) {
                    return getTimeSignature().ToString();
                }
                else if( MetaBytes != null) {
                    ASCIIEncoding enc = new ASCIIEncoding();
                    return enc.GetString( MetaBytes);
                }
                else {
                    return "";
                }
            }
        }
        public override string ToString()
        {
            return "MetaMsg: " + base.ToString() + " " + Command + " (" + MetaString + ")";
        }

        /// <summary>
        /// Widens a byte to an int, and the 0xFF mask keeps the result in the range 0 to 255.
        /// </summary>
        int byteToInt( byte b)
        {
            return b & 0xFF;
        }

        public TimeSignature getTimeSignature()
        {
            if (command != MetaCommand.TimeSignature)
                throw new Exception("Not a time signature event");

            return new TimeSignature(metaBytes);
        }

        public int getTempo()
        {
            if( command != MetaCommand.Tempo)
                throw new Exception("Not a tempo event");

            // Reads the first three bytes as one big-endian 24-bit value; for example, 0x07, 0xA1,
            // 0x20 gives 0x07A120, which is 500000. Fewer than three bytes throws an index error.
            return (byteToInt(metaBytes[0]) << 16) | (byteToInt(metaBytes[1]) << 8) | (byteToInt(metaBytes[2]));
        }

        public string getText()
        {
            // Only these three commands pass. TextEvent, InstrumentName and Marker throw here,
            // even though MetaString prints their bytes as ASCII.
            if (command != MetaCommand.CopyrightNotice
                && command != MetaCommand.TrackName
                && command != MetaCommand.Lyric)
                throw new Exception("Not a text event");

            ASCIIEncoding enc = new ASCIIEncoding();
            return enc.GetString(metaBytes);
        }

        /// <summary>
        /// Decodes the first four data bytes of a time signature event in order: numerator,
        /// denominator exponent, clocks per click, and thirty-second notes per quarter. Fewer than
        /// four bytes throws an index error.
        /// </summary>
        public class TimeSignature
        {
            public byte numerator;
            public byte denominator;
            public byte clocksPerMetronomeClick;
            public byte thirysecondNotesPerQuarterNote;

            public TimeSignature(byte[] msgBytes)
            {
                // The loop doubles from 1, so exponent 3 gives 8 (x/8); a byte result wraps to 0
                // from exponent 8 up.
                numerator = msgBytes[0];
                denominator = 1;
                for (byte i = 0; i < msgBytes[1]; i++)
                    denominator *= 2;
                clocksPerMetronomeClick = msgBytes[2];
                thirysecondNotesPerQuarterNote = msgBytes[3];
            }

            public override string ToString()
            {
                // Prints only the fraction, so bytes 6 and 3 give "6/8".
                return numerator + "/" + denominator;
            }
        }

        /// <summary>
        /// Each value is the type byte of a meta event.
        /// </summary>
        public enum MetaCommand : int 
        {
            SequenceNumber = 0x00,
            TextEvent = 0x01,
            CopyrightNotice = 0x02,
            TrackName = 0x03,
            InstrumentName = 0x04,
            Lyric = 0x05,
            Marker = 0x06,
            ChannelPrefix = 0x20,
            PortPrefix = 0x21,
            EndOfTrack = 0x2f,
            Tempo = 0x51,
            SmtpeOffset = 0x54,
            TimeSignature = 0x58,
            Key = 0x59,
            Custom = 0x7F
        }
    }
}
