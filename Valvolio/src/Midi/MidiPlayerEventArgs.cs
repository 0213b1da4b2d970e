/*
 * Carries player state to event handlers: a tick position and length, completion and cancellation
 * flags, and a list of messages. The list is created on first use.
 */
using System;
using System.Collections.Generic;

namespace Valvolio.Midi {
	public class MidiPlayerEventArgs : EventArgs {
		bool completed;
		bool cancelled;
		List<MidiMessage> messages;
		long position;
		long maxTicks;

		public MidiPlayerEventArgs() { }

		public MidiPlayerEventArgs(int position, int length) {
			Position = position;
			Length = length;
		}

		public bool Cancelled {
			get { return cancelled; }
			set { cancelled = value; }
		}

		public bool Completed {
			get { return completed; }
			set { completed = value; }
		}
	
		public List<MidiMessage> Messages {
			get { return messages; }
			internal set { messages = value; }
		}

		public long Position {
			get { return position; }
			set { position = value; }
		}

		public long Length {
			get { return maxTicks; }
			internal set { maxTicks = value; }
		}

		public void AddMessage(MidiMessage msg) {
			// Messages stays null until the first add. ClearMessages empties the list but keeps
			// it.
			if(Messages == null) Messages = new List<MidiMessage>();
			Messages.Add(msg);
		}

		public void ClearMessages() {
			if(Messages != null)
				Messages.Clear();
		}
	}
}
