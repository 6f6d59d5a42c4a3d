using System.Net;
using System.Net.Http.Headers;
using System.Text;
using System.Text.RegularExpressions;
using Xunit;

namespace Security.Tests
{
    // Talks HTTP to the site that ./serve.sh serves on port 8084, signing in as the users of
    // 004_Security/src/App_Data/users.xml.
    public class SecurityTests
    {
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
        public async Task WithoutTheRightCredentialsTheSiteAsksForThem(string? password)
        {
            var client = password == null ? new HttpClient() : SignedIn("administrator", password);
            var response = await client.GetAsync("http://127.0.0.1:8084/CDefault.aspx");
            Assert.Equal(HttpStatusCode.Unauthorized, response.StatusCode);
            Assert.Equal("Basic realm=\"Security\"", response.Headers.WwwAuthenticate.ToString());
        }

        [Fact]
        public async Task CDefaultGreetsEachSignedInUser()
        {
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
            Assert.Contains("User Name : " + user + "<BR>Is an Administrator : " + administrator + "</span>", html);
        }

        [Fact]
        public async Task RegisterKeepsTheTypedUserId()
        {
            var client = SignedIn("guest", "guest-password");
            var html = await client.GetStringAsync("WebForm2.aspx");
            var form = Regex.Matches(html, "name=\"(__\\w+)\" id=\"\\1\" value=\"([^\"]*)\"")
                .Select(m => KeyValuePair.Create(m.Groups[1].Value, m.Groups[2].Value))
                .Append(KeyValuePair.Create("txtUserID", "jdoe"))
                .Append(KeyValuePair.Create("txtPassword", "secret"))
                .Append(KeyValuePair.Create("cmdRegister", "Register"));
            var response = await client.PostAsync("WebForm2.aspx", new FormUrlEncodedContent(form));
            Assert.Matches("<input type=\"text\" value=\"jdoe\" name=\"txtUserID\"", await response.Content.ReadAsStringAsync());
        }

        [Fact]
        public async Task WebForm1Answers()
        {
            var response = await SignedIn("guest", "guest-password").GetAsync("WebForm1.aspx");
            Assert.Equal(HttpStatusCode.OK, response.StatusCode);
        }
    }
}
