// Mestre.classes: the saving rules the screens rest on: sql_padrao1 writes a table's added, modified and
// deleted rows by record_id, and comandos_sql runs a list of statements as one transaction.
using System;
using System.Collections.Generic;
using System.Data;
using Mestre.classes;
using Xunit;

namespace Screens.Tests
{
    public class SqlPadraoTests
    {
        private readonly comandos_sql sql = new comandos_sql();

        /// <summary>
        /// Loads company 9998's parameter rows into the typed dts3 table, so new rows get that
        /// table's columns and record_id.
        /// </summary>
        private DataTable Parametros()
        {
            var dts3 = new dataset.dts3();
            dts3.empresa_parametro.Merge(sql.RetornaDataSet("SELECT * FROM empresa_parametro WHERE empresa_id = 9998").Tables[0]);
            return dts3.empresa_parametro;
        }

        [Fact]
        public void Salva_linhas_incluidas_alteradas_e_excluidas_numa_transacao()
        {
            // Starts from no rows for company 9998, in case an earlier run left some behind.
            sql.RetornaUpdate("DELETE FROM empresa_parametro WHERE empresa_id = 9998");
            try
            {
                DataTable t = Parametros();
                foreach (int item in new[] { 1, 2 })
                {
                    DataRow r = t.NewRow();
                    // The apostrophe checks that the generated statements keep a quote inside a
                    // text value.
                    r["empresa_id"] = 9998; r["item"] = item; r["campo_string"] = "O'Brien " + item; r["campo_valor"] = 15 * item;
                    t.Rows.Add(r);
                }
                // The new rows have not been saved yet, and they carry a negative record_id.
                Assert.True((int)t.Rows[0]["record_id"] < 0);
                Assert.Equal(2, sql.RetornaUpdate(new sql_padrao1().UpdateEmpresaParametro(t) as List<string>));

                t = Parametros();
                Assert.Equal(2, t.Rows.Count);
                t.Select("item = 1")[0]["campo_string"] = "alterado";
                t.Select("item = 2")[0].Delete();
                // One UPDATE for the edited row and one DELETE for the removed row.
                var comandos = new sql_padrao1().UpdateEmpresaParametro(t) as List<string>;
                Assert.Equal(2, comandos.Count);
                Assert.Equal(2, sql.RetornaUpdate(comandos));

                t = Parametros();
                Assert.Equal(1, t.Rows.Count);
                Assert.Equal("alterado", t.Rows[0]["campo_string"]);
                // Item 1's campo_valor keeps its inserted value, 15 × 1.
                Assert.Equal(15, Convert.ToInt32(t.Rows[0]["campo_valor"]));

                // A failing statement undoes the ones before it in the same list.
                Assert.ThrowsAny<Exception>(() => sql.RetornaUpdate(new List<string>
                {
                    "UPDATE empresa_parametro SET campo_string = 'perdido' WHERE empresa_id = 9998",
                    "UPDATE tabela_que_nao_existe SET x = 1",
                }));
                // The first UPDATE was undone along with the failing one, so the value is still
                // the one from the earlier save.
                Assert.Equal("alterado", Parametros().Rows[0]["campo_string"]);
            }
            finally
            {
                // Removes the test rows whether the test passed or failed.
                sql.RetornaUpdate("DELETE FROM empresa_parametro WHERE empresa_id = 9998");
            }
        }
    }
}
