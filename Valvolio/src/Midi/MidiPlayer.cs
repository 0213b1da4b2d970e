/*
 * Plays a MidiFile through the Windows multimedia MIDI output and reports watched-channel events
 * ahead of the sound. Normalize, or NormalizeAsync on a BackgroundWorker, merges all tracks tick
 * by tick into NormalizedTracks. It gives each message a millisecond time under tempo and speed,
 * inserts beat and measure markers, and links note-offs, bends and controllers to their NoteOn.
 * Play opens device 0 and starts a stopwatch with two timers: one sends due channel messages Delay
 * ms after the other reports them through PlayPending and periodic PlayProgress. Normalize must
 * finish before Play, because both timer handlers index NormalizedTracks; Pause, Resume and
 * SetPosition act on the running timers, the stopwatch and the two read indexes.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Runtime.InteropServices;
using System.Timers;

namespace Valvolio.Midi {
	public class MidiPlayer {
		protected delegate void MidiOutProc(int handle, int msg, int instance, int param1, int param2);
		[DllImport("winmm.dll")]
		protected static extern int midiOutShortMsg(int handle, int message);
		[DllImport("winmm.dll")]
		private static extern int midiOutOpen(ref int handle, int deviceID, MidiOutProc proc, int instance, int flags);
		[DllImport("winmm.dll")]
		private static extern int midiOutClose(int handle);
		/// <summary>
		/// Flag for midiOutOpen saying the callback argument is a function, here HandleMessage held
		/// in outProc.
		/// </summary>
		protected const int CALLBACK_FUNCTION = 0x00030000;
		/// <summary>
		/// Message codes the output device passes to the callback.
		/// </summary>
		protected const int MOM_OPEN = 0x3C7;
		protected const int MOM_CLOSE = 0x3C8;
		protected const int MOM_DONE = 0x3C9;
		/// <summary>
		/// Index in NormalizedTracks of the next message sendDue will look at; startPlaying and
		/// SetPosition reset it.
		/// </summary>
		int currentMessageIndex;
		/// <summary>
		/// winmm output handle filled by midiOutOpen; 0 marks the device as closed for Dispose.
		/// </summary>
		int handle;
		// The callback handed to the device is kept here, so it is not collected while the device is open.
		MidiOutProc outProc;
		Stopwatch stopWatch;
		Timer musicTimer;
		/// <summary>
		/// Index of the next message reportPending examines; in song time it runs Delay ms ahead of
		/// currentMessageIndex.
		/// </summary>
		int pendingMessageIndex;
		Timer pendingTimer;
		/// <summary>
		/// Counts pendingTimer ticks since the last PlayProgress report, not milliseconds.
		/// </summary>
		int progressCount;
		// Elapsed is raised on pool threads, so a tick can start before the last one has ended: each
		// timer's work runs one tick at a time, else a message is sent or reported twice.
		readonly object musicLock = new object(), pendingLock = new object();
		private const int PROGRESS_MILLIS = 100;
		int totMessages;
		int totProcessedMessages;
		/// <summary>
		/// Milliseconds subtracted from the stopwatch to get song time; SetPosition shifts it so a
		/// jump takes effect without restarting the stopwatch.
		/// </summary>
		long watchAdjust;
		private bool normalizingAsync;
		private BackgroundWorker normalizeWorker;
		public event EventHandler<MidiPlayerEventArgs> NormalizeProgress;
		public event EventHandler<MidiPlayerEventArgs> PlayProgress;
		public event EventHandler<MidiPlayerEventArgs> PlayPending;
		/// <summary>
		/// One args object is reused for every NormalizeProgress event, so handlers see its
		/// Position, messages and Cancelled change between calls; its Length is the raw message
		/// count of all tracks.
		/// </summary>
		private MidiPlayerEventArgs normalizeEventArgs;
		public MidiPlayer(MidiFile midiFile, int watchChannel, int delay, int speedPercent, int volumePercent) {
			this.MidiFile = midiFile;
			this.WatchChannel = watchChannel;
			this.Delay = delay;
			this.SpeedPercent = speedPercent;
			this.VolumePercent = volumePercent;
			// totMessages and totProcessedMessages only scale normalizing progress, counting track
			// messages rather than time.
			totMessages = totProcessedMessages = 0;
			foreach (MidiTrack track in midiFile.Tracks) {
				totMessages += track.Messages.Count;
			}
			normalizeEventArgs = new MidiPlayerEventArgs {Length = totMessages};
		}
		/* properties */
		public int Delay { get; set; }
		/// <summary>
		/// Song length in milliseconds, set at the end of Normalize.
		/// </summary>
		public int Length { get; internal set; }
		public MidiFile MidiFile { get; internal set; }
		public int NormalizedMeasureCount { get; internal set; }
		public MidiMessageCollection NormalizedTracks { get; internal set; }
		public bool Paused { get; internal set; }
		public bool Playing { get; internal set; }
		public int Position { get; set; }
		/// <summary>
		/// Length of a 64th note at the starting tempo and speed; later Tempo messages do not
		/// update it.
		/// </summary>
		internal int SixtyfourthNoteMillis { get; set; }
		public int SpeedPercent { get; set; }
		public int VolumePercent { get; set; }
		public int WatchChannel { get; set; }
		/* methods */
		public void Dispose() {
			// Only closes a handle left open; midiOutClose errors are swallowed and the handle is
			// cleared either way.
			if (handle > 0) {
				try {
					midiOutClose(handle);
				}
				catch {}
				handle = 0;
			}
		}
		public void NormalizeAsync() {
			// normalizingAsync lets a cancel also call CancelAsync on the worker; progress goes
			// through NormalizeProgress, not the worker's own progress reporting.
			normalizingAsync = true;
			normalizeWorker = new BackgroundWorker();
			normalizeWorker.DoWork += NormalizeDoWork;
			normalizeWorker.WorkerReportsProgress = false;
			normalizeWorker.WorkerSupportsCancellation = true;
			normalizeWorker.RunWorkerAsync();
		}
		void NormalizeDoWork(object sender, DoWorkEventArgs e) {
			Normalize();
		}
		public void Play() {
			startPlaying();
		}
		public void Stop() {
			// Handlers receive the Cancelled event before the timers and device are torn down.
			onCancelled();
			stopPlaying();
		}
		public void Pause() {
			if (Playing) {
				// Stopping the stopwatch freezes song time, so Resume continues from the same
				// point; allSoundOff silences notes whose NoteOff would otherwise wait until
				// Resume.
				musicTimer.Stop();
				pendingTimer.Stop();
				stopWatch.Stop();
				allSoundOff();
				Paused = true;
			}
		}
		public void Resume() {
			if (Playing && Paused) {
				musicTimer.Start();
				pendingTimer.Start();
				stopWatch.Start();
				Paused = false;
			}
		}
		public void SetPosition(int newPosition) {
			// note: songs begin on measure 1 beat 1 (1:1)
			watchAdjust += (Position - newPosition);
			Position = newPosition;
			currentMessageIndex = pendingMessageIndex = 0;
			MidiMessage msg;
			// Sent messages lag reported ones by Delay, so the send index is placed at newPosition
			// - Delay and the pending index at newPosition; each stops at the first message later
			// than its time.
			int position = Position - Delay;
			while (currentMessageIndex < NormalizedTracks.Count) {
				msg = NormalizedTracks[currentMessageIndex];
				if (msg.MilliSeconds > position) {
					break;
				}
				currentMessageIndex++;
			}
			while (pendingMessageIndex < NormalizedTracks.Count) {
				msg = NormalizedTracks[pendingMessageIndex];
				if (msg.MilliSeconds > Position) return;
				pendingMessageIndex++;
			}
		}
		void allSoundOff() {
			// note-off EVERY note on EVERY channel!
			ChannelMessage chMsg = new ChannelMessage(0, 0, 0, 0);
			for (int i = 0; i < 16; i++) {
				for (int j = 0; j < 128; j++) {
					chMsg.Channel = i;
					chMsg.Command = ChannelMessage.ChannelCommand.NoteOff;
					chMsg.Data1 = j;
					chMsg.Data2 = 0;
					midiOutShortMsg(handle, chMsg.Message);
				}
			}
		}
		internal void startPlaying() {
			// Assigning HandleMessage to outProc in the call keeps the delegate referenced; any
			// nonzero winmm result is thrown as an Exception carrying its code.
			int rtn = midiOutOpen(ref handle, 0, outProc = HandleMessage, 0, CALLBACK_FUNCTION);
			if (rtn != 0) throw new Exception("Midi error: " + rtn);
			Position = 0;
			watchAdjust = 0;
			progressCount = 0;
			currentMessageIndex = pendingMessageIndex = 0;
			// Intervals are 1 ms for sending and 5 ms for reporting; real spacing depends on the
			// system timer resolution.
			musicTimer = new Timer(1);
			musicTimer.Elapsed += musicTimer_Elapsed;
			pendingTimer = new Timer(5);
			pendingTimer.Elapsed += pendingTimer_Elapsed;
			stopWatch = new Stopwatch();
			musicTimer.Start();
			pendingTimer.Start();
			stopWatch.Start();
			Playing = true;
			Paused = false;
		}
		internal void stopPlaying() {
			// Each timer and the stopwatch is null-checked, so a second call, such as Stop after
			// playback completed, skips what is already released.
			if (musicTimer != null) {
				musicTimer.Stop();
				musicTimer.Dispose();
				musicTimer = null;
			}
			if (pendingTimer != null) {
				pendingTimer.Stop();
				pendingTimer.Dispose();
				pendingTimer = null;
			}
			if (stopWatch != null) {
				stopWatch.Stop();
				stopWatch = null;
			}
			try {
				midiOutClose(handle);
			}
			catch {}
			handle = 0;
			Playing = Paused = false;
		}
		private void onNormalizingProgress(MidiMessage msg) {
			EventHandler<MidiPlayerEventArgs> handler = NormalizeProgress;
			// Once cancelled, the rest of the tick is normalized without being reported.
			if (handler != null && !normalizeEventArgs.Cancelled) {
				normalizeEventArgs.ClearMessages();
				normalizeEventArgs.AddMessage(msg);
				normalizeEventArgs.Position = totProcessedMessages;
				// Only watched-channel NoteOns with nonzero velocity, Lyric and TimeSignature
				// metas, and messages of any other exact type such as the beat and measure markers
				// are reported; Position counts processed track messages against Length.
				if (msg.GetType() == typeof(ChannelMessage)) {
					ChannelMessage chMsg = (ChannelMessage)msg;
					if (chMsg.Command == ChannelMessage.ChannelCommand.NoteOn && chMsg.Channel == WatchChannel && chMsg.Data2 > 0) handler(this, normalizeEventArgs);
				}
				else if (msg.GetType() == typeof(MetaMessage)) {
					MetaMessage mMsg = (MetaMessage)msg;
					switch (mMsg.Command) {
						case MetaMessage.MetaCommand.Lyric:
						case MetaMessage.MetaCommand.TimeSignature:
							handler(this, normalizeEventArgs);
							break;
					}
				}
				else {
					handler(this, normalizeEventArgs);
				}
				// A handler may set Cancelled on the shared args to request cancellation; Normalize
				// then stops.
				if (normalizeEventArgs.Cancelled) onNormalizingCancelled();
			}
		}
		/// <summary>
		/// Sends one more event with no messages and Cancelled set, then asks the worker to cancel
		/// when running async; the loop in Normalize stops by testing Cancelled.
		/// </summary>
		private void onNormalizingCancelled() {
			EventHandler<MidiPlayerEventArgs> handler = NormalizeProgress;
			if (handler != null) {
				normalizeEventArgs.ClearMessages();
				normalizeEventArgs.Cancelled = true;
				handler(this, normalizeEventArgs);
				if (normalizingAsync) normalizeWorker.CancelAsync();
			}
		}
		/// <summary>
		/// Raised at the end of Normalize whether or not it was cancelled, with Completed set.
		/// </summary>
		private void onNormalizingComplete() {
			EventHandler<MidiPlayerEventArgs> handler = NormalizeProgress;
			if (handler != null) {
				normalizeEventArgs.ClearMessages();
				normalizeEventArgs.Completed = true;
				handler(this, normalizeEventArgs);
			}
		}
		private void onProgress() {
			EventHandler<MidiPlayerEventArgs> handler = PlayProgress;
			if (handler != null) {
				// A new args object per event; a handler that sets Cancelled stops playback from
				// inside the timer's thread.
				MidiPlayerEventArgs progArgs = new MidiPlayerEventArgs(Position, Length);
				handler(this, progArgs);
				if (progArgs.Cancelled) Stop();
			}
		}
		private void onPending(List<MidiMessage> msgList) {
			EventHandler<MidiPlayerEventArgs> handler = PlayPending;
			if (handler != null) {
				// The list holds only messages reportPending selected for this tick; setting
				// Cancelled stops playback.
				MidiPlayerEventArgs pendArgs = new MidiPlayerEventArgs();
				pendArgs.Messages = msgList;
				handler(this, pendArgs);
				if (pendArgs.Cancelled) Stop();
			}
		}
		private void onComplete() {
			EventHandler<MidiPlayerEventArgs> handler = PlayProgress;
			// Timers and device are released before handlers learn of completion.
			stopPlaying();
			if (handler != null) {
				MidiPlayerEventArgs completeArgs = new MidiPlayerEventArgs();
				completeArgs.Completed = true;
				handler(this, completeArgs);
			}
		}
		private void onCancelled() {
			EventHandler<MidiPlayerEventArgs> handler = PlayProgress;
			if (handler != null) {
				MidiPlayerEventArgs cancelledArgs = new MidiPlayerEventArgs();
				cancelledArgs.Cancelled = true;
				handler(this, cancelledArgs);
			}
		}
		/// <summary>
		/// Device callback; it acts on none of the codes, and subclasses may override it.
		/// </summary>
		protected virtual void HandleMessage(int handle, int msg, int instance, int param1, int param2) {
			switch (msg) {
				case MOM_OPEN:
					break;
				case MOM_CLOSE:
					return;
				case MOM_DONE:
					break;
			}
		}
		void pendingTimer_Elapsed(object Sender, ElapsedEventArgs e) {
			lock (pendingLock) reportPending();
		}
		void reportPending() {
			MidiMessage msg;
			List<MidiMessage> pendingMessages = null;
			// Position is song time without Delay, so watchers see messages Delay ms before
			// sendDue plays them. Example: with Delay 2000, a NoteOn at 5000 ms is reported at
			// song time 5000 and sounded at 7000.
			Position = (int)(stopWatch.ElapsedMilliseconds - watchAdjust);
			// Post-increment compares the old count, so the report fires on the 101st tick since
			// the last one, nominally every 505 ms at 5 ms per tick.
			if (progressCount++ >= PROGRESS_MILLIS) {
				onProgress();
				progressCount = 0;
			}
			while (pendingMessageIndex < NormalizedTracks.Count) {
				msg = NormalizedTracks[pendingMessageIndex];
				if (msg.MilliSeconds > Position) {
					break;
				}
				bool include = false;
				if (msg.GetType() == typeof(ChannelMessage)) {
					ChannelMessage chMsg = (ChannelMessage)msg;
					// NoteOffMilliseconds of 0 means Normalize linked no note-off, so such notes
					// are kept; a note on at 1000 ms and off at 1004 ms lasts 4 ms and is dropped.
					if (chMsg.Command == ChannelMessage.ChannelCommand.NoteOn && chMsg.Channel == WatchChannel && chMsg.Data2 > 0) {
						// ignore NoteOns that are very short (also, just a few milliseconds are really pretty unimportant)
						if (chMsg.NoteOffMilliseconds == 0 || (chMsg.NoteOffMilliseconds - chMsg.MilliSeconds > 5)) include = true;
					}
					else if (chMsg.Command == ChannelMessage.ChannelCommand.PitchBend
							&& chMsg.Channel == WatchChannel && chMsg.Data1_2 != 0x2000) // no point in sending 0 pitchbend changes
						include = true;
				}
				else if (msg.GetType() == typeof(MetaMessage)) {
					MetaMessage mMsg = (MetaMessage)msg;
					switch (mMsg.Command) {
						case MetaMessage.MetaCommand.Lyric:
						case MetaMessage.MetaCommand.TimeSignature:
							include = true;
							break;
					}
				}
				else {
					include = true;
				}
				if (include) {
					// The list is created only when something qualifies, so PlayPending fires only
					// for ticks that have messages.
					if (pendingMessages == null) pendingMessages = new List<MidiMessage>();
					pendingMessages.Add(msg);
				}
				pendingMessageIndex++;
			}
			if (pendingMessages != null) onPending(pendingMessages);
		}

		void musicTimer_Elapsed(object Sender, ElapsedEventArgs e) {
			lock (musicLock) sendDue();
		}
		void sendDue() {
			MidiMessage msg;
			// midiTime trails reportPending's Position by Delay.
			int midiTime = (int)(stopWatch.ElapsedMilliseconds - watchAdjust) - this.Delay;
			// Completion is noticed on the tick after the last message went out; onComplete then
			// stops the timers from this thread.
			if (currentMessageIndex >= NormalizedTracks.Count) {
				onComplete();
				return;
			}
			while (currentMessageIndex < NormalizedTracks.Count) {
				msg = NormalizedTracks[currentMessageIndex];
				if (msg.MilliSeconds > midiTime) {
					return;
				}
				// Only ChannelMessages reach the device; metas and markers just advance the index.
				if (msg.GetType() == typeof(ChannelMessage)) {
					ChannelMessage chMsg = (ChannelMessage)msg;
					midiOutShortMsg(handle, chMsg.Message);
				}
				currentMessageIndex++;
			}
		}

		void addNormalized(MidiMessage msg) {
			// Every normalized message passes here, so progress events follow the order of
			// NormalizedTracks.
			NormalizedTracks.Add(msg);
			onNormalizingProgress(msg);
		}

		public void Normalize() {
			int trackOrdinal, messageIndex;
			MidiMessage msg;
			// Per-track read position carried from tick to tick.
			int[] trackIndex = new int[MidiFile.Tracks.Count];

			this.NormalizedTracks = new MidiMessageCollection();
			normalizeEventArgs.Cancelled = false;
			long tick, lastTempoTick;
			tick = lastTempoTick = 0;
			long msgTick;
			bool eof = false;

			int TimeSigTn;
			int microsPerQuarter, msgMilli, lastMetaMillis;
			msgMilli = lastMetaMillis = 0;
			TimeSigTn = 4;
			// Tempo used until the first Tempo meta.
			microsPerQuarter = 600000; // default microseconds per 1/4 note
			int sixtyfourthTicks, measureTicks, beatTicks;
			// Division is ticks per quarter note, so a 64th note is Division / 16 ticks; the
			// measure starts as four quarters.
			sixtyfourthTicks = MidiFile.Division / 16;
			measureTicks = MidiFile.Division * TimeSigTn;
			beatTicks = measureTicks / TimeSigTn;
			// 600000 microseconds is 600 ms per quarter; with Division 480 and SpeedPercent 100
			// one tick is 1.25 ms, at 200 percent 0.625 ms, so a higher SpeedPercent shortens
			// every time.
			double tickMillis = ((double)microsPerQuarter / 1000) / (MidiFile.Division * (SpeedPercent / 100.0));
			this.SixtyfourthNoteMillis = (int)(sixtyfourthTicks * tickMillis);
			int measureTicksPosition, beatTicksPosition;
			int measure, beat;
			measureTicksPosition = beatTicksPosition = 0;
			measure = beat = 0;
			eof = false;
			// Ticks advance one at a time. eof stays true only when no track has any unread
			// message left, or when a handler cancelled.
			for (; !eof && !normalizeEventArgs.Cancelled; tick++) {
				// start by assuming that it is the end of file
				eof = true;
				// this loop goes as long as needed (very often taking several
				//  loops until all messages are processed
				trackOrdinal = 0;
				// With Division 480 in 4/4: measureTicks 1920, beatTicks 480, sixtyfourthTicks 30.
				// Tick 0 emits Beat 0 and Measure 0, then, after the reset sets measure to 1,
				// another Beat 0. Beats 1, 2 and 3 follow at ticks 480, 960 and 1440. At tick
				// 1890, one 64th before the bar, Beat 4 and Measure 1 are emitted; at tick 1920
				// positions, beat and measure reset, measure becoming 2.
				if (tick == 0 || measureTicksPosition == measureTicks - sixtyfourthTicks) {
					// Time is the milliseconds banked at the last tempo change plus ticks since
					// then at the current rate.
					msgMilli = lastMetaMillis + (int)((tick - lastTempoTick) * tickMillis);
					addNormalized(new BeatMessage(0, 0, tick, msgMilli, beat++));
					addNormalized(new MeasureMessage(0, 0, tick, msgMilli, measure));
				}
				if (tick == 0 || measureTicksPosition >= measureTicks) {
					measureTicksPosition = beatTicksPosition = 0;
					beat = 0;
					measure++;
				}
				if (tick == 0 || beatTicksPosition == beatTicks) {
					msgMilli = lastMetaMillis + (int)((tick - lastTempoTick) * tickMillis);
					addNormalized(new BeatMessage(0, 0, tick, msgMilli, beat++));
					beatTicksPosition = 0;
				}
				beatTicksPosition++;
				measureTicksPosition++;
				// loop all tracks for the current tick
				// we need to use an index here since we may be going through tracks
				// multiple times (because tracks have different message streams)
				foreach (MidiTrack track in MidiFile.Tracks) {
					// trackIndex resumes each track where the previous tick stopped, so each
					// message is read once. trackOrdinal counts tracks in enumeration order and is
					// reset every tick.
					for (messageIndex = trackIndex[trackOrdinal]; messageIndex < track.Messages.Count; messageIndex++) {
						// there is another message to process
						// so the end of file flag should be false
						eof = false;
						msg = track.Messages[messageIndex];
						msgTick = msg.AbsoluteTicks;
						// if this is still the last tick, then get out of the messages for
						// this track and go to the next track
						if (tick < msgTick) {
							break;
						}
						// a message before the current tick should not happen; skip it
						if (tick > msgTick) {
							continue;
						}
						// this is the message for this tick, process it
						msgMilli = lastMetaMillis + (int)((msgTick - lastTempoTick) * tickMillis);
						// The computed time is written onto the track's own message object, which
						// is the same object added to NormalizedTracks.
						msg.MilliSeconds = msgMilli;
						if (msg.GetType() == typeof(MetaMessage)) {
							MetaMessage meta = msg as MetaMessage;
							switch (meta.Command) {
								case MetaMessage.MetaCommand.InstrumentName:
									try {
										Debug.WriteLine("InstrumentName: " + meta.MetaString);
									}
									catch (Exception ex) {
										Debug.WriteLine("exInstrumentName: " + ex.Message);
									}
									break;
								case MetaMessage.MetaCommand.Lyric:
									try {
										Debug.WriteLine("Lyric: " + meta.MetaString);
									}
									catch (Exception ex) {
										Debug.WriteLine("exLyric: " + ex.Message);
									}
									break;
								case MetaMessage.MetaCommand.Tempo:
									try {
										// Banks the time up to this change at the old rate; later
										// ticks are measured from lastTempoTick at the new rate.
										// Example: a change at tick 960 with 1.25 ms per tick,
										// from tick 0, banks 1200 ms.
										lastMetaMillis += (int)((msgTick - lastTempoTick) * tickMillis);
										lastTempoTick = msgTick;
										microsPerQuarter = meta.getTempo();
										tickMillis = ((double)microsPerQuarter / 1000) / (MidiFile.Division * (SpeedPercent / 100.0));
									}
									catch (Exception ex) {
										Debug.WriteLine("exTempo: " + ex.Message);
									}
									break;
								case MetaMessage.MetaCommand.TextEvent:
									try {
										Debug.WriteLine("TextEvent: " + meta.MetaString);
									}
									catch (Exception ex) {
										Debug.WriteLine("exTextEvent: " + ex.Message);
									}
									break;
								case MetaMessage.MetaCommand.TrackName:
									try {
										Debug.WriteLine("TrackName: " + meta.MetaString);
									}
									catch (Exception ex) {
										Debug.WriteLine("exTrack: " + ex.Message);
									}
									break;
								case MetaMessage.MetaCommand.TimeSignature:
									try {
										MetaMessage.TimeSignature timeSig = meta.getTimeSignature();
										// More than half a measure into the old meter counts as a
										// started measure. Example: Division 480 in 6/8 gives 480
										// × 6 / 2 = 1440 ticks per measure and 240 per beat.
										if (measureTicksPosition > measureTicks / 2) measure++;
										measureTicks = (int)((double)MidiFile.Division * timeSig.numerator / (timeSig.denominator / 4.0));
										TimeSigTn = timeSig.numerator;
										beatTicks = measureTicks / TimeSigTn;
										beat = 0;
										measureTicksPosition = beatTicksPosition = 0;
									}
									catch (Exception ex) {
										Debug.WriteLine("exTime: " + ex.Message);
									}
									break;
								case MetaMessage.MetaCommand.CopyrightNotice:
									break;
							}
							addNormalized(msg);
						}
						else if (msg.GetType() == typeof(ChannelMessage)) {
							ChannelMessage chMsg = (ChannelMessage)msg;
							if (chMsg.Command == ChannelMessage.ChannelCommand.NoteOn) {
								if (VolumePercent != 100 && WatchChannel >= 0) {
									// point the midi volume at the watching guitar everything else is a percent of it
									if (chMsg.Channel != WatchChannel && chMsg.Data2 != 0) {
										// Example: VolumePercent 200 turns velocity 100 into 50,
										// VolumePercent 50 turns it into 200, clamped to 127;
										// results of 0 become 1, and velocity 0 is left alone so
										// note-offs stay note-offs.
										int newVol = ((chMsg.Data2 * 100 / VolumePercent));
										if (newVol > 127) {
											newVol = 127;
										}
										else if (newVol <= 0) {
											newVol = 1;
										}
										chMsg.SetNewVolume(newVol);
									}
								}
								// The most recent NoteOn of the same key on this channel receives
								// this message as its note-off.
								if (chMsg.Channel == WatchChannel && chMsg.Data2 == 0) {
									// watched channel, NoteOn vol of 0 (noteOff) to check
									ChannelMessage onMsg = findNoteOnMessage(chMsg, true);
									if (onMsg != null)
										onMsg.SetNoteOff(chMsg);
								}
							}
							else if (chMsg.Command == ChannelMessage.ChannelCommand.NoteOff) {
								if (chMsg.Channel == WatchChannel) {
									ChannelMessage onMsg = findNoteOnMessage(chMsg, true);
									if (onMsg != null)
										onMsg.SetNoteOff(chMsg);
								}
							}
							else if (chMsg.Command == ChannelMessage.ChannelCommand.PitchBend) {
								if (chMsg.Channel == WatchChannel) {
									// The bend is linked both ways with the latest watched NoteOn
									// only if that note has started and has no note-off; otherwise
									// it stays unlinked but is still added.
									ChannelMessage onMsg = findNoteOnMessage(chMsg, false);
									if (onMsg != null) {
										onMsg.AddPitchBend(chMsg);
										chMsg.SetBendNote(onMsg);
									}
								}
							}
							else if (chMsg.Command == ChannelMessage.ChannelCommand.Controller) {
								if (chMsg.Channel == WatchChannel) {
									// Controllers attach to the latest watched NoteOn under the
									// same rule as bends.
									ChannelMessage onMsg = findNoteOnMessage(chMsg, false);
									if (onMsg != null)
										onMsg.AddControllerMessage(chMsg);
								}
							}
							addNormalized(msg);
						}
						// there is much else to process: system exclusive, etc; BUT I don't
						// need for what I'm doing
						else {
							// Messages of any other exact type are dropped: not added, not counted
							// in totProcessedMessages.
							continue;
						}
						totProcessedMessages++;
					}
					// Saves where this track stopped: the first message of a later tick, or Count
					// once it is exhausted.
					trackIndex[trackOrdinal++] = messageIndex;
				}
			}
			// Length is the last time computed, whether it came from a marker or a message.
			Length = msgMilli;
			NormalizedMeasureCount = measure;
			Debug.WriteLine("Done normalizing. TotMsg=" + NormalizedTracks.Count + "  millis=" + msgMilli);
			onNormalizingComplete();
		}

		/// <summary>
		/// Scans NormalizedTracks backward. With noteOff true it returns the latest NoteOn on the
		/// same channel and key, noted off or not. With noteOff false it checks only the latest
		/// NoteOn on the channel, returning it if the message is not earlier and it has no note-off
		/// yet, otherwise null.
		/// </summary>
		private ChannelMessage findNoteOnMessage(ChannelMessage channelMsg, bool noteOff) {
			for (int i = NormalizedTracks.Count - 1; i >= 0; i--) {
				if (NormalizedTracks[i].GetType() == typeof(ChannelMessage)) {
					ChannelMessage prevMsg = (ChannelMessage)NormalizedTracks[i];
					if (prevMsg.Command == ChannelMessage.ChannelCommand.NoteOn && prevMsg.Channel == channelMsg.Channel) {
						if (noteOff) {
							if (prevMsg.Data1 == channelMsg.Data1)
								return prevMsg;
						}
						else {
							// find the last note on, which may have the same note id, but
							// should not have been noted off yet. and whose time is getting away
							if (channelMsg.MilliSeconds < prevMsg.MilliSeconds || prevMsg.NoteOffMilliseconds > 0) {
								break;
							}
							return prevMsg;
						}
					}
				}
			}
			return null;
		}
	}
}
