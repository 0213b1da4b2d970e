/*
 * Builds small MIDI files in memory, loads them through TestSupport.Midi, and checks loading,
 * normalization of ticks to milliseconds, chord grouping with bass fingering, and playback.
 * Loading and normalizing report through progress events whose handlers can cancel. Several tests
 * cancel on the first report to see where the work stops.
 */
using System;
using System.Linq;
using Thread = System.Threading.Thread;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using Valvolio.Midi;
using Valvolio.Midi.Chords;
using Valvolio.Midi.Instruments;
using Valvolio.Midi.Optimizers;
using Xunit;

public class MidiTests
{
    // Tempo 120 bpm, then NoteOn/NoteOff pairs an eighth (240 ticks) long on channel 0.
    static readonly byte[] Tempo = { 0, 0xFF, 0x51, 3, 0x07, 0xA1, 0x20 };

    /// <summary>
    /// Each key becomes nine bytes: delta 0, a NoteOn on channel 0 with velocity 100, a two-byte
    /// variable-length delta 0x81 0x70 (1 × 128 + 112 = 240 ticks), and then a NoteOff with
    /// velocity 0. Notes therefore follow one another without gaps.
    /// </summary>
    static byte[] Notes(params int[] keys)
    {
        return keys.SelectMany(k => new byte[] { 0, 0x90, (byte)k, 100, 0x81, 0x70, 0x80, (byte)k, 0 }).ToArray();
    }

    static MidiPlayer Normalized(string name, params byte[] events)
    {
        MidiFile midi = new MidiFile();
        midi.Load(TestSupport.Midi(name, events));
        MidiPlayer player = new MidiPlayer(midi, 0, 0, 100, 100);
        player.Normalize();
        return player;
    }

    static ChannelMessage[] NoteOns(MidiPlayer player)
    {
        return player.NormalizedTracks.OfType<ChannelMessage>().Where(m => m.Command == ChannelMessage.ChannelCommand.NoteOn).ToArray();
    }

    [Fact]
    public void LoadNamesTheInstrumentAndNormalizeTimesTheNotes()
    {
        // The expected name below shows this track, named Bass, listed as ElectricBassFinger on
        // track 0.
        byte[] name = { 0, 0xFF, 0x03, 4, (byte)'B', (byte)'a', (byte)'s', (byte)'s' };
        MidiPlayer player = Normalized("load.mid", Tempo.Concat(name).Concat(Notes(40, 43)).ToArray());
        Assert.Equal("0: ElectricBassFinger", player.MidiFile.GetInstrumentList().Single().InstrumentNameWithTrack);
        // At 120 bpm an eighth lasts 250 ms, so the two notes start at 0 and 250 and end at 250
        // and 500.
        Assert.Equal(new[] { 0, 250 }, NoteOns(player).Select(n => n.MilliSeconds));
        Assert.Equal(new[] { 250, 500 }, NoteOns(player).Select(n => n.NoteOffMilliseconds));

        // An asynchronous load of a missing file tells its listeners.
        MidiFile missing = new MidiFile();
        System.Threading.ManualResetEvent told = new System.Threading.ManualResetEvent(false);
        missing.Progress += (s, e) => { if (e.Cancelled) told.Set(); };
        // The failure arrives as a Progress event with Cancelled set; the test waits up to two
        // seconds for it.
        missing.LoadAsync(TestSupport.TempFile("missing.mid"));
        Assert.True(told.WaitOne(2000));
    }

    [Fact]
    public void AHandlerThatCancelsStopsLoadingAndNormalizing()
    {
        int loadCancels = 0, normalizeCancels = 0;
        MidiFile midi = new MidiFile();
        // The handler ignores the completion report, counts a cancelled report and cancels any
        // other report. Loading therefore stops at the first report, and the track keeps a single
        // message.
        midi.Progress += (s, e) => { if (e.Completed) { } else if (e.Cancelled) loadCancels++; else e.Cancelled = true; };
        midi.Load(TestSupport.Midi("cancel.mid", Tempo.Concat(Notes(40, 43, 45)).ToArray()));
        Assert.Equal(1, loadCancels);
        Assert.Single(midi.Tracks[0].Messages);

        midi = new MidiFile();
        midi.Load(TestSupport.Midi("cancel.mid", Tempo.Concat(Notes(40, 43, 45)).ToArray()));
        MidiPlayer player = new MidiPlayer(midi, 0, 0, 100, 100);
        EventHandler<MidiPlayerEventArgs> cancelFirst = (s, e) => { if (e.Completed) { } else if (e.Cancelled) normalizeCancels++; else e.Cancelled = true; };
        player.NormalizeProgress += cancelFirst;
        player.Normalize();
        Assert.Equal(1, normalizeCancels);
        // Normalizing ends with the tick it was cancelled in.
        Assert.Single(NoteOns(player));
        // The next normalization runs whole.
        player.NormalizeProgress -= cancelFirst;
        player.Normalize();
        // With the handler removed, all three NoteOns come back, so a cancel does not carry over
        // to the next normalization.
        Assert.Equal(3, NoteOns(player).Length);
    }

    [Fact]
    public void SysExAndEscapePacketsAreSkippedByTheirLength()
    {
        // The byte after 0xF0 or 0xF7 gives how many bytes follow (5 and 3 here). If that length
        // were misread, the note after the packet would not start at 0 ms.
        byte[] sysex = { 0, 0xF0, 5, 0x7E, 0x7F, 9, 1, 0xF7 };
        byte[] escape = { 0, 0xF7, 3, 1, 2, 3 };
        Assert.Equal(0, NoteOns(Normalized("sysex.mid", Tempo.Concat(sysex).Concat(Notes(40)).ToArray())).Single().MilliSeconds);
        Assert.Equal(0, NoteOns(Normalized("escape.mid", Tempo.Concat(escape).Concat(Notes(40)).ToArray())).Single().MilliSeconds);
    }

    [Fact]
    public void ProgramIsGuessedForChannelZeroButNotForPercussion()
    {
        MidiFile drums = new MidiFile();
        // Status 0x99 is a NoteOn on channel 9, the General MIDI percussion channel, so no
        // instrument is listed. The piano file has no ProgramChange, and it is still listed as
        // program 0.
        drums.Load(TestSupport.Midi("drums.mid", 0, 0x99, 36, 100, 0x81, 0x70, 0x89, 36, 0));
        Assert.Empty(drums.GetInstrumentList());
        MidiFile piano = new MidiFile();
        piano.Load(TestSupport.Midi("piano.mid", Notes(60)));
        Assert.Equal("AcousticGrandPiano", piano.GetInstrumentList().Single().InstrumentName);
        // A second load replaces the tracks of the first.
        piano.Load(TestSupport.Midi("piano.mid", Notes(60)));
        Assert.Equal(1, piano.Tracks.Count);
    }

    [Fact]
    public void NoteTableAndTimeSignatureCoverTheirWholeRange()
    {
        Assert.Equal(127, new MidiNoteCollection().Last().NoteId);
        // The second byte is the power of two of the denominator: 0 gives 1 and 3 gives 8.
        Assert.Equal("3/1", new MetaMessage.TimeSignature(new byte[] { 3, 0, 24, 8 }).ToString());
        Assert.Equal("6/8", new MetaMessage.TimeSignature(new byte[] { 6, 3, 24, 8 }).ToString());
    }

    [Fact]
    public void ControllerMessagesShowControllerAndValue()
    {
        ChannelMessage volume = new ChannelMessage(0, 0, 0, 0) { Command = ChannelMessage.ChannelCommand.Controller, Channel = 2, Data1 = 7, Data2 = 100 };
        Assert.Contains("Controller (2, 7, 100)", volume.ToString());
    }

    [Fact]
    public void BassOptimizerFingersEachChordGroup()
    {
        // Two equal bars, each opening with the chord E2+B2.
        byte[] bar = new byte[] { 0, 0x90, 40, 100, 0, 0x90, 47, 90, 0x81, 0x70, 0x80, 40, 0, 0, 0x80, 47, 0 }.Concat(Notes(43, 45, 47, 45, 38, 36, 43)).ToArray();
        // Both chord notes have delta 0 and end together after 240 ticks, then seven single
        // eighths follow. Repeating the bar gives two equal chord groups.
        MidiPlayer player = Normalized("bass.mid", Tempo.Concat(bar).Concat(bar).ToArray());
        MidiChordCollection chords = new MidiChordCollection();
        chords.BuildChords(player.NormalizedTracks, 0);
        MidiChordGroupCollection groups = new MidiChordGroupCollection(new BassGuitar(new[] { 0, 0, 0, 0 }), new GraphOptimizer());
        groups.BuildChordGroups(chords);
        // OptimizeNoteLocations may open forms. The timer closes any open form every 100 ms so
        // that the call can return.
        Timer closer = new Timer { Interval = 100 };
        closer.Tick += (s, e) => { foreach (Form box in Application.OpenForms.Cast<Form>().ToList()) box.Close(); };
        closer.Start();
        groups.OptimizeNoteLocations();
        closer.Stop();

        Assert.Equal(new[] { 40, 47 }, chords[0].Notes.Select(n => n.Data1));
        Assert.Equal(2, groups.Count);
        Assert.Single(groups.UniqueChordGroups);
        // Equal groups share one location list object.
        Assert.Same(groups[0].GroupLocations, groups[1].GroupLocations);
        Assert.Equal(new[] { "2/2", "1/4" }, chords[0].ChordLocations[0].Cast<StringNoteLocation>().Select(l => l.StringNo + "/" + l.FretNo));
    }

    [Fact]
    public void PlaySendsTheNotesToTheMidiStandIn()
    {
        MidiPlayer player = Normalized("play.mid", Tempo.Concat(Notes(40)).ToArray());
        string[] log = TestSupport.StubLog(player.Play, lines => lines.Any(l => l.StartsWith("midiOutClose")));
        // The program change C0 00 comes first, then a NoteOn for key 0x28 (40) at velocity 0x64
        // (100), then its NoteOff. The handle numbers are removed before comparing.
        Assert.Equal(new[] { "midiOutShortMsg C0 00 00", "midiOutShortMsg 90 28 64", "midiOutShortMsg 80 28 00" },
            log.Where(l => l.Contains("ShortMsg")).Select(l => Regex.Replace(l, @"handle=\d+ ", "")));

        // A seek back to the start is forgotten when playing starts again.
        MidiPlayer song = Normalized("song.mid", Tempo.Concat(Notes(40, 43, 45, 47)).ToArray());
        // A seek to 0 made while playing, followed by Stop, must not affect the next Play. After
        // 100 ms the position is still within the first second.
        song.Play();
        Thread.Sleep(200);
        song.SetPosition(0);
        song.Stop();
        song.Play();
        Thread.Sleep(100);
        Assert.InRange(song.Position, 0, 1000);
        song.Stop();

        // A pending handler that cancels stops the playing.
        song.PlayPending += (s, e) => e.Cancelled = true;
        song.Play();
        Thread.Sleep(200);
        Assert.False(song.Playing);
    }
}
