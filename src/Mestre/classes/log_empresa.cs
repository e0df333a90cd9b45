// Mestre.classes.log_empresa: the statements that record a table's changes in the logs table: one row per
// changed row, with the command, the row's key, its values and the names of the columns that changed.
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;

namespace Mestre.classes
{
    public class log_empresa
    {
        /// <param name="somente_alterados">true: only the added, modified and deleted rows; false: every row.</param>
        /// <param name="formulario">the screen that makes the change</param>
        /// <param name="informacao">what the change belongs to (kept as campo_principal)</param>
        /// <param name="nomeTabela">the database table</param>
        public IEnumerable<string> iserir_dadosGetSQL(DataTable tabela, bool somente_alterados, string formulario, string informacao, string nomeTabela)
        {
            var sqls = new List<string>();
            string usuario = Properties.Settings.Default.SettingUsuario ?? "";
            int empresa = Properties.Settings.Default.SettingEmpresa;
            foreach (DataRow linha in tabela.Rows)
            {
                string comando;
                DataRowVersion versao = DataRowVersion.Current;
                switch (linha.RowState)
                {
                    case DataRowState.Added: comando = "INSERT"; break;
                    case DataRowState.Modified: comando = "UPDATE"; break;
                    case DataRowState.Deleted: comando = "DELETE"; versao = DataRowVersion.Original; break;
                    default:
                        if (somente_alterados) continue;
                        comando = "SELECT";
                        break;
                }
                var colunas = tabela.Columns.Cast<DataColumn>();
                string dados = string.Join("|", colunas.Select(c => c.ColumnName + "=" + linha[c, versao]));
                string alterados = linha.RowState == DataRowState.Modified
                    ? string.Join(",", colunas.Where(c => !Equals(linha[c, DataRowVersion.Original], linha[c, DataRowVersion.Current])).Select(c => c.ColumnName))
                    : "";
                object id = tabela.Columns.Contains("record_id") ? linha["record_id", versao] : DBNull.Value;
                sqls.Add("INSERT INTO logs(usuario, data_hora, comando, tabela, id_tabela, maquina, empresa_id, dados_linha, formulario, campo_principal, campos_alterados) VALUES (" +
                    string.Join(", ", new[]
                    {
                        sql_padrao1.Literal(usuario), sql_padrao1.Literal(DateTime.Now), sql_padrao1.Literal(comando),
                        sql_padrao1.Literal(nomeTabela), sql_padrao1.Literal(id), sql_padrao1.Literal(Environment.MachineName),
                        sql_padrao1.Literal(empresa), sql_padrao1.Literal(dados), sql_padrao1.Literal(formulario),
                        sql_padrao1.Literal(informacao), sql_padrao1.Literal(alterados),
                    }) + ")");
            }
            return sqls;
        }
    }
}
