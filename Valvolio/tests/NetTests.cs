/*
 * Tests the web helpers against a local page served by TestSupport.Serve: fetching and link
 * extraction, comment stripping, a search routed through the default proxy, cancelling
 * asynchronous work, download URL round trips, and the trial deployment file. The proxy tests
 * restore WebRequest.DefaultWebProxy in finally, because it is process-wide state.
 */
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Threading;
using Valvolio.Misc;
using Valvolio.Net;
using Xunit;

public class NetTests
{
    /// <summary>
    /// The server is disposed as soon as Fetch returns, so the page's text must already be held by
    /// then.
    /// </summary>
    static FetchWebPage Fetched(string body)
    {
        string url;
        FetchWebPage page = new FetchWebPage();
        using (TestSupport.Serve(body, out url))
            page.Fetch(url + "/boro/index.html");
        return page;
    }

    [Fact]
    public void FetchReadsTheServedPageAndItsLinks()
    {
        FetchWebPage page = Fetched("<a href=\"/bills.html\">Bills</a> <a href=\"http://other.example/x\"><img src=\"x.png\"></a>");
        Assert.StartsWith("<a href", page.PageText);
        // Each link has the href as its key and the anchor's inner HTML, markup included, as its
        // value.
        Assert.Equal(new[] { "/bills.html:Bills", "http://other.example/x:<img src=\"x.png\">" },
            page.ExtractLinks(FetchWebPage.LinkType.AllDomains | FetchWebPage.LinkType.AllLinks).Select(l => l.Key + ":" + l.Value));
        // Limiting to relative links that have text keeps only the first anchor.
        Assert.Single(page.ExtractLinks(FetchWebPage.LinkType.RelativeDomain | FetchWebPage.LinkType.TextLinks));
    }

    [Fact]
    public void ExtractLinksSkipsAnchorsWithoutHref()
    {
        // An anchor with no href, one with an unquoted href and one with an unclosed quote each
        // give no link. The anchor after them is still found.
        FetchWebPage page = Fetched("<a href=\"/1\">one</a> <a name=\"top\"></a> <a href=/bare>bare</a> <a href=\"/open>open</a> <a href=\"/2\">two</a>");
        Assert.Equal(new[] { "/1", "/2" }, page.ExtractLinks(FetchWebPage.LinkType.AllDomains | FetchWebPage.LinkType.AllLinks).Select(l => l.Key));
    }

    /// <summary>
    /// An unclosed comment is kept as text instead of the rest of the page being dropped.
    /// </summary>
    [Theory]
    [InlineData("keep<!-- drop -->", "keep")]
    [InlineData("a<!-- x -->b<!--y-->c", "abc")]
    [InlineData("a<!-- never closed", "a<!-- never closed")]
    public void StripCommentsKeepsEachRunOfTextOnce(string html, string stripped)
    {
        FetchWebPage page = Fetched(html);
        page.StripComments();
        Assert.Equal(stripped, page.PageText);
    }

    [Fact]
    public void WebSearchKeepsResultLinksFromTheEnginePage()
    {
        string url;
        IWebProxy old = WebRequest.DefaultWebProxy;
        // The page links to the engine's own domain, to two results, and once with an unclosed
        // quote. Only the two results are expected.
        using (TestSupport.Serve("<a href=\"http://www.bing.com/a\">b</a><a href=\"http://tax.example/pay\">p</a><a href=\"https://s.example/\">s</a><a href=\"http://cut.example", out url))
        {
            // The engine address is fixed in the library; the proxy setting brings it here.
            WebRequest.DefaultWebProxy = new WebProxy(url);
            try { Assert.Equal(new[] { "http://tax.example/pay", "https://s.example/" }, new WebSearch(WebSearch.SearchEngine.Bing).Search("tax bill")); }
            finally { WebRequest.DefaultWebProxy = old; }
        }
    }

    [Fact]
    public void CancelledAsyncSearchAndFetchReportNoCompletion()
    {
        string url;
        IWebProxy old = WebRequest.DefaultWebProxy;
        ManualResetEvent completed = new ManualResetEvent(false);
        using (TestSupport.Serve("<a href=\"http://tax.example/pay\">p</a>", out url))
        {
            WebRequest.DefaultWebProxy = new WebProxy(url);
            try
            {
                WebSearch search = new WebSearch(WebSearch.SearchEngine.Bing);
                // Each handler cancels its own work at 20 percent. Waiting 1.5 s with no
                // completion report shows that neither one finished after cancelling.
                search.SearchProgress += (s, e) => { if (e.Completed) completed.Set(); else if (e.PercentDone == 20) search.Cancel(); };
                search.SearchAsync("tax bill");
                FetchWebPage page = new FetchWebPage();
                page.FetchProgress += (s, e) => { if (e.Completed) completed.Set(); else if (e.PercentDone == 20) page.Cancel(); };
                page.FetchAsync(url + "/boro/index.html");
                Assert.False(completed.WaitOne(1500));
            }
            finally { WebRequest.DefaultWebProxy = old; }
        }
    }

    [Fact]
    public void DownloadUrlRoundTripsInFullAndPathOnlyForm()
    {
        DownloadManager manager = new DownloadManager();
        // Each contact gives another token; a '/' in any of them would split the URL's path.
        for (int contact = 0; contact < 200; contact++)
        {
            // Even contacts parse the full URL and odd ones only the part after the host, so both
            // forms are checked across 200 tokens.
            string url = manager.BuildURL(17, 3, "TaxSuite", contact, "zip", true);
            string form = contact % 2 == 0 ? url : url.Substring("http://www.downloads.example".Length);
            int productId = 0, version = 0, contactId = 0;
            string name = "", extension = "";
            bool live = false;
            manager.ParseURL(form, ref productId, ref version, ref name, ref contactId, ref extension, ref live);
            Assert.Equal("17 3 TaxSuite " + contact + " zip True", productId + " " + version + " " + name + " " + contactId + " " + extension + " " + live);
        }
    }

    [Fact]
    public void ParseUrlRejectsOtherPathsAndForgedTokens()
    {
        DownloadManager manager = new DownloadManager();
        int i = 0;
        string s = "";
        bool b = false;
        // One URL has the wrong path segment and the other has a token that BuildURL did not
        // produce; both must throw.
        foreach (string url in new[] { "http://www.downloads.example/files/x/TaxSuite.zip", "http://www.downloads.example/dlm/Zm9yZ2Vk/TaxSuite.zip" })
            Assert.Throws<Exception>(() => manager.ParseURL(url, ref i, ref i, ref s, ref i, ref s, ref b));
    }

    [Fact]
    public void TrialFileRoundTripsAndTheTrialRunsOut()
    {
        string shipped = Path.GetDirectoryName(TestSupport.TempFile("shipped/x"));
        Directory.CreateDirectory(shipped);
        File.WriteAllText(Path.Combine(shipped, "Sample.tax"), "");
        TrialDeployment trial = new TrialDeployment("ValvolioTestsTrial");
        // A fixed time lets the reopened file be compared exactly.
        trial.DeploymentTime = new DateTime(2024, 3, 4, 9, 30, 0);
        trial.InitializeDeploymentFiles(shipped);
        trial.IncrementRunCount();
        // The file name match ignores case.
        Assert.True(trial.IsTrialFile(Path.Combine(shipped, "SAMPLE.TAX")));
        for (int n = 0; n < trial.MaxTrialFiles; n++) trial.AddTrialFile("bill" + n + ".tax");
        // Adding a name already held uses no slot, so only the next new name goes past the limit
        // and throws.
        trial.AddTrialFile("bill0.tax");
        Assert.Equal("Trial expired.", Assert.Throws<Exception>(() => trial.AddTrialFile("bill10.tax")).Message);
        trial.Save();
        try
        {
            // The trial names are not written into the file as plain text.
            Assert.DoesNotContain("bill0.tax", File.ReadAllText(trial.DeploymentFileName));
            TrialDeployment reopened = new TrialDeployment("ValvolioTestsTrial");
            reopened.Open();
            Assert.Equal(trial.DeploymentTime, reopened.DeploymentTime);
            // The single IncrementRunCount before Save gives a run count of 1.
            Assert.Equal(1, reopened.RunCount);
            Assert.Equal(trial.DeploymentFiles, reopened.DeploymentFiles);
            Assert.Equal(trial.TrialFiles, reopened.TrialFiles);
        }
        finally { File.Delete(trial.DeploymentFileName); }
    }
}
