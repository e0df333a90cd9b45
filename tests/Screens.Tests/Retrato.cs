// Test helper: keeps the database as a job test found it. It notes the last record_id of the tables the
// job adds rows to and saves the rows it changes; Dispose deletes the added rows and writes the saved
// values back, so the seed stays as it is.
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using Mestre.classes;

namespace Screens.Tests
{
    public sealed class Retrato : IDisposable
    {
        private readonly comandos_sql sql = new comandos_sql();
        private readonly Dictionary<string, long> ultimos = new Dictionary<string, long>();
        private readonly List<KeyValuePair<string, DataTable>> guardadas = new List<KeyValuePair<string, DataTable>>();

        /// <param name="novas">tables the job adds rows to</param>
        /// <param name="alteradas">"table WHERE condition" for the rows the job changes</param>
        public Retrato(string[] novas, params string[] alteradas)
        {
            foreach (string t in novas)
                ultimos[t] = sql.RetornaScalar("SELECT COALESCE(MAX(record_id), 0) FROM " + t);
            foreach (string a in alteradas)
                guardadas.Add(new KeyValuePair<string, DataTable>(a.Split(' ')[0], sql.RetornaDataSet("SELECT * FROM " + a).Tables[0]));
        }

        public void Dispose()
        {
            foreach (var u in ultimos)
                sql.RetornaUpdate("DELETE FROM " + u.Key + " WHERE record_id > @ultimo", new Dictionary<string, object> { { "ultimo", u.Value } });
            foreach (var g in guardadas)
            {
                var colunas = g.Value.Columns.Cast<DataColumn>().Where(c => c.ColumnName != "record_id").ToList();
                foreach (DataRow linha in g.Value.Rows)
                {
                    var parametros = colunas.ToDictionary(c => "p" + c.Ordinal, c => linha[c]);
                    parametros["id"] = linha["record_id"];
                    sql.RetornaUpdate("UPDATE " + g.Key + " SET " + string.Join(", ", colunas.Select(c => c.ColumnName + " = @p" + c.Ordinal)) +
                        " WHERE record_id = @id", parametros);
                }
            }
        }
    }
}
