// Rules of the modules' classes that the screens' jobs rest on: the supervisor's authorisation
// (padrao.Pa_20_00) and the running balance of the account statement report (Ge_46_10).
// The database test needs the project's PostgreSQL (scripts/postgres.sh start) and uses company 9999.
using System;
using System.Collections.Generic;
using System.Data;
using Mestre.classes;
using Xunit;

namespace Screens.Tests
{
    public class ModulosTests
    {
        [Fact]
        public void Autorizacao_so_libera_supervisor_com_a_senha_certa()
        {
            var sql = new comandos_sql();
            // The company setting is global, so its value is kept and restored in finally, after
            // the test rows of company 9999 are deleted.
            int empresa = Mestre.Properties.Settings.Default.SettingEmpresa;
            Mestre.Properties.Settings.Default.SettingEmpresa = 9999;
            try
            {
                sql.RetornaUpdate("INSERT INTO empresa_senhas (empresa_id, usuario, senha, tipo_usuario) VALUES (9999, 'gerente_t', '123', 2), (9999, 'caixa_t', 'abc', 5)");
                var f = new padrao.Pa_20_00();
                Assert.True(f.Autoriza("gerente_t", "123"));
                Assert.False(f.Autoriza("gerente_t", "124"));
                // Type 5 is refused even with the right password; only the type 2 user is let
                // through.
                Assert.False(f.Autoriza("caixa_t", "abc"));
                // The test expects libera to stay false after these calls, so Autoriza's result
                // does not set it.
                Assert.False(f.libera);
            }
            finally
            {
                sql.RetornaUpdate("DELETE FROM empresa_senhas WHERE empresa_id = 9999");
                Mestre.Properties.Settings.Default.SettingEmpresa = empresa;
            }
        }

        [Fact]
        public void Extrato_soma_o_saldo_a_partir_do_saldo_anterior()
        {
            var corrente = new DataTable();
            corrente.Columns.Add("valor", typeof(double));
            corrente.Rows.Add(100.0);
            corrente.Rows.Add(-30.5);
            corrente.Rows.Add(DBNull.Value);
            // Starting from 50: 50 + 100 = 150, 150 − 30,5 = 119,5, and the null amount carries
            // 119,5 on unchanged.
            DataTable dt = financeiro.Ge_46_10.ComSaldo(corrente, 50);
            Assert.Equal(new[] { 150.0, 119.5, 119.5 }, new[] { (double)dt.Rows[0]["saldo"], (double)dt.Rows[1]["saldo"], (double)dt.Rows[2]["saldo"] });
            // The result must not be the input table gaining a saldo column: corrente stays as it
            // was.
            Assert.False(corrente.Columns.Contains("saldo"));
        }
    }
}
