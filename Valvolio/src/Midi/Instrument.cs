/*
 * Names the 128 General MIDI programs, so a program number read from or written to a ProgramChange
 * message can be shown or chosen by name. Each row holds one family of eight consecutive numbers,
 * from pianos at 0 up to sound effects at 120. A family's first program is therefore a multiple of
 * eight.
 */
namespace Valvolio.Midi
{
    /// <summary>
    /// General MIDI program numbers (0-based), as written in a ProgramChange message's Data1.
    /// </summary>
    public enum Instrument
    {
        /// <summary>
        /// Values are one less than the 1-to-128 numbering found in printed General MIDI lists, so
        /// AcousticGrandPiano, listed there as 1, is 0 here.
        /// </summary>
        AcousticGrandPiano = 0, BrightAcousticPiano = 1, ElectricGrandPiano = 2, HonkyTonkPiano = 3, ElectricPiano1 = 4, ElectricPiano2 = 5, Harpsichord = 6, Clavinet = 7,
        Celesta = 8, Glockenspiel = 9, MusicBox = 10, Vibraphone = 11, Marimba = 12, Xylophone = 13, TubularBells = 14, Dulcimer = 15,
        DrawbarOrgan = 16, PercussiveOrgan = 17, RockOrgan = 18, ChurchOrgan = 19, ReedOrgan = 20, Accordion = 21, Harmonica = 22, TangoAccordion = 23,
        AcousticGuitarNylon = 24, AcousticGuitarSteel = 25, ElectricGuitarJazz = 26, ElectricGuitarClean = 27, ElectricGuitarMuted = 28, OverdrivenGuitar = 29, DistortionGuitar = 30, GuitarHarmonics = 31,
        AcousticBass = 32, ElectricBassFinger = 33, ElectricBassPick = 34, FretlessBass = 35, SlapBass1 = 36, SlapBass2 = 37, SynthBass1 = 38, SynthBass2 = 39,
        Violin = 40, Viola = 41, Cello = 42, Contrabass = 43, TremoloStrings = 44, PizzicatoStrings = 45, OrchestralHarp = 46, Timpani = 47,
        StringEnsemble1 = 48, StringEnsemble2 = 49, SynthStrings1 = 50, SynthStrings2 = 51, ChoirAahs = 52, VoiceOohs = 53, SynthVoice = 54, OrchestraHit = 55,
        Trumpet = 56, Trombone = 57, Tuba = 58, MutedTrumpet = 59, FrenchHorn = 60, BrassSection = 61, SynthBrass1 = 62, SynthBrass2 = 63,
        /// <summary>
        /// A value's family is the value divided by 8; for example Oboe is 68, and 68 / 8 = 8,
        /// which is the saxophone and reed row.
        /// </summary>
        SopranoSax = 64, AltoSax = 65, TenorSax = 66, BaritoneSax = 67, Oboe = 68, EnglishHorn = 69, Bassoon = 70, Clarinet = 71,
        Piccolo = 72, Flute = 73, Recorder = 74, PanFlute = 75, BlownBottle = 76, Shakuhachi = 77, Whistle = 78, Ocarina = 79,
        Lead1Square = 80, Lead2Sawtooth = 81, Lead3Calliope = 82, Lead4Chiff = 83, Lead5Charang = 84, Lead6Voice = 85, Lead7Fifths = 86, Lead8BassAndLead = 87,
        Pad1NewAge = 88, Pad2Warm = 89, Pad3Polysynth = 90, Pad4Choir = 91, Pad5Bowed = 92, Pad6Metallic = 93, Pad7Halo = 94, Pad8Sweep = 95,
        Fx1Rain = 96, Fx2Soundtrack = 97, Fx3Crystal = 98, Fx4Atmosphere = 99, Fx5Brightness = 100, Fx6Goblins = 101, Fx7Echoes = 102, Fx8SciFi = 103,
        Sitar = 104, Banjo = 105, Shamisen = 106, Koto = 107, Kalimba = 108, Bagpipe = 109, Fiddle = 110, Shanai = 111,
        TinkleBell = 112, Agogo = 113, SteelDrums = 114, Woodblock = 115, TaikoDrum = 116, MelodicTom = 117, SynthDrum = 118, ReverseCymbal = 119,
        /// <summary>
        /// 127 is the largest value a 7-bit MIDI data byte can hold. Casting any other integer to
        /// Instrument gives an unnamed value rather than an exception.
        /// </summary>
        GuitarFretNoise = 120, BreathNoise = 121, Seashore = 122, BirdTweet = 123, TelephoneRing = 124, Helicopter = 125, Applause = 126, Gunshot = 127
    }
}
