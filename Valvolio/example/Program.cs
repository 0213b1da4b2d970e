/*
 * Runs each part of the Valvolio library in turn on input built here and prints what it returns to
 * the console. Main creates a temporary folder for this process and sets NATIVE_STUB_LOG to a log
 * file inside it. Each step method then writes its own input files there, calls the library, and
 * prints the results. Steps that end in native calls read back what those calls wrote to the log
 * through StubLines. The web step runs a small HTTP server on the loopback interface, on a
 * background thread, for the page, binary and search requests to reach. The folder is removed only
 * when every step returns without an exception.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using Valvolio;
using Valvolio.CodeGen;
using Valvolio.Collections;
using Valvolio.Forms;
using Valvolio.Imaging;
using Valvolio.Midi;
using Valvolio.Midi.Chords;
using Valvolio.Midi.Instruments;
using Valvolio.Midi.Optimizers;
using Valvolio.Misc;
using Valvolio.Net;
using Valvolio.Sql;

namespace ValvolioExample
{
    /// <summary>
    /// Runs each job of the Valvolio library on input made here. The Windows-only calls (sound,
    /// MIDI out, performance counter) go to the stand-ins in stubs/native, whose log is shown.
    /// </summary>
    class Program
    {
        /// <summary>
        /// Per-process temporary folder that every step writes its input files to; Main creates it
        /// and deletes it with everything in it.
        /// </summary>
        static string work;
        /// <summary>
        /// Path of the log file inside the work folder; it is handed on through NATIVE_STUB_LOG and
        /// read back by StubLines.
        /// </summary>
        static string stubLog;

        [STAThread]
        static void Main()
        {
            // The process id in the folder name keeps two runs at the same time from sharing or
            // deleting each other's files.
            work = Path.Combine(Path.GetTempPath(), "valvolio-example-" + System.Diagnostics.Process.GetCurrentProcess().Id);
            Directory.CreateDirectory(work);
            stubLog = Path.Combine(work, "native-stubs.log");
            // Native calls learn the log path only through this environment variable, so it must
            // be set before any step runs.
            Environment.SetEnvironmentVariable("NATIVE_STUB_LOG", stubLog);

            Collections();
            FuncsJobs();
            CodeGen();
            Sql();
            Trial();
            Download();
            Web();
            Midi();
            Imaging();
            Forms();

            // No try/finally surrounds the steps, so an exception in any of them leaves the folder
            // and its files behind.
            Directory.Delete(work, true);
            Console.WriteLine("done");
        }

        static void Title(string name)
        {
            Console.WriteLine();
            Console.WriteLine("== " + name);
        }

        static string[] StubLines(string prefix)
        {
            // Returns an empty array while the log does not exist yet, so callers can poll for a
            // line without catching a missing-file error.
            return File.Exists(stubLog) ? File.ReadAllLines(stubLog).Where(l => l.StartsWith(prefix)).ToArray() : new string[0];
        }

        static void Collections()
        {
            Title("PStack / PQueue");
            PStack<int> stack = new PStack<int>();
            PQueue<string> queue = new PQueue<string>();
            foreach (int i in new[] { 1, 2, 3 }) stack.Push(i);
            foreach (string s in new[] { "a", "b" }) queue.Push(s);
            Console.WriteLine("stack pops " + stack.Pop() + ", peek " + stack.Peek() + "; queue pops " + queue.Pop() + ", " + queue.Pop());
            // Both pushed items were popped on the line above, so this peeks at an empty queue;
            // the message is printed and the run goes on.
            try { queue.Peek(); } catch (Exception ex) { Console.WriteLine("empty queue peek: " + ex.Message); }

            Title("PLinkedList");
            PLinkedList<string> list = new PLinkedList<string>();
            foreach (string s in new[] { "north", "east", "south" }) list.Add(s);
            list.Remove("east");
            Console.WriteLine("list " + list + " count " + list.Count + ", contains east: " + list.Contains("east"));

            Title("PHashtable");
            PHashtable<string, int> parcels = new PHashtable<string, int>(16);
            // Adds 40 keys, more than the 16 passed to the constructor, so the bucket count, depth
            // and collision figures printed below have collisions to report.
            for (int i = 0; i < 40; i++) parcels.Add("parcel" + i, i * 100);
            parcels.Remove("parcel7");
            int found;
            // TryGetValue is asked for the key removed just above; found is only needed as the out
            // target.
            Console.WriteLine("parcel12 = " + parcels["parcel12"] + ", parcel7 found: " + parcels.TryGetValue("parcel7", out found)
                + ", count " + parcels.Count + ", buckets used " + parcels.Used + ", max depth " + parcels.MaxDepth
                + ", collision rate " + parcels.CollisionRate.ToString("0.00"));

            Title("PHeap / PMinHeap / PMaxHeap");
            PMinHeap<int> best4Low = new PMinHeap<int>(4);
            PMaxHeap<int> best4High = new PMaxHeap<int>(4);
            foreach (int i in new[] { 1, 5, 3, 2, 4 }) best4Low.Add(i);
            foreach (int i in new[] { 9, 5, 7, 8, 6 }) best4High.Add(i);
            Console.WriteLine("min-heap keeps lowest 4 of 1,5,3,2,4: top " + best4Low.TopValue + ", bottom " + best4Low.BottomValue + ", drained " + Drain(best4Low));
            Console.WriteLine("max-heap keeps highest 4 of 9,5,7,8,6: top " + best4High.TopValue + ", bottom " + best4High.BottomValue + ", drained " + Drain(best4High));
            PHeap<string> heap = new PHeap<string>();
            foreach (string s in new[] { "pear", "apple", "fig" }) heap.Add(s);
            Console.WriteLine("heap of words drains " + Drain(heap));

            Title("PTree");
            PTree<int, string> tree = new PTree<int, string>();
            foreach (int k in new[] { 50, 30, 70, 20, 40, 60, 80 }) tree.Add(k, "v" + k);
            List<int> order = new List<int>();
            // The callback records every node the search visits and returns true for each, so
            // order lists the whole visiting sequence up to the match.
            PTreeNode<int, string> dfs = tree.DepthFirstSearch(60, n => { order.Add(n.Key); return true; });
            Console.WriteLine("depth-first to 60 visits " + string.Join(",", order) + " -> " + dfs.Value);
            // Clears the depth-first record so the breadth-first list starts empty.
            order.Clear();
            PTreeNode<int, string> bfs = tree.BreadthFirstSearch(60, n => { order.Add(n.Key); return true; });
            Console.WriteLine("breadth-first to 60 visits " + string.Join(",", order) + " -> " + bfs.Value);
            // InOrderSearch is given null as its second argument, and the result's Key is read at
            // once; a null return would throw here.
            Console.WriteLine("find 40 -> " + tree.Find(40).Value + ", in-order search for value v80 -> key " + tree.InOrderSearch("v80", null).Key
                + ", count " + tree.Count);
            tree.Dispose();

            Title("PGraph / PWeightedGraph");
            PGraph<string> roads = new PGraph<string>(6);
            string[] towns = { "Avon", "Berwick", "Carlisle", "Dover", "Ely" };
            for (int i = 0; i < towns.Length; i++) roads.AddVertex(i, towns[i]);
            // The three-argument call with false is the edge the Dover to Avon check below relies
            // on; that check prints a message when FindPath returns null.
            roads.AddEdge(0, 1); roads.AddEdge(1, 5); roads.AddEdge(1, 2); roads.AddEdge(2, 3, false);
            Console.WriteLine("path Avon -> Dover: " + string.Join(" > ", roads.FindPath("Avon", "Dover"))
                + "; Dover -> Avon: " + (roads.FindPath("Dover", "Avon") == null ? "none (one-way road)" : "found"));
            PWeightedGraph<string, int> weighted = new PWeightedGraph<string, int>(5);
            for (int i = 0; i < towns.Length; i++) weighted.AddVertex(i, towns[i]);
            // The only edges join indices 0 to 2 and 2 to 4, that is Avon to Carlisle and Carlisle
            // to Ely, so any path found from Avon to Ely passes through Carlisle.
            weighted.AddEdge(0, 2, 12); weighted.AddEdge(2, 4, 7);
            Console.WriteLine("weighted path Avon -> Ely: " + string.Join(" > ", weighted.FindPath("Avon", "Ely")));
        }

        static string Drain<T>(PAbstractHeap<T> heap) where T : IComparable<T>
        {
            // Removes until Count reaches zero, so the heap is empty afterwards and the list holds
            // the values in the order Remove gave them.
            List<T> items = new List<T>();
            while (heap.Count > 0) items.Add(heap.Remove());
            return string.Join(",", items);
        }

        static void FuncsJobs()
        {
            Title("Funcs");
            // ref arguments must be definitely assigned before the call, hence the empty initial
            // values.
            string path = "", node = "", ext = "";
            Funcs.SplitFileName(@"C:\Tax\2024\SpCash.dat", ref path, ref node, ref ext);
            Console.WriteLine("AssembleFileName: " + Funcs.AssembleFileName(@"C:\Tax", "SpCash", "dat") + "; SplitFileName: " + path + " | " + node + " | " + ext);
            string protocol = "", domain = "", dir = "", page = "", query = "";
            Funcs.SplitURL("http://tax.example/boro/bills/list.php?year=2024", ref protocol, ref domain, ref dir, ref page, ref query);
            Console.WriteLine("SplitURL: " + protocol + " | " + domain + " | " + dir + " | " + page + " | " + query
                + "; AssembleURL: " + Funcs.AssembleURL(protocol, domain, dir, page, query));
            Console.WriteLine("Strip: [" + Funcs.Strip("42 \t\r\n") + "], IsNumeric(\"12.5\") " + Funcs.IsNumeric("12.5")
                + ", IsNumeric(\"x1\") " + Funcs.IsNumeric("x1") + ", Val(\"7.25\") " + Funcs.Val("7.25") + ", Val(\"n/a\") " + Funcs.Val("n/a"));
            // The input covers a plain field, a quoted field holding a comma and followed by a
            // space, a quoted field with doubled quotes, and a decimal.
            Console.WriteLine("SplitCsv: " + string.Join(" | ", Funcs.SplitCsv("1001,\"Smith, J\" ,\"say \"\"hi\"\"\",12.50")));

            string wave = Path.Combine(work, "chime.wav");
            WriteWave(wave);
            Funcs.PlaySound(wave);
            // Polls at most 50 times at 20 ms, about one second, for a PlaySound line to appear in
            // the log, and goes on with whatever is there afterwards.
            for (int i = 0; i < 50 && StubLines("PlaySound").Length == 0; i++) Thread.Sleep(20);
            // The work path differs per process, so it is replaced by <work> to keep the printed
            // line the same from run to run.
            Console.WriteLine("PlaySound -> stand-in log: " + string.Join("; ", StubLines("PlaySound")).Replace(work, "<work>"));
        }

        /// <summary>
        /// A 0.1 s, 8 kHz, 8-bit mono tone.
        /// </summary>
        static void WriteWave(string fileName)
        {
            byte[] samples = new byte[800];
            // 128 plus or minus 60 keeps every sample between 68 and 188, so the byte cast never
            // wraps.
            for (int i = 0; i < samples.Length; i++) samples[i] = (byte)(128 + 60 * Math.Sin(i * 2 * Math.PI * 440 / 8000));
            using (BinaryWriter w = new BinaryWriter(File.Create(fileName)))
            {
                // The RIFF size field is 36 plus the data length: the 4-byte WAVE tag, the 24-byte
                // fmt chunk and the 8-byte data chunk header come before the samples.
                w.Write(Encoding.ASCII.GetBytes("RIFF")); w.Write(36 + samples.Length); w.Write(Encoding.ASCII.GetBytes("WAVEfmt "));
                w.Write(16); w.Write((short)1); w.Write((short)1); w.Write(8000); w.Write(8000); w.Write((short)1); w.Write((short)8);
                w.Write(Encoding.ASCII.GetBytes("data")); w.Write(samples.Length); w.Write(samples);
            }
        }

        static void CodeGen()
        {
            // One class with two methods at different access levels, so each language's output
            // shows both a public and an assembly-wide keyword.
            ClassConstruct invoice = new ClassConstruct(AbstractStatement.ProtectionLevels.Public, "TaxBill");
            invoice.Statements.Add(new MethodConstruct(AbstractStatement.ProtectionLevels.Public, "decimal", "Total"));
            invoice.Statements.Add(new MethodConstruct(AbstractStatement.ProtectionLevels.Internal, "Print"));
            foreach (AbstractStatement.Languages language in new[] { AbstractStatement.Languages.VB, AbstractStatement.Languages.CSharp, AbstractStatement.Languages.Java })
            {
                Title("CodeGen " + language);
                MemoryStream text = new MemoryStream();
                StreamWriter writer = new StreamWriter(text);
                invoice.generate(writer, 0, language);
                // StreamWriter buffers its text, so without Flush the MemoryStream could still be
                // empty or short when ToArray reads it.
                writer.Flush();
                Console.Write(Encoding.UTF8.GetString(text.ToArray()));
            }
            // Only NotImplementedException is caught; any other exception from the C++ generation
            // ends the run.
            try { invoice.generate(new StreamWriter(new MemoryStream()), 0, AbstractStatement.Languages.CPP); }
            catch (NotImplementedException) { Console.WriteLine("CPP: not implemented"); }
        }

        static void Sql()
        {
            Title("SqlBuilder");
            // One column name holds a closing bracket and the table name holds a space, so the
            // printed SQL shows how the builder writes such names.
            Console.WriteLine(new SqlBuilder("Parcel Data").AddColumns("ParcelNo", "Owner]Name", "Face"));
        }

        static void Trial()
        {
            Title("TrialDeployment");
            string shipped = Path.Combine(work, "shipped");
            Directory.CreateDirectory(shipped);
            File.WriteAllText(Path.Combine(shipped, "Readme.txt"), "readme");
            File.WriteAllText(Path.Combine(shipped, "Sample.tax"), "sample");

            TrialDeployment trial = new TrialDeployment("ValvolioExampleTrial");
            // A fixed time is set before saving so the value printed after reopening can be
            // compared with a known one.
            trial.DeploymentTime = new DateTime(2024, 3, 4, 9, 30, 0);
            trial.InitializeDeploymentFiles(shipped);
            trial.IncrementRunCount();
            trial.IncrementTrialCount();
            Console.WriteLine("shipped sample is a trial file: " + trial.IsTrialFile(Path.Combine(shipped, "Sample.tax")));
            try
            {
                // Runs to one past MaxTrialFiles; if an add throws, the catch prints how many
                // trial files were accepted before it.
                for (int i = 1; i <= trial.MaxTrialFiles + 1; i++) trial.AddTrialFile(Path.Combine(work, "bill" + i + ".tax"));
            }
            catch (Exception ex)
            {
                Console.WriteLine("after " + trial.TrialFiles.Count + " trial files: " + ex.Message);
            }
            // Save runs whether or not the loop above threw.
            trial.Save();

            TrialDeployment reopened = new TrialDeployment("ValvolioExampleTrial");
            // A second instance with the same name reads the saved file; the check looks for
            // bill1, a name added above, in the raw file text.
            Console.WriteLine("saved file exists: " + reopened.Exists + ", encrypted (no plain text): " + !File.ReadAllText(reopened.DeploymentFileName).Contains("bill1"));
            reopened.Open();
            Console.WriteLine("reopened: deployed " + reopened.DeploymentTime.ToString("yyyy-MM-dd HH:mm") + ", runs " + reopened.RunCount + ", trials "
                + reopened.TrialCount + ", shipped files " + reopened.DeploymentFiles.Count + ", trial files " + reopened.TrialFiles.Count);
            // Removes the saved file so the next run starts without a previous deployment.
            File.Delete(reopened.DeploymentFileName);
        }

        static void Download()
        {
            Title("DownloadManager");
            DownloadManager manager = new DownloadManager();
            string url = manager.BuildURL(17, 3, "TaxSuite", 4242, "zip", true);
            Console.WriteLine("URL: " + url);
            // The second form removes as many leading characters as the host prefix has, leaving
            // the path-only URL.
            foreach (string form in new[] { url, url.Substring("http://www.downloads.example".Length) })
            {
                int productId = 0, version = 0, contactId = 0;
                string productName = "", extension = "";
                bool live = false;
                manager.ParseURL(form, ref productId, ref version, ref productName, ref contactId, ref extension, ref live);
                // A leading slash tells the two forms apart in the printed line.
                Console.WriteLine("parsed " + (form.StartsWith("/") ? "path-only form" : "full URL") + ": product " + productId + ", version " + version
                    + ", name " + productName + ", contact " + contactId + ", extension " + extension + ", live " + live);
            }
            try
            {
                int productId = 0, version = 0, contactId = 0;
                string productName = "", extension = "";
                bool live = false;
                // The token in this URL is written by hand rather than produced by BuildURL; the
                // exception message from ParseURL is printed.
                manager.ParseURL("http://www.downloads.example/dlm/Zm9yZ2Vk/TaxSuite.zip", ref productId, ref version, ref productName, ref contactId, ref extension, ref live);
            }
            catch (Exception ex) { Console.WriteLine("forged token: " + ex.Message); }
        }

        static void Web()
        {
            // Port 0 lets the operating system choose a free port; the actual port is read back on
            // the next line.
            TcpListener listener = new TcpListener(IPAddress.Loopback, 0);
            listener.Start();
            int port = ((IPEndPoint)listener.LocalEndpoint).Port;
            // A background thread does not keep the process alive, so the accept loop needs no
            // shutdown beyond stopping the listener.
            Thread server = new Thread(() => Serve(listener)) { IsBackground = true };
            server.Start();
            string site = "http://127.0.0.1:" + port;

            Title("FetchWebPage");
            FetchWebPage fetch = new FetchWebPage();
            string html = fetch.Fetch(site + "/boro/index.html");
            // The port changes each run, so it is masked in the printed URL and in the links
            // below.
            Console.WriteLine("fetched " + html.Length + " characters from " + fetch.PageURL.Replace(port.ToString(), "<port>"));
            fetch.StripComments();
            Console.WriteLine("comments stripped: " + !fetch.PageText.Contains("<!--") + ", " + fetch.PageText.Length + " characters left");
            foreach (KeyValuePair<string, string> link in fetch.ExtractLinks(FetchWebPage.LinkType.AllDomains | FetchWebPage.LinkType.AllLinks))
                Console.WriteLine("  link " + link.Key.Replace(port.ToString(), "<port>") + " : " + link.Value);
            Console.WriteLine("same-domain text links: " + fetch.ExtractLinks(FetchWebPage.LinkType.SameDomain | FetchWebPage.LinkType.TextLinks).Count);
            byte[] logo = fetch.FetchBinary(site + "/logo.bin");
            // The body is i % 251 for 3000 bytes, so the first byte is 0 and the last is 2999 %
            // 251 = 238.
            Console.WriteLine("binary fetch: " + logo.Length + " bytes, first " + logo[0] + ", last " + logo[logo.Length - 1]);

            FetchWebPage async = new FetchWebPage();
            ManualResetEvent completed = new ManualResetEvent(false);
            List<int> progress = new List<int>();
            // Every progress percentage is recorded; the event is set only on the report that says
            // the fetch is complete.
            async.FetchProgress += (s, e) => { progress.Add(e.PercentDone); if (e.Completed) completed.Set(); };
            async.FetchAsync(site + "/boro/index.html");
            // WaitOne returns false if no completion arrives within 10 seconds, and the progress
            // list is printed either way.
            Console.WriteLine("async fetch completed: " + completed.WaitOne(10000) + ", progress " + string.Join(",", progress));

            Title("WebSearch");
            // The search engines' addresses are fixed in the library; a proxy setting sends the
            // request to the page served here instead.
            IWebProxy oldProxy = WebRequest.DefaultWebProxy;
            // The default proxy is process-wide; if Search throws, the next line does not run and
            // the proxy stays pointed at this server.
            WebRequest.DefaultWebProxy = new WebProxy("127.0.0.1", port);
            List<string> hits = new WebSearch(WebSearch.SearchEngine.Bing).Search("property tax bill");
            WebRequest.DefaultWebProxy = oldProxy;
            Console.WriteLine("hits: " + string.Join(", ", hits));
            // Stopping the listener makes the blocked AcceptTcpClient throw, which ends Serve
            // through its catch.
            listener.Stop();
        }

        static void Serve(TcpListener listener)
        {
            while (true)
            {
                TcpClient client;
                // Connections are handled one at a time; each using block closes the connection
                // after a single response.
                try { client = listener.AcceptTcpClient(); } catch { return; }
                using (client)
                using (NetworkStream stream = client.GetStream())
                {
                    StreamReader reader = new StreamReader(stream, Encoding.ASCII);
                    // A client that closes without sending a line gives null, which is turned into
                    // an empty request.
                    string request = reader.ReadLine() ?? "";
                    string header;
                    // Reads and discards header lines up to the blank line that ends them; the
                    // body of a request is never read.
                    while (!string.IsNullOrEmpty(header = reader.ReadLine())) { }
                    // The target is the second space-separated token; a request line with no
                    // spaces falls back to "/".
                    string target = request.Split(' ').Length > 1 ? request.Split(' ')[1] : "/";
                    // Puts this server's own host and port into one absolute link in the page, so
                    // the page has a link on the same domain as the fetched URL.
                    string host = "127.0.0.1:" + ((IPEndPoint)listener.LocalEndpoint).Port;
                    byte[] body;
                    // Through the proxy the request line carries the full target URL, so the
                    // search engine's host appears in target.
                    if (target.Contains("bing.com/search"))
                        body = Encoding.ASCII.GetBytes("<html><body><a href=\"http://www.bing.com/x\">Bing</a>"
                            + "<h2><a href=\"http://taxes.example/pay\">Pay taxes</a></h2><h2><a href=\"https://secure.example/\">Secure</a></h2>"
                            + "<h2><a href=\"http://boro.example/bills\">Bills</a></h2></body></html>");
                    else if (target.EndsWith("/logo.bin"))
                        body = Enumerable.Range(0, 3000).Select(i => (byte)(i % 251)).ToArray();
                    else
                        body = Encoding.ASCII.GetBytes("<html><!-- header banner --><body>\n<a href=\"/boro/bills.html\">Bills</a>\n"
                            + "<a name=\"top\"></a>\n<a href=\"http://" + host + "/boro/pay.html\">Pay online</a>\n"
                            + "<a href=\"http://state.example/forms\"><img src=\"form.png\"></a>\n<!-- old link <a href=\"/gone\">Gone</a> -->\n</body></html>");
                    // Content-Length and Connection: close tell the client where the body ends and
                    // that the connection will not be reused.
                    byte[] head = Encoding.ASCII.GetBytes("HTTP/1.0 200 OK\r\nContent-Length: " + body.Length + "\r\nConnection: close\r\n\r\n");
                    stream.Write(head, 0, head.Length);
                    stream.Write(body, 0, body.Length);
                }
            }
        }

        static void Midi()
        {
            Title("MidiFile");
            string song = Path.Combine(work, "bassline.mid");
            WriteSong(song);
            MidiFile midi = new MidiFile();
            midi.Load(song);
            Console.WriteLine("format " + midi.Format + ", tracks " + midi.TrackCount + ", division " + midi.Division + ", messages "
                + string.Join("+", midi.Tracks.Cast<MidiTrack>().Select(t => t.Messages.Count)));
            foreach (MidiInstrument instrument in midi.GetInstrumentList())
                Console.WriteLine("instrument " + instrument.InstrumentNameWithTrack + " on channel " + instrument.Channel);

            Title("MidiPlayer.Normalize");
            MidiPlayer player = new MidiPlayer(midi, 0, 0, 100, 100);
            player.Normalize();
            Console.WriteLine("normalized " + player.NormalizedTracks.Count + " messages, " + player.Length + " ms, " + player.NormalizedMeasureCount + " measures");
            // A NoteOn with velocity 0 acts as a note-off in MIDI, so only notes with a velocity
            // above zero are listed.
            foreach (ChannelMessage note in player.NormalizedTracks.OfType<ChannelMessage>().Where(m => m.Command == ChannelMessage.ChannelCommand.NoteOn && m.Data2 > 0).Take(3))
                Console.WriteLine("  " + note);
            Console.WriteLine("(the first note follows the GM-reset SysEx at tick 0, so it sounds at 0 ms)");

            Title("MidiChordCollection / MidiChordGroupCollection");
            MidiChordCollection chords = new MidiChordCollection();
            chords.BuildChords(player.NormalizedTracks, 0);
            Console.WriteLine(chords.Count + " chords from " + chords.TotalNotes + " notes; chord 1 keys " + string.Join("+", chords[0].Notes.Select(n => n.Data1)));
            MidiChordGroupCollection groups = new MidiChordGroupCollection(new BassGuitar(new[] { 0, 0, 0, 0 }), new GraphOptimizer());
            groups.BuildChordGroups(chords);
            Console.WriteLine(groups.Count + " chord groups, " + groups.UniqueChordGroups.Count + " unique");
            // The optimiser reports through message boxes; each is closed as soon as it shows.
            System.Windows.Forms.Timer closer = new System.Windows.Forms.Timer { Interval = 100 };
            int boxes = 0;
            // ToList copies the open forms first, because closing a form changes
            // Application.OpenForms while it is being walked.
            closer.Tick += (s, e) => { foreach (Form box in Application.OpenForms.Cast<Form>().ToList()) { box.Close(); boxes++; } };
            // A Windows Forms timer ticks through the message loop, which a message box keeps
            // running while it is shown, so the boxes can be closed while OptimizeNoteLocations
            // waits on them.
            closer.Start();
            groups.OptimizeNoteLocations();
            closer.Stop();
            Console.WriteLine("message boxes closed: " + boxes);
            PlayChord bestFirst = chords[0].ChordLocations[0];
            Console.WriteLine("best fingering of chord 1: " + string.Join(", ", bestFirst.Cast<StringNoteLocation>().Select(l => "string " + l.StringNo + " fret " + l.FretNo))
                + "; group 1 has " + groups[0].GroupLocations.Count + " candidate locations");

            Title("MidiPlayer.Play");
            ManualResetEvent finished = new ManualResetEvent(false);
            int pending = 0;
            // Interlocked keeps the running total correct if the event is raised on a thread other
            // than this one.
            player.PlayPending += (s, e) => Interlocked.Add(ref pending, e.Messages.Count);
            player.PlayProgress += (s, e) => { if (e.Completed) finished.Set(); };
            player.Play();
            // Waits at most 20 seconds for a progress report marked complete; false means playback
            // did not report its end in time.
            Console.WriteLine("played to the end: " + finished.WaitOne(20000) + ", watched messages reported: " + pending);
            string[] sent = StubLines("midiOut");
            // Lists the logged lines that start with midiOut, then shows the first and last of
            // them.
            Console.WriteLine("stand-in received " + sent.Length + " calls: " + sent.First() + " ... " + sent.Last());
            foreach (string line in sent.Where(l => l.Contains("ShortMsg")).Take(4)) Console.WriteLine("  " + line);
        }

        /// <summary>
        /// Format 1: a tempo/time-signature track and a bass track that starts with a GM reset
        /// SysEx, then two equal bars of eight eighth notes, each bar opening with a two-note chord.
        /// </summary>
        static void WriteSong(string fileName)
        {
            List<byte> conductor = new List<byte> { 0, 0xFF, 0x51, 3, 0x07, 0xA1, 0x20, 0, 0xFF, 0x58, 4, 4, 2, 24, 8, 0, 0xFF, 0x2F, 0 };
            List<byte> bass = new List<byte> { 0, 0xFF, 0x03, 4, (byte)'B', (byte)'a', (byte)'s', (byte)'s', 0, 0xF0, 5, 0x7E, 0x7F, 9, 1, 0xF7 };
            // Eight keys form one bar; the loop runs over them twice, with i % keys.Length
            // wrapping back to the start for the second bar.
            int[] keys = { 40, 43, 45, 47, 45, 38, 36, 43 };
            for (int i = 0; i < 2 * keys.Length; i++)
            {
                int key = keys[i % keys.Length];
                bass.AddRange(new byte[] { 0, 0x90, (byte)key, 100 });
                // Key 40 is only at index 0, so the extra note with zero delta is added only at
                // the start of each bar, giving a two-note chord there.
                if (key == 40) bass.AddRange(new byte[] { 0, 0x90, 47, 90 });
                bass.AddRange(new byte[] { 0x81, 0x70, 0x80, (byte)key, 0 });
                // The second note of the chord ends with zero delta, at the same tick as the
                // first.
                if (key == 40) bass.AddRange(new byte[] { 0, 0x80, 47, 0 });
            }
            bass.AddRange(new byte[] { 0, 0xFF, 0x2F, 0 });
            using (BinaryWriter w = new BinaryWriter(File.Create(fileName)))
            {
                w.Write(Encoding.ASCII.GetBytes("MThd")); w.Write(new byte[] { 0, 0, 0, 6, 0, 1, 0, 2, 0x01, 0xE0 });
                foreach (List<byte> track in new[] { conductor, bass })
                {
                    w.Write(Encoding.ASCII.GetBytes("MTrk"));
                    // The chunk length is a four-byte big-endian field with only the low two bytes
                    // filled, so each track must stay under 65536 bytes.
                    w.Write(new byte[] { 0, 0, (byte)(track.Count >> 8), (byte)track.Count });
                    w.Write(track.ToArray());
                }
            }
        }

        static void Imaging()
        {
            Title("ColorMorphImage");
            // Every pixel starts the same colour as the zone's first colour, so only pixels inside
            // the zone can change.
            Bitmap flag = new Bitmap(40, 100, PixelFormat.Format32bppPArgb);
            using (Graphics g = Graphics.FromImage(flag)) g.Clear(Color.FromArgb(200, 30, 30));
            ColorMorphImageZone zone = new ColorMorphImageZone(0, 10, 40, 20, Color.FromArgb(200, 30, 30), Color.FromArgb(30, 30, 200), 15);
            Color reddish = ColorMorphImageZone.HSBtoRGB(10, 0.5f, 0.5f);
            Console.WriteLine("HSBtoRGB(10, 0.5, 0.5) = " + Rgb(reddish) + ", which the zone maps to " + Rgb(zone.MorphColor(reddish)));
            // One worker thread over the whole image: the zone lies inside that band. (Mono's
            // libgdiplus writes a locked band that does not start at row 0 over the whole image,
            // so several bands overwrite each other there.)
            ColorMorphImage morph = new ColorMorphImage(1);
            morph.Zones.Add(zone);
            morph.SourceImage = flag;
            Bitmap result = (Bitmap)morph.GetResultImage();
            // ticks is read after Dispose, so it has to keep its value past disposal.
            morph.Dispose();
            Console.WriteLine("row 20 " + Rgb(flag.GetPixel(5, 20)) + " -> " + Rgb(result.GetPixel(5, 20)) + ", row 60 stays " + Rgb(result.GetPixel(5, 60))
                + ", took " + (morph.ticks / 1000000.0).ToString("0.0") + " ms by the performance counter");

            // Scan0 points into the locked bitmap and stays valid only until UnlockBits below, so
            // memory must not be used after that.
            BitmapData data = result.LockBits(new Rectangle(0, 0, result.Width, result.Height), ImageLockMode.ReadOnly, result.PixelFormat);
            MemoryImage memory = new MemoryImage(data.Scan0, data.Width, data.Height);
            Console.WriteLine("MemoryImage holds " + memory.Width + "x" + memory.Height + " pixels at a native pointer: " + (memory.ImageData != IntPtr.Zero));
            result.UnlockBits(data);
        }

        static string Rgb(Color c)
        {
            return "(" + c.R + "," + c.G + "," + c.B + ")";
        }

        static void Forms()
        {
            Title("PForm / PTextBox / PCheckBox");
            PForm form = new PForm { DampenButtons = true, GradientColor1 = Color.White, GradientColor2 = Color.Navy };
            PTextBox parcel = new PTextBox { MaxLength = 5, FillCharacter = "0", TextAlign = HorizontalAlignment.Right, Top = 10 };
            PTextBox owner = new PTextBox { MaxLength = 8, FillCharacter = ".", Top = 40 };
            PCheckBox paid = new PCheckBox { ReadOnly = true, Top = 70 };
            Button ok = new Button { Text = "OK", Top = 100 };
            form.Controls.AddRange(new Control[] { parcel, owner, paid, ok });
            // Starts as true so the printed value comes from the Load handler once the form has
            // loaded.
            bool okEnabledAtLoad = true;
            form.Load += (s, e) => okEnabledAtLoad = ok.Enabled;
            // Show raises Load, which records whether the OK button is enabled at that moment;
            // DoEvents then processes the pending window messages.
            form.Show();
            Application.DoEvents();
            parcel.Focus();
            // Focus moves to owner and back so that the Text read after leaving and after entering
            // again shows what the box does on each change.
            parcel.Text = "42";
            owner.Focus();
            string padded = parcel.Text;
            parcel.Focus();
            string stripped = parcel.Text;
            Console.WriteLine("parcel box: typed 42, on leave " + padded + ", on enter again " + stripped);
            paid.Checked = true;
            Console.WriteLine("read-only check box set from code: " + paid.Checked + ", user clicks ignored: " + !paid.AutoCheck);
            // Pumps messages every 25 ms for at most 40 rounds, about one second, so a form timer
            // can run and enable the OK button.
            for (int i = 0; i < 40 && !ok.Enabled; i++) { Thread.Sleep(25); Application.DoEvents(); }
            Console.WriteLine("dampened OK button: enabled at load " + okEnabledAtLoad + ", after the first timer tick " + ok.Enabled);
            Bitmap shot = new Bitmap(form.Width, form.Height);
            form.DrawToBitmap(shot, new Rectangle(0, 0, form.Width, form.Height));
            // Pixels two from the top-left and three from the bottom-right avoid the outermost
            // edge pixels, and show the gradient's two ends.
            Console.WriteLine("gradient painted: top-left " + Rgb(shot.GetPixel(2, 2)) + ", bottom-right " + Rgb(shot.GetPixel(form.Width - 3, form.Height - 3)));
            form.Close();
        }
    }
}
