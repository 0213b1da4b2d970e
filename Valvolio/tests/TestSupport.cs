using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

/// <summary>
/// Test input: small MIDI files, a one-page web server on 127.0.0.1, and the native stand-ins'
/// log.
/// </summary>
static class TestSupport
{
    public static string TempFile(string name)
    {
        string dir = Path.Combine(Path.GetTempPath(), "valvolio-tests");
        Directory.CreateDirectory(dir);
        return Path.Combine(dir, name);
    }

    /// <summary>
    /// Format 0 file with one track holding the given events (delta times included),
    /// division 480.
    /// </summary>
    public static string Midi(string name, params byte[] events)
    {
        string fileName = TempFile(name);
        List<byte> file = new List<byte>(Encoding.ASCII.GetBytes("MThd")) { 0, 0, 0, 6, 0, 0, 0, 1, 0x01, 0xE0 };
        List<byte> track = new List<byte>(events) { 0, 0xFF, 0x2F, 0 };
        file.AddRange(Encoding.ASCII.GetBytes("MTrk"));
        file.AddRange(new byte[] { 0, 0, (byte)(track.Count >> 8), (byte)track.Count });
        file.AddRange(track);
        File.WriteAllBytes(fileName, file.ToArray());
        return fileName;
    }

    /// <summary>
    /// Serves 'body' to every request until disposed; returns the base URL.
    /// </summary>
    public static IDisposable Serve(string body, out string baseUrl)
    {
        TcpListener listener = new TcpListener(IPAddress.Loopback, 0);
        listener.Start();
        baseUrl = "http://127.0.0.1:" + ((IPEndPoint)listener.LocalEndpoint).Port;
        byte[] bytes = Encoding.ASCII.GetBytes(body);
        new Thread(() =>
        {
            try
            {
                while (true)
                    using (TcpClient client = listener.AcceptTcpClient())
                    using (NetworkStream stream = client.GetStream())
                    {
                        StreamReader reader = new StreamReader(stream, Encoding.ASCII);
                        while (!string.IsNullOrEmpty(reader.ReadLine())) { }
                        byte[] head = Encoding.ASCII.GetBytes("HTTP/1.0 200 OK\r\nContent-Length: " + bytes.Length + "\r\n\r\n");
                        stream.Write(head, 0, head.Length);
                        stream.Write(bytes, 0, bytes.Length);
                    }
            }
            catch { }
        }) { IsBackground = true }.Start();
        return new Stopper(listener);
    }

    class Stopper : IDisposable
    {
        TcpListener listener;
        public Stopper(TcpListener listener) { this.listener = listener; }
        public void Dispose() { listener.Stop(); }
    }

    /// <summary>
    /// Points the native stand-ins at a fresh log and returns its lines once 'until' holds or
    /// two seconds pass.
    /// </summary>
    public static string[] StubLog(Action run, Func<string[], bool> until)
    {
        string log = TempFile("stubs-" + Guid.NewGuid() + ".log");
        Environment.SetEnvironmentVariable("NATIVE_STUB_LOG", log);
        run();
        string[] lines = new string[0];
        for (int i = 0; i < 100 && !until(lines); i++)
        {
            Thread.Sleep(20);
            if (File.Exists(log)) lines = File.ReadAllLines(log);
        }
        return lines;
    }
}
