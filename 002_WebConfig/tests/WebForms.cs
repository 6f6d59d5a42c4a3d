using System.Text.RegularExpressions;

namespace Web_Config.Tests
{
    // What the tests of the C# sites (002's, and 004's through a link) do as a browser would.
    public static class WebForms
    {
        // Loads the page, then posts it back with its hidden state fields and the given fields.
        public static async Task<HttpResponseMessage> PostBack(HttpClient client, string page, params (string Name, string Value)[] fields)
        {
            var html = await client.GetStringAsync(page);
            var form = Regex.Matches(html, "name=\"(__\\w+)\" id=\"\\1\" value=\"([^\"]*)\"")
                .Select(m => KeyValuePair.Create(m.Groups[1].Value, m.Groups[2].Value))
                .Concat(fields.Select(f => KeyValuePair.Create(f.Name, f.Value)));
            return await client.PostAsync(page, new FormUrlEncodedContent(form));
        }
    }
}
