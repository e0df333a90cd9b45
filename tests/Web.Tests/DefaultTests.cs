/*
 * Drives the cash-book page over HTTP as a browser would, and checks what it renders for
 * inserting, validation messages, an insert the database refuses and that is reported by mail,
 * paging with its footer total, filtering by credor, editing and deleting. Each test tags its rows
 * with a unique observation text from Marker. It then looks them up by that text across all grid
 * pages, so rows left by earlier runs don't disturb it. Add and Filter each start from a fresh GET
 * of the page and post its form back with the fields changed.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using Xunit;

namespace Web.Tests
{
    public class DefaultTests
    {
        static readonly CultureInfo PtBr = new CultureInfo("pt-BR");

        static string Marker(string name)
        {
            // The first eight hex digits of a new GUID make the obs text unique per call, so
            // PageWith and RowWith find only the row this call made.
            return name + " " + Guid.NewGuid().ToString("N").Substring(0, 8);
        }

        static decimal Money(string text)
        {
            Assert.StartsWith("R$ ", text);
            // The amount is parsed with pt-BR rules, so "R$ 1.234,56" gives 1234.56 and "R$ 45,90"
            // gives 45.90.
            return decimal.Parse(text.Substring(3), PtBr);
        }

        static string UserId(Site page, string name)
        {
            // Options maps each option's value to its text; this returns the value whose text is
            // the name, and Single fails the test unless exactly one option matches.
            return page.Options("drpCredor").Single(o => o.Value == name).Key;
        }

        static Site Add(string data, string valor, string credor, string tipo, string obs)
        {
            var page = Site.Get("Default.aspx");
            // A null credor posts "0", so no credor is chosen; a null tipo is dropped by Post, so
            // no radio button is sent.
            return page.Post(new Dictionary<string, string>
            {
                { "txtData", data }, { "txtValor", valor }, { "drpCredor", credor == null ? "0" : UserId(page, credor) },
                { "rbTipo", tipo }, { "txtObs", obs }
            }, "btnCadastrar");
        }

        static Site Filter(string credor)
        {
            var page = Site.Get("Default.aspx");
            // Posting with the dropdown as the event target acts as its auto postback, and no
            // button is clicked.
            return page.Post(new Dictionary<string, string> { { "drpPesquisa", UserId(page, credor) } }, target: "drpPesquisa");
        }

        /// <summary>Every page shows the same footer total, which is the entradas less the retiradas of all its rows.</summary>
        static List<Row> AssertTotal(Site first)
        {
            var pages = first.Pages().ToList();
            var rows = pages.SelectMany(p => p.Rows).ToList();
            // Entradas add and retiradas subtract: an Entrada of R$ 70,00 and a Retirada of R$
            // 1,50 give 68.50.
            var expected = rows.Sum(r => (r.Tipo == "Entrada" ? 1 : -1) * Money(r.Valor));
            Assert.All(pages, p => Assert.Equal(expected, Money(p.Total)));
            return rows;
        }

        [Fact]
        public void AddedEntryIsShownInTheGrid()
        {
            var obs = Marker("Aluguel");
            var page = Add("05/04/2024", "45,90", "bruno", "Retirada", obs);
            Assert.Equal("Registro inserido com sucesso!", page.Text("lblResultado"));
            var row = Site.Get("Default.aspx").PageWith(obs).RowWith(obs);
            Assert.Equal(new[] { "05/04/2024", "bruno", "Retirada", "R$ 45,90" }, new[] { row.Data, row.Credor, row.Tipo, row.Valor });
        }

        [Theory]
        [InlineData("", "10,00", "ana", "Entrada", "O campo data é obrigatório.")]
        [InlineData("06/04/2024", "", "ana", "Entrada", "O campo valor é obrigatório.")]
        [InlineData("06/04/2024", "10,00", null, "Entrada", "Selecione o credor.")]
        [InlineData("06/04/2024", "10,00", "ana", null, "Informe o tipo.")]
        public void MissingFieldShowsItsMessage(string data, string valor, string credor, string tipo, string message)
        {
            var obs = Marker("Incompleto");
            Assert.Equal(message, Add(data, valor, credor, tipo, obs).Text("lblResultado"));
            // A rejected insert must leave no row with its marker on any page.
            Assert.Null(Site.Get("Default.aspx").PageWith(obs));
        }

        [Fact]
        public void ValueTheDatabaseRefusesIsNotInsertedAndTheErrorIsMailed()
        {
            var log = Path.Combine(Path.GetTempPath(), "financeiro-web", "smtp.log");
            // Only the log text written after this length is searched, so mails from earlier runs
            // can't satisfy the checks.
            var before = File.ReadAllText(log).Length;
            var page = Add("07/04/2024", "1.234,56", "ana", "Entrada", Marker("Milhar"));
            Assert.Equal("Não foi possivel inserir o registro.", page.Text("lblResultado"));
            var mail = Regex.Matches(File.ReadAllText(log).Substring(before), "^b'(.*)'$", RegexOptions.Multiline).Cast<Match>()
                .Select(m => m.Groups[1].Value).ToList();
            Assert.Contains("To: suporte@localhost", mail);
            // The headers end at the first empty line; the body lines after it are joined and
            // decoded from base64 as UTF-8.
            var body = Encoding.UTF8.GetString(Convert.FromBase64String(string.Concat(mail.SkipWhile(l => l != "").Skip(1))));
            Assert.Contains("InserirConta()", body);
            Assert.Contains("Error converting data type nvarchar to numeric.", body);
        }

        [Fact]
        public void ListPagesEntriesWithTotalOfEntradasLessRetiradas()
        {
            // Adds rows, at most eleven, until the grid shows a second page; at i = 0 it posts
            // "1,25" as a Retirada.
            for (int i = 0; !Site.Get("Default.aspx").OtherPages.Any() && i < 11; i++)
                Add("08/04/2024", (i + 1) + ",25", i % 2 == 0 ? "ana" : "bruno", i % 3 == 0 ? "Retirada" : "Entrada", Marker("Lote"));
            var rows = AssertTotal(Site.Get("Default.aspx"));
            Assert.True(rows.Count > 10);
            // No row may appear twice across the pages.
            Assert.Equal(rows.Count, rows.Select(r => r.Id).Distinct().Count());
        }

        [Fact]
        public void FilterShowsOnlyThatCredorWithItsTotal()
        {
            var obs = Marker("Ana");
            Add("09/04/2024", "70,00", "ana", "Entrada", obs);
            for (int i = 0; i < 11; i++) Add("09/04/2024", "1,50", "bruno", "Retirada", Marker("Bruno"));
            var rows = AssertTotal(Filter("bruno"));
            Assert.True(rows.Count > 10);
            Assert.All(rows, r => Assert.Equal("bruno", r.Credor));
            // The entry made for the other credor must not appear under this filter.
            Assert.DoesNotContain(rows, r => r.Obs == obs);

            // Once the filtered credor's last row is deleted, the filter stays and another credor can be chosen.
            for (int i = 0; i < 2; i++) Add("09/04/2024", "3,00", "carla", "Entrada", Marker("Carla"));
            // Each delete posts back the first row's argument and returns the refreshed grid, so
            // the loop ends once that credor has no rows.
            var page = Filter("carla");
            while (page.Rows.Any()) page = page.Post(target: "grdResultado", argument: page.Rows.First().Argument("Delete"));
            Assert.Contains("bruno", page.Options("drpPesquisa").Values);
            rows = AssertTotal(page.Post(new Dictionary<string, string> { { "drpPesquisa", UserId(page, "bruno") } }, target: "drpPesquisa"));
            Assert.True(rows.Count > 10);
            Assert.All(rows, r => Assert.Equal("bruno", r.Credor));
        }

        [Fact]
        public void EditedRowIsSaved()
        {
            var obs = Marker("Conta de luz");
            Add("10/04/2024", "12,34", "ana", "Retirada", obs);
            var page = Site.Get("Default.aspx").PageWith(obs);
            var edit = page.Post(target: "grdResultado", argument: page.RowWith(obs).Argument("Edit"));
            // The row in edit mode is the one that carries a Cancel link.
            var row = edit.Rows.Single(r => r.Html.Contains("Cancel$"));
            // The date text box shows the stored value with its time part.
            Assert.Equal(new[] { "10/04/2024 00:00:00", "12,34", obs }, new[] { row.Field("txtDataGrid"), row.Field("txtValorGrid"), row.Field("txtObsGrid") });

            var changed = Marker("Conta de água");
            edit.Post(new Dictionary<string, string>
            {
                { edit.FieldName("txtValorGrid"), "56,78" }, { edit.FieldName("txtObsGrid"), changed },
                { edit.FieldName("drpNomeGrid"), UserId(page, "bruno") }, { edit.FieldName("drpTipoGrid"), "Entrada" }
            }, target: row.UpdateTarget);

            var saved = Site.Get("Default.aspx").PageWith(changed).RowWith(changed);
            Assert.Equal(new[] { "10/04/2024", "bruno", "Entrada", "R$ 56,78" }, new[] { saved.Data, saved.Credor, saved.Tipo, saved.Valor });
            // The old obs is gone, so the update changed the row instead of adding a new one.
            Assert.Null(Site.Get("Default.aspx").PageWith(obs));
        }

        [Fact]
        public void DeletedRowIsGone()
        {
            var obs = Marker("Engano");
            Add("11/04/2024", "9,99", "bruno", "Entrada", obs);
            var page = Site.Get("Default.aspx").PageWith(obs);
            page.Post(target: "grdResultado", argument: page.RowWith(obs).Argument("Delete"));
            Assert.Null(Site.Get("Default.aspx").PageWith(obs));
        }
    }
}
