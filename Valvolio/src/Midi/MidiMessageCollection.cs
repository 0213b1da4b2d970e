/*
 * A named list of MidiMessage objects with no added behaviour.
 */
using System.Collections.Generic;

namespace Valvolio.Midi
{
    public class MidiMessageCollection : List<MidiMessage>
    {
        public MidiMessageCollection() : base()
        {
        }
    }
}
