/*
 * A plain list of MidiTrack objects with no members of its own.
 */
using System.Collections.Generic;

namespace Valvolio.Midi
{
    public class MidiTrackCollection : List<MidiTrack>
    {
        public MidiTrackCollection() {
        }
    }

}
