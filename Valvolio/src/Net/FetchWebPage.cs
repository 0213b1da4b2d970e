using System;
using System.Collections.Generic;
using System.Text;
using System.Net;
using System.IO;
using System.ComponentModel;

namespace Valvolio.Net
{
	public class FetchWebPage
	{
		string pageURL;
		string pageText;
		int percentDone;

		/// <summary>
		/// Flags combine with bitwise OR. The domain bits (1, 2, 4) and the link-text bits (8, 16)
		/// are tested separately, so a useful mask needs at least one bit from each group, e.g.
		/// SameDomain | TextLinks = 10.
		/// </summary>
		public enum LinkType { RelativeDomain = 1, SameDomain = 2, OtherDomain = 4, AllDomains = 7, TextLinks = 8, NonTextLinks = 16, AllLinks = 24 };

		/* *******************************************************************
		 * PROGRESS NOTIFICATION
		 * ******************************************************************/

		public event EventHandler<FetchWebPageEventArgs> FetchProgress;

		BackgroundWorker fetchWorker;

		/// <summary>
		/// Set by FetchAsync and never cleared, so later synchronous Fetch calls on the same object
		/// also raise progress events.
		/// </summary>
		bool fetchingAsync = false;

		/// <summary>
		/// Constructor for new FetchWebPage object
		/// </summary>
		public FetchWebPage()
		{
			PageText = "";
		}

		/// <summary>
		/// Get the URL of the Web page
		/// </summary>
		public string PageURL
		{
			get { return pageURL; }
			internal set { pageURL = value; }
		}

		/// <summary>
		/// Get the text of the web page
		/// </summary>
		public string PageText
		{
			get { return pageText; }
			internal set { pageText = value; }
		}

		/// <summary>
		/// Get percent done
		/// </summary>
		public int PercentDone
		{
			get { return percentDone; }
			internal set { percentDone = value; }
		}

		/// <summary>
		/// Cancel an asynchronous fetch
		/// </summary>
		public void Cancel()
		{
			try
			{
				if (fetchWorker != null)
					fetchWorker.CancelAsync();
			}
			catch { }

            // Raises the cancelled event right away, whether or not the worker has stopped. The
            // worker's fetch then reports no more progress and no completion.
            onCancelled();
		}

		/// <summary>
		/// Launches an asynchronous fetch operation
		/// </summary>
		/// <param name="PageURL"></param>
		public void FetchAsync(string PageURL)
		{
			fetchingAsync = true;

			// A new worker on each call. A worker from an earlier call is no longer reachable
			// through Cancel.
			fetchWorker = new BackgroundWorker();
			fetchWorker.DoWork += FetchDoWork;
			fetchWorker.WorkerReportsProgress = false;
			fetchWorker.WorkerSupportsCancellation = true;
			fetchWorker.RunWorkerAsync(PageURL);
		}

		void onProgress(int percentDone)
		{
			if (fetchWorker != null && fetchWorker.CancellationPending) return;
			EventHandler<FetchWebPageEventArgs> eh = FetchProgress;
			PercentDone = percentDone;
			if (eh != null)
			{
				FetchWebPageEventArgs e = new FetchWebPageEventArgs(percentDone, PageText);
				eh(this, e);
				// A handler can set Cancelled to request cancellation. This only raises the
				// cancelled event; the fetch keeps running.
				if (e.Cancelled) onCancelled();
			}
		}

		void onComplete()
		{
			if (fetchWorker != null && fetchWorker.CancellationPending) return;
			EventHandler<FetchWebPageEventArgs> eh = FetchProgress;
			PercentDone = 100;
			if (eh != null)
			{
				FetchWebPageEventArgs e = new FetchWebPageEventArgs(100, PageText);
				e.Completed = true;
				eh(this, e);
			}
		}

		void onCancelled()
		{
			EventHandler<FetchWebPageEventArgs> eh = FetchProgress;
			// -1 in PercentDone marks a cancelled or failed fetch.
			PercentDone = -1;
			if (eh != null)
			{
				FetchWebPageEventArgs e = new FetchWebPageEventArgs(-1, PageText);
				e.Cancelled = true;
				eh(this, e);
			}
		}

		void FetchDoWork(object sender, DoWorkEventArgs e)
		{
			Fetch((string)e.Argument);
		}


		void SearchDoProgress(object sender, DoWorkEventArgs e)
		{
			Fetch((string)e.Argument);
		}

		/// <summary>
		/// Extract the source code from a specified Web site
		/// </summary>
		/// <param name="PageURL">Web URL to fetch</param>
		/// <returns>Web page source code</returns>
		public string Fetch(string PageURL)
		{
			this.PageURL = PageURL;

			HttpWebRequest httpRequest = null;
			HttpWebResponse httpResponse = null;
			StreamReader StreamReader = null;

            // The fixed 20 percent is reported before the request starts. No values between 20 and
            // 100 are reported while downloading.
            if (fetchingAsync) onProgress(20);

			try
			{
				// Create a request to the file we are downloading
				httpRequest = (HttpWebRequest)WebRequest.Create(PageURL);

				// Get the response
				httpResponse = (HttpWebResponse)httpRequest.GetResponse();

				// Get response stream
				StreamReader = new StreamReader(httpResponse.GetResponseStream());

                PageText = StreamReader.ReadToEnd();
			}
			catch (Exception err)
			{
                System.Diagnostics.Debug.WriteLine("FetchWebPage error: " + PageURL + "\n" + err.Message);
                // Listeners get the cancelled event before the exception is rethrown to the
                // caller.
                onCancelled();
				// "throw err" resets the stack trace to this line.
				throw err;
			}
			finally
			{
				// Close the response and streamreader
				if (StreamReader != null)
				{
					StreamReader.Close();
					StreamReader.Dispose();
				}
				if (httpResponse != null)
					httpResponse.Close();
			}

            // Completion is reported only after the response has been closed in the finally block.
            if (fetchingAsync)
            {
                onProgress(100);
                onComplete();
            }
			
			return PageText;
    }

		/// <summary>
		/// Extract binary data from a specified Web site
		/// </summary>
		/// <param name="PageURL">Web URL to fetch</param>
		/// <returns>Web page contents</returns>
		public byte[] FetchBinary(string PageURL)
		{
			this.PageURL = PageURL;

			HttpWebRequest httpRequest = null;
			HttpWebResponse httpResponse = null;
			Stream st = null;
            int n = 0;
			
            if (fetchingAsync) onProgress(20);

            byte[] contents1;

			try
			{
				// Create a request to the file we are downloading
				httpRequest = (HttpWebRequest)WebRequest.Create(PageURL);

				// Get the response
				httpResponse = (HttpWebResponse)httpRequest.GetResponse();
				
				// Get response stream
				st = httpResponse.GetResponseStream();

                // Starts with a 1,000,000-byte buffer and doubles it when full (1,000,000 then
                // 2,000,000 then 4,000,000), so a long response reallocates only a few times.
                byte[] contents = new byte[1000000];
                int nn;
                // Reads one byte per call. ReadByte returns -1 at end of stream.
                while ((nn = st.ReadByte()) >= 0)
                {
                    if (n == contents.Length)
                        Array.Resize(ref contents, contents.Length * 2);
                    contents[n++] = (byte)nn;
                }
                
                // Trims the buffer to the n bytes actually read. An empty response gives a
                // zero-length array.
                contents1 = new byte[n];
                Array.Copy(contents, contents1, n);
            }
			catch (Exception err)
			{
                onCancelled();
                throw err;
			}
			finally
			{
				// Close the response and streamreader
				if (st != null)
				{
					st.Close();
					st.Dispose();
				}
				if (httpResponse != null)
					httpResponse.Close();
			}

            if (fetchingAsync)
            {
                onProgress(100);
                onComplete();
            }

            return contents1;
        }

		/// <summary>
		/// Strip comments from the source code
		/// </summary>
		/// <returns>Web page source code with comments removed</returns>
		public void StripComments()
		{
            StringBuilder strippedHTML = new StringBuilder();
            bool isComment = false;
            int i;
            int commentEnd = 0;
		    // Scanning runs while a "-->" still fits; "<!--" is only tested where 4 characters are
		    // left.
		    int l = PageText.Length - 2;
            // commentEnd marks where the current run of kept text starts: 0 at first, and just
            // past each "-->" after that.
            for (i = 0; i < l; )
			{
				if (!isComment && i + 4 <= PageText.Length && PageText.Substring(i, 4).Equals("<!--"))
				{
					isComment = true;
					// Copies the kept text from the end of the last comment up to this "<!--", which
					// then starts the run kept if the comment is never closed.
					strippedHTML.Append(PageText.Substring(commentEnd, i - commentEnd));
					commentEnd = i;
					i += 4;
				}
				else if (isComment && PageText.Substring(i, 3).Equals("-->"))
				{
					isComment = false;
					i += 3;
					commentEnd = i;
				}
				else
					i++;
			}

            // The tail after the last "-->" is kept. If a comment is left unclosed, everything
            // from commentEnd onward is kept, including that comment.
            strippedHTML.Append(PageText.Substring(commentEnd, PageText.Length - commentEnd));

            PageText = strippedHTML.ToString();
		}

		/// <summary>
		/// Extract hot links from a document and return as a list
		/// </summary>
		/// <param name="LinkTypes">Flags to determine what kind of links are to be returned</param>
		/// <returns>List containing all web page hyperlinks</returns>
		public List<KeyValuePair<string, string>> ExtractLinks(LinkType LinkTypes)
		{
			string a = PageText;
			string url, urlL;
			string currentDomain = "";
			List<KeyValuePair<string, string>> retDic = new List<KeyValuePair<string, string>>();
			string txt;
			int i, j;
			bool add;

			string protocal = "", dir = "", name="", ext="";

			// The domain of the page's own URL, lowercased, is compared with each absolute link's
			// domain.
			Funcs.SplitURL(PageURL, ref protocal, ref currentDomain, ref dir, ref name, ref ext);

			currentDomain = currentDomain.ToLower();

			// Consumes the text from the front, one "<a ... </a>" block at a time.
			while (!a.Equals(""))
			{
				i = a.IndexOf("<a ");
				if (i < 0) break;
				// The match is case-sensitive, so "<A " and "</A>" tags are not found.
				j = a.IndexOf("</a>", i + 1);
				if (j < 0) break;

				txt = a.Substring(i + 3, j - (i + 3));

				// Drops the processed anchor before the href checks, so each pass makes progress.
				a = a.Substring(j + 4);

				i = txt.IndexOf("href=");
				// An anchor with no href= is skipped, as is one without an opening or closing quote.
				if (i < 0) continue;

				// Only double-quoted href values are recognised.
				i = txt.IndexOf("\"", i + 5);
				if (i < 0) continue;
				j = txt.IndexOf("\"", i + 1);
				if (j < 0) continue;
				
				url = txt.Substring(i + 1, j - (i + 1));
				urlL = url.ToLower();

				add = true;

				// Any URL that does not start with "http" counts as relative, including mailto:
				// and similar links.
				if (url.StartsWith("http"))
				{
					string secondaryDomain = "";
					Funcs.SplitURL(urlL, ref protocal, ref secondaryDomain, ref dir, ref name, ref ext);

					if (currentDomain.Equals(secondaryDomain.ToLower()))
					{
						if ((LinkTypes & LinkType.SameDomain) == 0)
							add = false;
					}
					else
					{
						if ((LinkTypes & LinkType.OtherDomain) == 0)
							add = false;
					}
				}
				else
				{
					// Relative domains or directories are acceptable
					if ((LinkTypes & LinkType.RelativeDomain) == 0)
						add = false;
				}

				if (add)
				{
					// The link body is the text after the first ">" following the closing quote.
					// If it starts with "<", it is treated as an image or other markup.
					int k = txt.IndexOf(">", j + 1);
					if (k >= 0)
					{
						String link = txt.Substring(k + 1).Trim();

						if (link.StartsWith("<"))
						{
							// Not a text hot link
							if ((LinkTypes & LinkType.NonTextLinks) == 0)
								add = false;
						}
						else
						{
							// Text hot link
							if ((LinkTypes & LinkType.TextLinks) == 0)
								add = false;
						}

						if (add)
							retDic.Add(new KeyValuePair<string,string>(url, link));
					}
				}
			}

			return retDic;
		}
	}

	public class FetchWebPageEventArgs : EventArgs
	{
        /// <summary>
        /// PercentDone is -1 when cancelled, 100 when complete, and otherwise the reported value.
        /// </summary>
        public FetchWebPageEventArgs(int percentDone, string pageText)
        {
            PercentDone = percentDone;
            PageText = pageText;
        }

		private string textFetched;

		private int percentDone;
        private bool cancelled, completed;

		public string PageText
		{
			get { return textFetched; }
			internal set { textFetched = value; }
		}

		public int PercentDone
		{
			get { return percentDone; }
			internal set { percentDone = value; }
		}

        public bool Cancelled
        {
            get { return cancelled; }
            // Publicly settable so that a progress handler can request cancellation.
            set { cancelled = value; }
        }

        public bool Completed
        {
            get { return completed; }
            internal set { completed = value; }
        }
	}
}
