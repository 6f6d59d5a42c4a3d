/*
 * Checks a running site over HTTP by fetching pages, following a link, posting a form back through
 * WebForms.PostBack and reading the trace handler's output. Each test asserts on the rendered HTML
 * or on the path where redirects finally led, so these tests depend on the site's configuration
 * rather than on its code.
 */
using System.Text.RegularExpressions;
using Xunit;

namespace Web_Config.Tests
{
    // Talks HTTP to the site that ./serve.sh serves on port 8082.
    public class WebConfigTests
    {
        /// <summary>
        /// Relative paths such as "DemoPage.aspx" resolve against this base address, and xUnit
        /// creates a new class instance, and so a new client, for each test.
        /// </summary>
        private readonly HttpClient client = new HttpClient { BaseAddress = new Uri("http://127.0.0.1:8082/") };

        [Fact]
        public async Task DemoPageShowsTheDsnOfWebConfig()
        {
            var html = await client.GetStringAsync("DemoPage.aspx");
            Assert.Contains("<span id=\"lbl_ConnectionString\">Data Source=localhost;Initial Catalog=Northwind;Integrated Security=SSPI</span>", html);
        }

        [Fact]
        public async Task TheBrokenLinkEndsOnErrorPage404()
        {
            var html = await client.GetStringAsync("DemoPage.aspx");
            // Group 1 captures only the href value, which is requested next as a relative path.
            var link = Regex.Match(html, "id=\"hyp_404\" href=\"([^\"]+)\"").Groups[1].Value;
            // The default handler follows redirects, so RequestMessage.RequestUri holds the final
            // URI rather than the broken link itself.
            var response = await client.GetAsync(link);
            Assert.Equal("/ErrorPage404.aspx", response.RequestMessage!.RequestUri!.AbsolutePath);
            Assert.Contains("Page not found", await response.Content.ReadAsStringAsync());
        }

        [Fact]
        public async Task RaisingTheErrorEndsOnErrorPage500()
        {
            // Sending the button's name and value makes the server treat the post as a click on
            // cmd_RaiseError.
            var response = await WebForms.PostBack(client, "DemoPage.aspx", ("cmd_RaiseError", "Raise an error"));
            var page = await response.Content.ReadAsStringAsync();
            Assert.Equal("/ErrorPage500.aspx", response.RequestMessage!.RequestUri!.AbsolutePath);
            Assert.Contains("Server error", page);
            Assert.DoesNotContain("Really Bad", page);
        }

        [Fact]
        public async Task TheTraceHoldsPageLoadsEntries()
        {
            // Clearing first makes id=1 refer to the DemoPage request that follows.
            await client.GetAsync("Trace.axd?clear=1");
            await client.GetAsync("DemoPage.aspx");
            var trace = await client.GetStringAsync("Trace.axd?id=1");
            // Singleline lets .* span line breaks, so Leaving only has to appear somewhere after
            // Entering.
            Assert.Matches(new Regex("<td>Page_Load</td><td>Entering</td>.*<td>Page_Load</td><td>Leaving</td>", RegexOptions.Singleline), trace);
        }
    }
}
