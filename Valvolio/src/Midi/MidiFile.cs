/*
 * Reads a Standard MIDI File from disk into tracks of channel and meta messages, either on the
 * calling thread or through a BackgroundWorker. Load reads the header words, then for each track
 * finds its "MTrk" chunk, buffers its bytes and walks them with cursor, tick and running-status
 * fields that all parsing methods share. After each event one reused MidiFileEventArgs is raised
 * through Progress, and a handler can stop the load by setting Cancelled. Once the tracks are
 * read, a track with no program change gets one guessed from its name.
 */
using System;
using System.Collections.Generic;

using System.IO;
using System.ComponentModel;

namespace Valvolio.Midi {
	public class MidiFile {

		#region Variables and Properties

		int trackNo;
		/// <summary>
		/// Count of events parsed in the current track. It is reset per track and passed to each
		/// message as its index.
		/// </summary>
		int trackEventIndex;
		/// <summary>
		/// Read cursor into trackData. Every parsing method advances it past the bytes it consumes.
		/// </summary>
		int trackIndex;
		long ticks;
		/// <summary>
		/// Absolute tick before the latest delta was added. Only the end-of-track offset uses it.
		/// </summary>
		long previousTicks;
		byte[] trackData;
		int status;
		/// <summary>
		/// Status of the last channel message. It is reused when an event begins with a data byte.
		/// </summary>
		int runningStatus;

		public event EventHandler<MidiFileEventArgs> Progress;
		/// <summary>
		/// A single instance is reused for every Progress call, so handlers see it change between
		/// calls.
		/// </summary>
		MidiFileEventArgs loadingEventArgs;

		bool loadingAsync;
		BackgroundWorker loadWorker;

		int _fileFormat;
		int _trackCount;
		int _division;
		string _fileName;
		MidiTrackCollection _tracks;

		public int Format {
			get { return _fileFormat; }
			internal set { _fileFormat = value; }
		}

		public int TrackCount {
			get { return _trackCount; }
			internal set { _trackCount = value; }
		}

		public int Division {
			get { return _division; }
			internal set { _division = value; }
		}

		public string FileName {
			get { return _fileName; }
			internal set { _fileName = value; }
		}

		public MidiTrackCollection Tracks {
			get { return _tracks; }
			set { _tracks = value; }
		}

		#endregion

		public MidiFile() {
			Tracks = new MidiTrackCollection();
			loadingEventArgs = new MidiFileEventArgs();
			loadingAsync = false;
		}

		#region Load

		public void LoadAsync(string fileName) {
			this.FileName = fileName;
			loadingAsync = true;

			loadWorker = new BackgroundWorker();
			loadWorker.DoWork += new DoWorkEventHandler(LoadDoWork);
			// Cancellation must be supported because onCancelled calls CancelAsync, which throws
			// InvalidOperationException otherwise.
			loadWorker.WorkerReportsProgress = false;
			loadWorker.WorkerSupportsCancellation = true;
			loadWorker.RunWorkerAsync(fileName);
		}

		private void LoadDoWork(object sender, DoWorkEventArgs e) {
			Load((string)e.Argument);
		}

		public void Load(string fileName) {
			FileStream fileStream = null;
			FileName = fileName;
			// Division and Tracks are reset first so that a reused instance does not keep values
			// from an earlier load.
			Division = 0;
			Tracks = new MidiTrackCollection();
			loadingEventArgs.Cancelled = false;
			try {
				fileStream = new FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.Read);
				skipHeader(fileStream);
				Format = readWord(fileStream);
				TrackCount = readWord(fileStream);
				Division = readWord(fileStream);
				loadingEventArgs.TrackCount = TrackCount;
				// A handler that sets Cancelled stops the reading.
				for(trackNo=0; trackNo<TrackCount && !loadingEventArgs.Cancelled; trackNo++) {
					trackEventIndex = 0;
					readTrack(fileStream);
				}
				// A cancelled load also reaches here, so these run on the tracks read so far.
				interpolateInstruments();
				onComplete();
			}
			catch(Exception exception) {
				// Listeners get the cancelled notice, as an asynchronous load has no other way to
				// tell them it failed.
				onCancelled();
				throw exception;
			}
			finally {
				if(fileStream != null) {
					fileStream.Dispose();
				}
			}
		}

		/// <summary>
		/// Scans each track up to its first program change, keeping the first channel used by a
		/// note-on, controller or program-change message and the lowercased track name. If the
		/// track has no program change and its channel is not 9 (the General MIDI percussion
		/// channel, zero-based), a program change is inserted. Names are checked in order:
		/// "Bassoon" must be tested before "bass", and "Rhythm Gtr" contains "gtr" and "rhy", so it
		/// becomes ElectricGuitarClean.
		/// </summary>
		private void interpolateInstruments() {
			bool hasDefault;
			int maxChannel;
			string trackName;

			ChannelMessage ch;
			MetaMessage meta;
			Instrument inst;

			foreach(MidiTrack track in Tracks) {
				hasDefault = false;
				maxChannel = -1;
				trackName = "";

				foreach(MidiMessage message in track.Messages) {
					if(message.GetType() == typeof(ChannelMessage)) {
						ch = (ChannelMessage)message;
						switch(ch.Command) {
							case (ChannelMessage.ChannelCommand.NoteOn):
							case (ChannelMessage.ChannelCommand.Controller):
							case (ChannelMessage.ChannelCommand.ProgramChange):
                                // Only the first channel seen is kept.
                                if (maxChannel < 0 && ch.Channel >= 0) maxChannel = ch.Channel;
								break;
						}
						if(ch.Command == ChannelMessage.ChannelCommand.ProgramChange) {
							hasDefault = true;
							break;
						}
					}

					else if(message.GetType() == typeof(MetaMessage)) {
						meta = (MetaMessage)message;
						if(meta.Command == MetaMessage.MetaCommand.TrackName) {
							// If reading the name throws, trackName keeps its earlier value.
							try {
								trackName = meta.MetaString.ToLower();
							}
							catch { }
						}
					}
				}

				if(!hasDefault && maxChannel >= 0 && maxChannel != 9) {
					inst = Instrument.AcousticGrandPiano;
					if(trackName.Contains("bassoon"))
						inst = Instrument.Bassoon;
					else if(trackName.Contains("bass"))
						inst = Instrument.ElectricBassFinger;
					else if((trackName.Contains("guit") || trackName.Contains("gtr")) && trackName.Contains("rhy"))
						inst = Instrument.ElectricGuitarClean;
					else if((trackName.Contains("guit") || trackName.Contains("gtr")) && (trackName.Contains("e.") || trackName.Contains("elec") || trackName.Contains("solo")))
						inst = Instrument.OverdrivenGuitar;
					else if(trackName.Contains("guit") || trackName.Contains("gtr"))
						inst = Instrument.ElectricGuitarJazz;
					else if(trackName.Contains("string"))
						inst = Instrument.StringEnsemble1;
					else if(trackName.Contains("synth") && trackName.Contains("poly"))
						inst = Instrument.Pad3Polysynth;
					else if(trackName.Contains("synth"))
						inst = Instrument.SynthStrings1;
					else if(trackName.Contains("vibra"))
						inst = Instrument.Vibraphone;
					else if(trackName.Contains("keyboard"))
						inst = Instrument.RockOrgan;
					else System.Diagnostics.Debug.WriteLine("Unknown instrument: "+trackName);

					// Tick 0 and insertion at index 0 place the message before every other event
					// of the track.
					ch = new ChannelMessage(track.TrackNo, 0, 0, 0);
					ch.Channel = maxChannel;
					ch.Command = ChannelMessage.ChannelCommand.ProgramChange;
					ch.Data1 = (int)inst;
					ch.Data2 = 0;
					track.Messages.Insert(0, ch);
				}
			}
		}

		public List<MidiInstrument> GetInstrumentList() {
			List<MidiInstrument> list = new List<MidiInstrument>();
			ChannelMessage ch;
			Instrument inst;
			MidiInstrument mi;

			foreach(MidiTrack track in Tracks) {
				foreach(MidiMessage message in track.Messages) {
					if(message.GetType() == typeof(ChannelMessage)) {
						ch = (ChannelMessage)message;
						if(ch.Command == ChannelMessage.ChannelCommand.ProgramChange) {
							inst = (Instrument)ch.Data1;
							mi = new MidiInstrument(inst, track.TrackNo, ch.Channel);
							// Contains relies on MidiInstrument's equality, which decides what
							// counts as a repeat.
							if(!list.Contains(mi)) {
								list.Add(mi);
							}
						}
					}
				}
			}
			return list;
		}

		private void onProgress() {
			if(Progress != null) {
				Progress(this, loadingEventArgs);
				// If a handler set Cancelled, Progress is raised a second time, now through
				// onCancelled.
				if(loadingEventArgs.Cancelled) onCancelled();
			}
		}

		private void onComplete() {
			if(Progress != null) {
				loadingEventArgs.Completed = true;
				Progress(this, loadingEventArgs);
			}
		}

		private void onCancelled() {
			// With no listener, Cancelled is never set, so nothing can stop the load.
			if(Progress != null) {
				loadingEventArgs.Cancelled = true;
				Progress(this, loadingEventArgs);
				if(loadingAsync) loadWorker.CancelAsync();
			}
		}

		/// <summary>
		/// Consumes bytes until it has read "MThd" in sequence, and throws at end of stream. It
		/// then discards the four-byte chunk length, so the next reads are the format, track count
		/// and division words.
		/// </summary>
		private void skipHeader(Stream stream) {
			bool found = false;

			while(!found) {
				int read;
				if((read = stream.ReadByte()) == (int)'M') {
					if((read = stream.ReadByte()) == (int)'T') {
						if((read = stream.ReadByte()) == (int)'h') {
							if((read = stream.ReadByte()) == (int)'d') found = true;
						}
					}
				}
				if(read < 0) throw new Exception("Invalid MIDI file.");
			}

			for(int i=0; i<4; i++) {
				if(stream.ReadByte() < 0) throw new Exception("Invalid MIDI file.");
			}
		}

		/// <summary>
		/// Each event is a variable-length delta time, then a status byte if its high bit is set.
		/// For example, 00 90 3C 64 10 3C 00 gives a note-on at tick 0. It is followed by an event
		/// at tick 16 whose first byte 0x3C has a clear high bit, so running status 0x90 is reused.
		/// </summary>
		private void readTrack(Stream stream) {
			trackIndex = 0;
			ticks = previousTicks = 0;
			findTrack(stream);

			MidiTrack track;
			MidiMessage message;

			int trackLength = readLong(stream);
			// readLong returns a signed value, so a length with its top bit set arrives negative.
			// A seekable stream also lets the length be checked against the bytes left.
			if(trackLength < 0 || (stream.CanSeek && trackLength > stream.Length - stream.Position)) throw new Exception("Invalid MIDI file.");
			trackData = new byte[trackLength];
			int offset = 0;
			// Stream.Read may return fewer bytes than asked, so reading repeats until the buffer
			// is full. A zero return means the file ended early.
			while(offset < trackLength) {
				int count = stream.Read(trackData, offset, trackLength - offset);
				if(count <= 0) throw new Exception("Invalid MIDI file.");
				offset += count;
			}

			loadingEventArgs.Track = trackNo;
			loadingEventArgs.CurrentTrackLength = trackData.Length;
			track = new MidiTrack(trackNo);
			
			while(trackIndex < trackData.Length && !loadingEventArgs.Cancelled) { 
				previousTicks = ticks;
				ticks += getVariableLengthInt();

				if((trackData[trackIndex] & 0x80) == 0x80) {
					status = trackData[trackIndex++];
				}
				else status = runningStatus;

				message = parseMessage(track);
				trackEventIndex++;
				loadingEventArgs.CurrentTrackPosition = trackIndex;
				loadingEventArgs.CurrentMessage = message;
				onProgress();
			}
			// A track is added even when cancellation cut its parsing short.
			Tracks.Add(track);
		}

		/// <summary>
		/// Skips every byte before the next "MTrk" marker, including any unknown chunks.
		/// </summary>
		private void findTrack(Stream stream) {
			bool found = false;

			while(!found) {
				int read;
				if((read = stream.ReadByte()) == (int)'M') {
					if((read = stream.ReadByte()) == (int)'T') {
						if((read = stream.ReadByte()) == (int)'r') {
							if((read = stream.ReadByte()) == (int)'k') found = true;
						}
					}
				}
				if(read < 0) throw new Exception("Invalid MIDI file.");
			}
		}

		private ushort readWord(Stream stream) {
			byte[] b = new byte[2];
			int count = stream.Read(b, 0, b.Length);
			if(count != b.Length) throw new Exception("Invalid MIDI file.");

			// MIDI stores numbers big-endian. On little-endian hosts the bytes are reversed, so 00
			// 06 yields 6.
			if(BitConverter.IsLittleEndian) Array.Reverse(b);
			return BitConverter.ToUInt16(b, 0);
		}

		private int readLong(Stream stream) {
			byte[] b = new byte[4];
			int count = stream.Read(b, 0, b.Length);
			if(count < b.Length) throw new Exception("Invalid MIDI file.");

			if(BitConverter.IsLittleEndian) Array.Reverse(b);
			return BitConverter.ToInt32(b, 0);
		}

		/// <summary>
		/// Each byte adds seven bits, and a set high bit means another byte follows. For example,
		/// 81 00 gives 1&lt;&lt;7 = 128, and 83 60 gives 3&lt;&lt;7 | 0x60 = 480.
		/// </summary>
		private int getVariableLengthInt() {
			if(trackIndex >= trackData.Length) throw new Exception("Invalid MIDI file (track).");

			byte b;
			int n;

			n = trackData[trackIndex++];
			if((n & 0x80) == 0x80) {
				n = n & 0x7F;
				do {
					if(trackIndex >= trackData.Length) throw new Exception("Invalid MIDI file (track).");
					b = trackData[trackIndex++];
					n = n << 7;
					n = n | (b & 0x7F);
				}
				while((b & 0x80) == 0x80);
			}
			return n;
		}

		private int readDataLength() {
			int length = getVariableLengthInt();
			// Keeps later copies and skips inside the buffer. A negative result from the
			// variable-length decoder is rejected here.
			if(length < 0 || length > trackData.Length - trackIndex) throw new Exception("Invalid MIDI file (track).");
			return length;
		}

		/// <summary>
		/// Only channel and meta messages become objects; every other status returns null after its
		/// bytes are skipped. End-of-track returns a meta that is not added to the track.
		/// </summary>
		private MidiMessage parseMessage(MidiTrack track) {
			if(status >= 0x80 && status <= 0xEF) {
				ChannelMessage ch = new ChannelMessage(trackNo, trackEventIndex, ticks, 0);

				if(trackIndex >= trackData.Length) throw new Exception("Invalid MIDI file (track).");

				// The high nibble is the command and the low nibble the channel, so 0x93 becomes
				// command 0x90 on channel 3.
				ch.Command = (ChannelMessage.ChannelCommand)(status & 0xF0);
				ch.Channel = status & 0x0F;
				ch.Data1 = trackData[trackIndex++];

				if(ch.DataByteCount == 2) {
					if(trackIndex >= trackData.Length) throw new Exception("Invalid MIDI file (track).");
					ch.Data2 = trackData[trackIndex++];
				}

				track.Messages.Add(ch);
				runningStatus = status;

				return ch;
			}

			else if(status == 0xFF) {
				MetaMessage meta = new MetaMessage(trackNo, trackEventIndex, ticks, 0);

				if(trackIndex >= trackData.Length) throw new Exception("Invalid MIDI file (track).");

				MetaMessage.MetaCommand command = (MetaMessage.MetaCommand)trackData[trackIndex++];
				// Ensures a byte follows the type byte before a length is read or skipped.
				if(trackIndex >= trackData.Length) throw new Exception("Invalid MIDI file (track).");

				meta.Command = command;

				if(command == MetaMessage.MetaCommand.EndOfTrack) {
					track.EndOfTrackOffset = ticks - previousTicks;
					// Skips the single length byte without reading its value.
					trackIndex++;
				}
				else {
					int metaLength = readDataLength();
					byte[] buffer = new byte[metaLength];
					Array.Copy(trackData, trackIndex, buffer, 0, buffer.Length);
					meta.MetaBytes = buffer;
					track.Messages.Add(meta);
					trackIndex += buffer.Length;
				}

				return meta;
			}

			else if(status == 0xF0) {
				// The SysEx payload is skipped and not stored, and null is returned. The length is
				// read first, since reading it moves trackIndex past the length bytes.
				runningStatus = 0;
				int sysexLength = readDataLength();
				trackIndex += sysexLength;
			}

			else if(status == 0xF7) {
				// An escape packet: its length, then either a status byte whose message is parsed,
				// or data that is skipped.
				int escapeLength = readDataLength();

				runningStatus = 0;
				if(escapeLength > 0 && (trackData[trackIndex] & 0x80) == 0x80) {
					status = trackData[trackIndex++];
					// The inner message is stored in the track, and its return value is discarded.
					parseMessage(track);
				}
				else {
					trackIndex += escapeLength;
				}
			}

			else if(status >= 0xF1 && status <= 0xF6) {
				if(trackIndex >= trackData.Length) throw new Exception("Invalid MIDI file (track).");

				// F1 and F3 carry one data byte, F2 carries two and F6 carries none. F4 and F5
				// match no case and skip nothing.
				runningStatus = 0;
				switch(status) {
					case (0xF1):
						trackIndex += 1;
						break;
					case (0xF2):
						if(++trackIndex >= trackData.Length) throw new Exception("Invalid MIDI file (track).");
						trackIndex++;
						break;
					case (0xF3):
						trackIndex += 1;
						break;
					case (0xF6):
						break;
				}
			}

			return null;
		}

		#endregion
	}
}
