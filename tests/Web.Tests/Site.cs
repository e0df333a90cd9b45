using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Http;
using System.Text;
using System.Text.RegularExpressions;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Web.Tests
{
    /// <summary>A page of the site as a browser holds it: its HTML and its form, posted back as the browser does.</summary>
    public sealed class Site
    {
        public const string Root = "http://127.0.0.1:8080/";
        static readonly HttpClient Client;

        static Site()
        {
            // The test command runs scripts/web.sh start first; starting again is a no-op.
            var dir = AppDomain.CurrentDomain.BaseDirectory;
            while (!File.Exists(Path.Combine(dir, "Financeiro.slnx"))) dir = Path.GetDirectoryName(dir);
            using (var p = Process.Start(new ProcessStartInfo("bash", "scripts/web.sh start") { WorkingDirectory = dir, UseShellExecute = false }))
                p.WaitForExit();
            Client = new HttpClient(new HttpClientHandler { AllowAutoRedirect = false, UseCookies = false }) { BaseAddress = new Uri(Root) };
        }

        public string Url { get; private set; }
        public HttpStatusCode Status { get; private set; }
        public string Location { get; private set; }
        public string Html { get; private set; }

        public static Site Get(string path)
        {
            var page = Send(path, new HttpRequestMessage(HttpMethod.Get, path));
            Assert.True(page.Status == HttpStatusCode.OK, page.Html);
            return page;
        }

        static Site Send(string path, HttpRequestMessage request)
        {
            var response = Client.SendAsync(request).Result;
            return new Site
            {
                Url = path,
                Status = response.StatusCode,
                Location = response.Headers.Location?.ToString(),
                Html = response.Content.ReadAsStringAsync().Result
            };
        }

        /// <summary>Posts the form back with the given fields changed, as a click on button or a __doPostBack(target, argument).</summary>
        public Site Post(IDictionary<string, string> changes = null, string button = null, string target = "", string argument = "")
        {
            var fields = Fields();
            if (changes != null) foreach (var c in changes) fields[c.Key] = c.Value;
            if (button != null) fields[button] = Attribute(Regex.Match(Html, "<input[^>]*name=\"" + button + "\"[^>]*>").Value, "value");
            fields["__EVENTTARGET"] = target;
            fields["__EVENTARGUMENT"] = argument;
            var body = string.Join("&", fields.Where(f => f.Value != null)
                .Select(f => WebUtility.UrlEncode(f.Key) + "=" + WebUtility.UrlEncode(f.Value)));
            var request = new HttpRequestMessage(HttpMethod.Post, Url)
            {
                Content = new StringContent(body, Encoding.UTF8, "application/x-www-form-urlencoded")
            };
            var page = Send(Url, request);
            Assert.True(page.Status == HttpStatusCode.OK || page.Status == HttpStatusCode.Found, page.Html);
            return page;
        }

        /// <summary>The values a browser would send: text and hidden inputs, checked radios, selected options.</summary>
        Dictionary<string, string> Fields()
        {
            var fields = new Dictionary<string, string>();
            foreach (Match m in Regex.Matches(Html, "<input[^>]*>"))
            {
                string name = Attribute(m.Value, "name"), type = Attribute(m.Value, "type") ?? "text";
                if (name == null || type == "submit" || type == "button") continue;
                if ((type == "radio" || type == "checkbox") && !m.Value.Contains("checked")) continue;
                fields[name] = Attribute(m.Value, "value") ?? "";
            }
            foreach (Match m in Regex.Matches(Html, "<select[^>]*name=\"([^\"]+)\"[^>]*>(.*?)</select>", RegexOptions.Singleline))
            {
                var options = Regex.Matches(m.Groups[2].Value, "<option([^>]*)>").Cast<Match>().Select(o => o.Groups[1].Value).ToList();
                var chosen = options.FirstOrDefault(o => o.Contains("selected")) ?? options.FirstOrDefault();
                fields[WebUtility.HtmlDecode(m.Groups[1].Value)] = chosen == null ? "" : Attribute(chosen, "value");
            }
            return fields;
        }

        static string Attribute(string tag, string name)
        {
            var m = Regex.Match(tag, "\\b" + name + "=\"([^\"]*)\"");
            return m.Success ? WebUtility.HtmlDecode(m.Groups[1].Value) : null;
        }

        /// <summary>The text of the element with this id (a Label's span), or null when it is not shown.</summary>
        public string Text(string id)
        {
            var m = Regex.Match(Html, "id=\"" + id + "\"[^>]*>(.*?)<", RegexOptions.Singleline);
            return m.Success ? WebUtility.HtmlDecode(m.Groups[1].Value).Trim() : null;
        }

        /// <summary>The options of a select: value and text.</summary>
        public Dictionary<string, string> Options(string name)
        {
            var select = Regex.Match(Html, "<select[^>]*name=\"" + Regex.Escape(name) + "\"[^>]*>(.*?)</select>", RegexOptions.Singleline).Groups[1].Value;
            return Regex.Matches(select, "<option[^>]*value=\"([^\"]*)\"[^>]*>([^<]*)<").Cast<Match>()
                .ToDictionary(o => o.Groups[1].Value, o => WebUtility.HtmlDecode(o.Groups[2].Value));
        }

        /// <summary>The name of the form field of a grid row's control with this id (e.g. txtValorGrid).</summary>
        public string FieldName(string id)
        {
            return Regex.Match(Html, "name=\"([^\"]*\\$" + id + ")\"").Groups[1].Value;
        }

        /// <summary>The grid's data rows: the cells' text, and the row's own __doPostBack arguments (Edit$n, Delete$n).</summary>
        public List<Row> Rows
        {
            get
            {
                var grid = Regex.Match(Html, "<table[^>]*id=\"grdResultado\".*?</table>", RegexOptions.Singleline).Value;
                return Regex.Matches(grid, "<tr>(.*?)</tr>", RegexOptions.Singleline).Cast<Match>()
                    .Select(r => r.Groups[1].Value)
                    .Where(r => r.Contains("Edit$") || r.Contains("Cancel$"))
                    .Select(r => new Row
                    {
                        Cells = Regex.Matches(r, "<td>(.*?)</td>", RegexOptions.Singleline).Cast<Match>()
                            .Select(c => WebUtility.HtmlDecode(Regex.Replace(c.Groups[1].Value, "<[^>]*>", "")).Trim()).ToArray(),
                        Html = r
                    }).ToList();
            }
        }

        /// <summary>The pager's page numbers other than the current one.</summary>
        public IEnumerable<int> OtherPages
        {
            get { return Regex.Matches(Html, "Page\\$(\\d+)").Cast<Match>().Select(m => int.Parse(m.Groups[1].Value)).Distinct(); }
        }

        public int CurrentPage
        {
            get
            {
                var m = Regex.Match(Html, "<td><span>(\\d+)</span></td>");
                return m.Success ? int.Parse(m.Groups[1].Value) : 1;
            }
        }

        /// <summary>Each page of the grid, from the first.</summary>
        public IEnumerable<Site> Pages()
        {
            var page = CurrentPage == 1 ? this : Post(target: "grdResultado", argument: "Page$1");
            yield return page;
            for (int n = 2; page.OtherPages.Contains(n); n++)
                yield return page = page.Post(target: "grdResultado", argument: "Page$" + n);
        }

        /// <summary>The page of the grid that shows the row whose obs is this text, or null.</summary>
        public Site PageWith(string obs)
        {
            return Pages().FirstOrDefault(p => p.Rows.Any(r => r.Obs == obs));
        }

        public Row RowWith(string obs)
        {
            return Rows.Single(r => r.Obs == obs);
        }

        public string Total
        {
            get { return Text("grdResultado_[^\"]*lblTotalGrid[^\"]*"); }
        }
    }

    public sealed class Row
    {
        public string[] Cells;
        public string Html;
        public string Id { get { return Cells[0]; } }
        public string Data { get { return Cells[1]; } }
        public string Credor { get { return Cells[2]; } }
        public string Tipo { get { return Cells[3]; } }
        public string Valor { get { return Cells[4]; } }
        public string Obs { get { return Cells[5]; } }

        public string Argument(string command)
        {
            return Regex.Match(Html, command + "\\$\\d+").Value;
        }

        /// <summary>The row in edit mode: the field of this control and the target of its Update link.</summary>
        public string Field(string id)
        {
            return Regex.Match(Html, "value=\"([^\"]*)\" name=\"[^\"]*\\$" + id + "\"").Groups[1].Value;
        }

        public string UpdateTarget
        {
            get { return WebUtility.HtmlDecode(Regex.Match(Html, "__doPostBack\\(&#39;([^&]*)&#39;,&#39;&#39;\\)\">Update").Groups[1].Value); }
        }
    }
}
