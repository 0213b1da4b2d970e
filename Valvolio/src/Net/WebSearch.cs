/*
 * Builds a Google or Bing results URL from a query, downloads that page, and collects the absolute
 * http/https links found in its href attributes. Links pointing back to google, bing or youtube
 * are dropped, and "/url?q=" redirects and webcache proxy addresses are unwrapped. Search runs in
 * the caller's thread and returns HitList. SearchAsync runs the same method on a BackgroundWorker
 * and sets searchingAsync, after which Search raises SearchProgress at 20, at 70, at rising values
 * up to 100, and then once with Completed set. Cancel asks the worker to stop and raises a
 * cancelled event, after which further progress and completion events are suppressed.
 */
using System;
using System.Collections.Generic;
using System.Net;
using System.IO;
using System.ComponentModel;

namespace Valvolio.Net
{
	public class WebSearch
	{
		public enum SearchEngine { Google, Bing };
		public event EventHandler<WebSearchEventArgs> SearchProgress;

		BackgroundWorker searchWorker;

		/// <summary>
		/// Set by SearchAsync and never reset, so later direct Search calls on the same object also
		/// raise progress events.
		/// </summary>
		bool searchingAsync = false;

		/// <summary>
		/// Constructor for new WebSearch object
		/// </summary>
		public WebSearch(SearchEngine engine)
		{
            Engine = engine;

			HitList = new List<string>();
		}

		public List<string> HitList
		{
			get { return hitList; }
			internal set { hitList = value; }
		}

		// Hold the list of search results
		List<string> hitList;

		public int PercentDone
		{
			get { return percentDone; }
			internal set { percentDone = value; }
		}
		int percentDone;
		
        SearchEngine engine;

        /// <summary>
        /// Get or set the search engine
        /// </summary>
        public SearchEngine Engine
        {
            get { return engine; }
            set { engine = value; }
        }

        /// <summary>
        /// Cancel an asynchronous search
        /// </summary>
        public void Cancel()
        {
            try
            {
                if (searchWorker != null)
                    searchWorker.CancelAsync();
            }
            catch { }

            // Raises the cancelled event immediately. The worker's search then reports no more
            // progress and no completion.
            onCancelled();
        }

		/// <summary>
		/// Launches an asynchronous search operation
		/// </summary>
		public void SearchAsync(string searchString)
		{
			searchingAsync = true;

			searchWorker = new BackgroundWorker();
			searchWorker.DoWork += SearchDoWork;
			searchWorker.WorkerReportsProgress = false;
			searchWorker.WorkerSupportsCancellation = true;
			searchWorker.RunWorkerAsync(searchString);
		}

		/// <summary>
		/// Stores PercentDone even when no handler is attached. A handler that sets Cancelled on
		/// the args triggers a cancelled event, but the search itself keeps running.
		/// </summary>
		void onProgress(int percentDone)
		{
			if (searchWorker != null && searchWorker.CancellationPending) return;
			EventHandler<WebSearchEventArgs> eh = SearchProgress;
			PercentDone = percentDone;
			if (eh != null)
			{
				WebSearchEventArgs e = new WebSearchEventArgs(percentDone, HitList);
				eh(this, e);
				if (e.Cancelled) onCancelled();
			}
		}

		void onComplete()
		{
			if (searchWorker != null && searchWorker.CancellationPending) return;
			EventHandler<WebSearchEventArgs> eh = SearchProgress;
            PercentDone = 100;
			if (eh != null)
			{
				WebSearchEventArgs e = new WebSearchEventArgs(100, HitList);
				e.Completed = true;
				eh(this, e);
			}
		}

        /// <summary>
        /// Not gated by CancellationPending, so it fires even after Cancel. PercentDone of -1 marks
        /// the cancelled state.
        /// </summary>
        void onCancelled()
        {
            EventHandler<WebSearchEventArgs> eh = SearchProgress;
            PercentDone = -1;
            if (eh != null)
            {
                WebSearchEventArgs e = new WebSearchEventArgs(-1, HitList);
                e.Cancelled = true;
                eh(this, e);
            }
        }

		void SearchDoWork(object sender, DoWorkEventArgs e)
		{
			Search((string)e.Argument);
		}


		void SearchDoProgress(object sender, DoWorkEventArgs e)
		{
			Search((string)e.Argument);
		}

		/// <summary>
		/// Search the Web for a string with the selected search engine
		/// </summary>
		/// <param name="searchString">Text to search for</param>
		/// <returns>List of result URLs</returns>
		public List<string> Search(string searchString)
		{
			HttpWebRequest httpRequest = null;
			HttpWebResponse httpResponse = null;
			StreamReader StreamReader = null;

			// A new list is created on each search, so args from earlier events keep referring to
			// the previous results.
			HitList = new List<string>();


            if (searchingAsync) onProgress(20);

			string PageURL;
			string searchRes;
			switch (Engine)
			{
				case SearchEngine.Bing:
                    // The query is trimmed and spaces become '+', with no other encoding, so "cat
                    // food" gives "q=cat+food".
                    PageURL = "http://www.bing.com/search?q=" + searchString.Trim().Replace(' ', '+') + "&go=&form=QBLH&qs=n&sk=";
					break;
				// Any engine value other than Bing builds a Google URL.
				default: // Google
                    PageURL = "http://www.google.com/search?hl=en&source=hp&biw=1222&bih=666&q=" + searchString.Trim().Replace(' ', '+') + "&aq=f&aqi=g-v1&aql=&oq=";
					break;
			}


			try
			{
				// Create a request to the file we are downloading
				httpRequest = (HttpWebRequest)WebRequest.Create(PageURL);

				// Get the response
				httpResponse = (HttpWebResponse)httpRequest.GetResponse();

				// Get response stream
				StreamReader = new StreamReader(httpResponse.GetResponseStream());

				searchRes = StreamReader.ReadToEnd();
			}
			catch (Exception err)
			{
                System.Diagnostics.Debug.WriteLine("WebSearch error: " + err.Message);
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

			if (searchingAsync) onProgress(70);

			int searchLen = searchRes.Length;
			// Each pass takes the text between the two quotes after the next "href=", then drops
			// everything up to the closing quote. The loop stops when no href or quote pair
			// remains.
			while (!searchRes.Equals(""))
			{
				int i = searchRes.IndexOf("href=");
				if (i < 0) break;
				i = searchRes.IndexOf("\"", i + 5);
				if (i < 0) break;
				int j = searchRes.IndexOf("\"", i + 1);
				if (j < 0) break;
				string sub = searchRes.Substring(i + 1, j - (i + 1));
				string subLower = sub.ToLower();

				// Removes Google cache website amendments and redirects from GOogle URLs
				if (sub.StartsWith("/url?q="))
				{
					i = sub.IndexOf("&amp;");
					if (i >= 0)
					{
						sub = sub.Substring(7, i - 7);
						subLower = sub.ToLower();
					}
				}

				if ((subLower.StartsWith("http://") || subLower.StartsWith("https://")) && !subLower.Contains("google.") && !subLower.Contains("bing.") && !subLower.Contains("youtube."))
				{
					// Remove the web cache site proxy
					if (sub.Contains("webcache.google"))
					{
						// Keeps what follows the colon after "=cache:", cut at the first '+'. For
						// example, "...?q=cache:Xy:example.com/p+term" gives "example.com/p".
						i = sub.IndexOf("=cache:");
						if (i >= 0)
						{
							i = sub.IndexOf(":", i + 7);
							sub = sub.Substring(i + 1);
							int k = sub.IndexOf("+");
							if (k >= 0)
								sub = sub.Substring(0, k);
						}
					}

					HitList.Add(sub);
				}

				searchRes = searchRes.Substring(j + 1);

				if (searchingAsync)
				{
					// Maps the share of the page already consumed onto 70–100. For example, with
					// searchLen 1000 and 400 characters left, this is 70 + 30*600/1000 = 88. An
					// empty page never enters the loop, so searchLen is never 0 here.
					int newP = 70 + (30 * (searchLen - searchRes.Length)) / searchLen;
					onProgress(newP);
				}
			}

            if (searchingAsync)
            {
                // Final progress comes first, then the Completed event. Both are skipped if
                // cancellation is pending.
                onProgress(100);
                onComplete();
            }
            
            return HitList;
		}
	}

	/// <summary>
	/// Carries a reference to the search's live HitList, not a copy made by this class.
	/// </summary>
	public class WebSearchEventArgs : EventArgs
	{
		bool cancelled;
		List<string> hitList;
		bool completed;
		int percentDone;

		public WebSearchEventArgs(int percentDone, List<string> hitList)
		{
			HitList = hitList;
			PercentDone = percentDone;
		}

		public bool Cancelled
		{
			get { return cancelled; }
			set { cancelled = value; }
		}

		public List<string> HitList
		{
			get { return hitList; }
			internal set { hitList = value; }
		}

		public bool Completed
		{
			get { return completed; }
			internal set { completed = value; }
		}

        public int PercentDone
        {
            get { return percentDone; }
            internal set { percentDone = value; }
        }
	}
}
