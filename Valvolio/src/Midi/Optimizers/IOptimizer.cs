using Valvolio.Midi.Chords;
using Valvolio.Midi.Instruments;

namespace Valvolio.Midi.Optimizers
{
    /// <summary>
    /// Chooses where on an instrument the notes of each chord group are played.
    /// </summary>
    public interface IOptimizer
    {
        void Initialize(AbstractInstrument Instrument);

        /// <summary>
        /// Fills ChordGroup.GroupLocations with the candidate locations, best first.
        /// </summary>
        void FindBestProgression(MidiChordGroup ChordGroup);
    }
}
