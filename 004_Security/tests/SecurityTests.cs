/*
 * Signs in to a running site with Basic authentication as the users of the site's users.xml and
 * checks the responses. Missing or wrong credentials must get a 401 with a Basic challenge.
 * Signed-in pages must echo the user name and administrator flag, and a postback must keep typed
 * input. The postback test reuses the WebForms helper from the Web_Config tests, so a change to
 * that helper affects both suites.
 */
using System.Net;
using System.Net.Http.Headers;
using System.Text;
using Xunit;

namespace Security.Tests
{
    // Talks HTTP to the site that ./serve.sh serves on port 8084, signing in as the users of
    // 004_Security/src/App_Data/users.xml.
    public class SecurityTests
    {
        /// <summary>
        /// The Basic credential is the base64 of "user:password" in UTF-8, and each call builds a
        /// separate client carrying that default header.
        /// </summary>
        private static HttpClient SignedIn(string user, string password)
        {
            var client = new HttpClient { BaseAddress = new Uri("http://127.0.0.1:8084/") };
            var credentials = Convert.ToBase64String(Encoding.UTF8.GetBytes(user + ":" + password));
            client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Basic", credentials);
            return client;
        }

        [Theory]
        [InlineData(null)]
        [InlineData("wrong-password")]
        public async Task WithoutTheRightCredentialsTheSiteAsksForThem(string password)
        {
            // The null case uses a client with no base address or header, which is why the next
            // request uses an absolute URL.
            var client = password == null ? new HttpClient() : SignedIn("administrator", password);
            var response = await client.GetAsync("http://127.0.0.1:8084/CDefault.aspx");
            Assert.Equal(HttpStatusCode.Unauthorized, response.StatusCode);
            // The header's text must equal exactly one Basic challenge with the Security realm.
            Assert.Equal("Basic realm=\"Security\"", response.Headers.WwwAuthenticate.ToString());
        }

        [Fact]
        public async Task CDefaultGreetsEachSignedInUser()
        {
            // Both users share one test, so a failure on the administrator stops before the guest
            // is checked.
            foreach (var (user, password) in new[] { ("administrator", "admin-password"), ("guest", "guest-password") })
            {
                var html = await SignedIn(user, password).GetStringAsync("CDefault.aspx");
                Assert.Contains("<span id=\"Label1\">You logged in as : " + user + "</span>", html);
            }
        }

        [Theory]
        [InlineData("administrator", "admin-password", "True")]
        [InlineData("guest", "guest-password", "False")]
        public async Task WindowsAuthTellsWhetherTheUserIsAnAdministrator(string user, string password, string administrator)
        {
            var html = await SignedIn(user, password).GetStringAsync("WindowsAuth.aspx");
            // The administrator argument is the text "True" or "False", compared against the text
            // the page renders.
            Assert.Contains("User Name : " + user + "<BR>Is an Administrator : " + administrator + "</span>", html);
        }

        [Fact]
        public async Task RegisterKeepsTheTypedUserId()
        {
            // PostBack first loads WebForm2.aspx, then posts its hidden __ fields together with
            // these three fields.
            var response = await Web_Config.Tests.WebForms.PostBack(SignedIn("guest", "guest-password"), "WebForm2.aspx",
                ("txtUserID", "jdoe"), ("txtPassword", "secret"), ("cmdRegister", "Register"));
            // Assert.Matches treats the string as a regular expression.
            Assert.Matches("<input type=\"text\" value=\"jdoe\" name=\"txtUserID\"", await response.Content.ReadAsStringAsync());
        }

        [Fact]
        public async Task WebForm1Answers()
        {
            var response = await SignedIn("guest", "guest-password").GetAsync("WebForm1.aspx");
            // Only the status code is checked, not the page content.
            Assert.Equal(HttpStatusCode.OK, response.StatusCode);
        }
    }
}
