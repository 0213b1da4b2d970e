/*
 * Holds one track's number, its messages and an end-of-track offset. The message collection starts
 * empty at construction; the number and the collection can only be replaced inside this assembly,
 * while the offset is stored as given, unchecked.
 */
namespace Valvolio.Midi {
    public class MidiTrack {

        public MidiTrack(int trackNo) {
            TrackNo = trackNo;
            Messages = new MidiMessageCollection();
        }

        private long endOfTrackOffset;
        public long EndOfTrackOffset {
            get {
                return endOfTrackOffset;
            }
            set {
                endOfTrackOffset = value;
            }
        }

        private MidiMessageCollection messages;
        public MidiMessageCollection Messages {
            get {
                return messages;
            }
            internal set {
                messages = value;
            }
        }

        private int trackNo;
        public int TrackNo {
            get {
                return trackNo;
            }
            internal set {
                trackNo = value;
            }
        }

    }
}
