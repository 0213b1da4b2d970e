/*
 * Wraps a serial port so that received text collects in a buffer and is drained on demand. Open
 * creates the buffer and the port and subscribes recv to DataReceived. recv appends whatever
 * arrived under the sync lock and raises DataReady, and GetData swaps the buffer out under the
 * same lock. Open must run before GetData or SendData, which use the objects it creates.
 */
using System;
using System.IO.Ports;
using System.Text;
using System.Threading;

namespace Valvolio.Comm {
    public class Serial {
        public string PortName;
        public int BaudRate;
        public Parity Parity;
        public int DataBits;
        public StopBits StopBits;
        
        private SerialPort port;
        private StringBuilder bytes;
        private readonly object sync = new object();
        
        public event EventHandler DataReady;

        public Serial(string PortName, int BaudRate, Parity Parity, int DataBits, StopBits StopBits) {
            this.PortName = PortName;
            this.BaudRate = BaudRate;
            this.Parity = Parity;
            this.DataBits = DataBits;
            this.StopBits = StopBits;
        }

        public void Open() {
            bytes = new StringBuilder();
            port = new SerialPort(PortName, BaudRate, Parity, DataBits, StopBits);
            port.Open();
            port.DataReceived += new SerialDataReceivedEventHandler(recv);
        }

        public void Close() {
            if (port != null) {
                port.Close();
                port.Dispose();
                port = null;
            }
        }

        public string GetData() {
            string s;
            // lock 
            Monitor.Enter(sync);
            try {
                s = bytes.ToString();
                bytes = new StringBuilder();
                return s;
            }
            finally {
                Monitor.Exit(sync);
            }
        }

        public void SendData(string s) {
            port.Write(s);
        }

        /// <summary>
        /// Runs on the thread SerialPort uses for DataReceived. DataReady is raised while sync is
        /// still held: a handler on this thread can call GetData because Monitor is reentrant, but
        /// GetData on other threads waits until the handlers return.
        /// </summary>
        void recv(object sender, SerialDataReceivedEventArgs e) {
            string s = port.ReadExisting();
            if (s.Length > 0) {     // We received some data, so add it to our string builder
                Monitor.Enter(sync);
                try {
                    bytes.Append(s);
                    OnDataReady(new EventArgs());
                }
                finally {
                    Monitor.Exit(sync);
                }
            }
        }

        protected virtual void OnDataReady(EventArgs e) {
            if (DataReady != null)
                DataReady(this, e);
        }
    }
}
