// Mestre.classes.sql_padrao1: turns the changed rows of the screens' tables into the statements that save
// them (INSERT for added rows, leaving out a record_id not yet given; UPDATE for modified rows and DELETE
// for deleted ones, by record_id), for the screens to run together through
// comandos_sql.RetornaUpdate(List<string>). gera_log says whether changes are logged (the logs table
// exists), and relata_erros records an error in the logs table.
using System;
using System.Collections.Generic;
using System.Data;
using System.Diagnostics;
using System.Globalization;
using System.Linq;
using System.Text;

namespace Mestre.classes
{
    public class sql_padrao1
    {
        private static readonly Dictionary<string, HashSet<string>> colunasBanco = new Dictionary<string, HashSet<string>>();

        public IEnumerable<string> UpdateTitulos(DataTable tabela) { return Update(tabela, "titulos"); }
        public IEnumerable<string> UpdateCorrente(DataTable tabela) { return Update(tabela, "corrente"); }
        public IEnumerable<string> UpdateContrapartida(DataTable tabela) { return Update(tabela, "contrapartida"); }
        public IEnumerable<string> UpdateSispag(DataTable tabela) { return Update(tabela, "sispag"); }
        public IEnumerable<string> UpdateCaixaMovimento(DataTable tabela) { return Update(tabela, "caixa_movimento"); }
        public IEnumerable<string> UpdateEmpresaParametro(DataTable tabela) { return Update(tabela, "empresa_parametro"); }

        /// <summary>Changes are written to the logs table alongside the data.</summary>
        public bool gera_log()
        {
            return ColunasDaTabela("logs").Count > 0;
        }

        /// <summary>Writes an error of a screen to the logs table; a failure here is only traced.</summary>
        public void relata_erros(string formulario, string mensagem, string metodo, string pilha)
        {
            try
            {
                new comandos_sql().RetornaUpdate(
                    "INSERT INTO logs(usuario, data_hora, comando, tabela, maquina, empresa_id, dados_linha, formulario, campo_principal) " +
                    "VALUES (@usuario, @data_hora, 'ERRO', '', @maquina, @empresa, @dados, @formulario, @metodo)",
                    new Dictionary<string, object>
                    {
                        { "usuario", Properties.Settings.Default.SettingUsuario ?? "" },
                        { "data_hora", DateTime.Now },
                        { "maquina", Environment.MachineName },
                        { "empresa", Properties.Settings.Default.SettingEmpresa },
                        { "dados", mensagem + Environment.NewLine + pilha },
                        { "formulario", formulario ?? "" },
                        { "metodo", metodo ?? "" },
                    });
            }
            catch (Exception ex)
            {
                Trace.WriteLine("relata_erros: " + formulario + " " + metodo + ": " + mensagem + " (" + ex.Message + ")");
            }
        }

        /// <summary>The statements that save the table's changed rows into the database table.</summary>
        public static List<string> Update(DataTable tabela, string nomeTabela)
        {
            var sqls = new List<string>();
            HashSet<string> banco = ColunasDaTabela(nomeTabela);
            bool temRecordId = banco.Contains("record_id");
            foreach (DataRow linha in tabela.Rows)
            {
                switch (linha.RowState)
                {
                    case DataRowState.Added:
                        {
                            var cols = tabela.Columns.Cast<DataColumn>()
                                .Where(c => banco.Contains(c.ColumnName) && !(c.ColumnName == "record_id" && NaoSalvo(linha[c])))
                                .ToList();
                            sqls.Add("INSERT INTO " + nomeTabela + " (" + string.Join(", ", cols.Select(c => c.ColumnName)) +
                                ") VALUES (" + string.Join(", ", cols.Select(c => Literal(linha[c]))) + ")");
                            break;
                        }
                    case DataRowState.Modified:
                        {
                            var cols = tabela.Columns.Cast<DataColumn>()
                                .Where(c => banco.Contains(c.ColumnName) && c.ColumnName != "record_id"
                                    && !Equals(linha[c, DataRowVersion.Original], linha[c, DataRowVersion.Current]))
                                .ToList();
                            if (cols.Count == 0) break;
                            sqls.Add("UPDATE " + nomeTabela + " SET " +
                                string.Join(", ", cols.Select(c => c.ColumnName + " = " + Literal(linha[c]))) +
                                " WHERE " + Chave(linha, banco, temRecordId));
                            break;
                        }
                    case DataRowState.Deleted:
                        sqls.Add("DELETE FROM " + nomeTabela + " WHERE " + Chave(linha, banco, temRecordId));
                        break;
                }
            }
            return sqls;
        }

        /// <summary>A record_id the database has not given yet (none, or the negative number of a row added here).</summary>
        private static bool NaoSalvo(object recordId)
        {
            return recordId == DBNull.Value || Convert.ToInt64(recordId) <= 0;
        }

        private static string Chave(DataRow linha, HashSet<string> banco, bool temRecordId)
        {
            if (temRecordId && linha.Table.Columns.Contains("record_id"))
                return "record_id = " + Literal(linha["record_id", DataRowVersion.Original]);
            return string.Join(" AND ", linha.Table.Columns.Cast<DataColumn>()
                .Where(c => banco.Contains(c.ColumnName))
                .Select(c =>
                {
                    object v = linha[c, DataRowVersion.Original];
                    return v == DBNull.Value ? c.ColumnName + " IS NULL" : c.ColumnName + " = " + Literal(v);
                }));
        }

        /// <summary>The columns of a database table (cached).</summary>
        public static HashSet<string> ColunasDaTabela(string nomeTabela)
        {
            lock (colunasBanco)
            {
                HashSet<string> cols;
                if (colunasBanco.TryGetValue(nomeTabela, out cols)) return cols;
                DataTable dt = new comandos_sql().RetornaDataSet(
                    "SELECT column_name FROM information_schema.columns WHERE table_schema = 'public' AND table_name = @tabela",
                    new Dictionary<string, object> { { "tabela", nomeTabela } }).Tables[0];
                cols = new HashSet<string>(dt.Rows.Cast<DataRow>().Select(r => r[0].ToString()), StringComparer.OrdinalIgnoreCase);
                colunasBanco[nomeTabela] = cols;
                return cols;
            }
        }

        /// <summary>A value written as a PostgreSQL literal (text quoted with quotes doubled, dates in ISO form).</summary>
        public static string Literal(object valor)
        {
            if (valor == null || valor == DBNull.Value) return "NULL";
            if (valor is bool) return (bool)valor ? "true" : "false";
            if (valor is DateTime) return "'" + ((DateTime)valor).ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture) + "'";
            if (valor is TimeSpan) return "'" + ((TimeSpan)valor).ToString("c", CultureInfo.InvariantCulture) + "'";
            if (valor is IFormattable && !(valor is Enum))
                return ((IFormattable)valor).ToString(null, CultureInfo.InvariantCulture);
            return "'" + valor.ToString().Replace("'", "''") + "'";
        }
    }
}
