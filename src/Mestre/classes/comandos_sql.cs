// Mestre.classes.comandos_sql: the screens' way to the PostgreSQL database (Npgsql).
// RetornaDataSet runs one query, or a list of queries giving one table each in the same order;
// RetornaUpdate runs one statement, or a list of statements in one transaction, and returns the rows
// they touched; RetornaScalar returns the first column of the first row as a number.
using System;
using System.Collections.Generic;
using System.Data;
using System.Text.RegularExpressions;
using Npgsql;

namespace Mestre.classes
{
    public class comandos_sql
    {
        public static string StringConexao
        {
            get { return Properties.Settings.Default.ConnectionString; }
        }

        public static NpgsqlConnection AbreConexao()
        {
            var con = new NpgsqlConnection(StringConexao);
            con.Open();
            return con;
        }

        public DataSet RetornaDataSet(string sql)
        {
            return RetornaDataSet(sql, null);
        }

        /// <summary>Runs one query whose values are bound as parameters (@nome). An empty query gives one empty table.</summary>
        public DataSet RetornaDataSet(string sql, Dictionary<string, object> parametros)
        {
            var ds = new DataSet();
            if (string.IsNullOrWhiteSpace(sql)) { ds.Tables.Add(); return ds; }
            using (var con = AbreConexao())
            using (var cmd = Comando(con, null, sql, parametros))
            using (var da = new NpgsqlDataAdapter(cmd))
                da.Fill(ds);
            // The table takes the name of the table queried, so that a DataSet.Merge of the result
            // fills the typed table of that name.
            Match de = Regex.Match(sql, @"\bFROM\s+(?:public\.)?(\w+)", RegexOptions.IgnoreCase);
            if (ds.Tables.Count == 1 && de.Success) ds.Tables[0].TableName = de.Groups[1].Value.ToLowerInvariant();
            return ds;
        }

        public DataSet RetornaDataSet(List<string> sqls)
        {
            var ds = new DataSet();
            using (var con = AbreConexao())
            {
                for (int i = 0; i < sqls.Count; i++)
                {
                    var tabela = new DataTable(i == 0 ? "Table" : "Table" + i);
                    using (var cmd = Comando(con, null, sqls[i], null))
                    using (var da = new NpgsqlDataAdapter(cmd))
                        da.Fill(tabela);
                    ds.Tables.Add(tabela);
                }
            }
            return ds;
        }

        public long RetornaUpdate(string sql)
        {
            return RetornaUpdate(new List<string> { sql });
        }

        /// <summary>Runs one statement whose values are bound as parameters (@nome).</summary>
        public long RetornaUpdate(string sql, Dictionary<string, object> parametros)
        {
            using (var con = AbreConexao())
            using (var cmd = Comando(con, null, sql, parametros))
                return cmd.ExecuteNonQuery();
        }

        public long RetornaUpdate(List<string> sqls)
        {
            long linhas = 0;
            using (var con = AbreConexao())
            using (var tr = con.BeginTransaction())
            {
                foreach (string sql in sqls)
                {
                    if (string.IsNullOrWhiteSpace(sql)) continue;
                    using (var cmd = Comando(con, tr, sql, null))
                        linhas += Math.Max(0, cmd.ExecuteNonQuery());
                }
                tr.Commit();
            }
            return linhas;
        }

        /// <summary>Runs statements with their bound parameters (@nome) in one transaction.</summary>
        public long RetornaUpdate(List<KeyValuePair<string, Dictionary<string, object>>> comandos)
        {
            long linhas = 0;
            using (var con = AbreConexao())
            using (var tr = con.BeginTransaction())
            {
                foreach (var c in comandos)
                    using (var cmd = Comando(con, tr, c.Key, c.Value))
                        linhas += Math.Max(0, cmd.ExecuteNonQuery());
                tr.Commit();
            }
            return linhas;
        }

        public long RetornaScalar(string sql)
        {
            return RetornaScalar(sql, null);
        }

        /// <summary>Runs one query whose values are bound as parameters (@nome).</summary>
        public long RetornaScalar(string sql, Dictionary<string, object> parametros)
        {
            using (var con = AbreConexao())
            using (var cmd = Comando(con, null, sql, parametros))
            {
                object valor = cmd.ExecuteScalar();
                return valor == null || valor == DBNull.Value ? 0 : Convert.ToInt64(valor);
            }
        }

        private static NpgsqlCommand Comando(NpgsqlConnection con, NpgsqlTransaction tr, string sql, Dictionary<string, object> parametros)
        {
            var cmd = new NpgsqlCommand(sql, con, tr);
            if (parametros != null)
                foreach (var p in parametros)
                    cmd.Parameters.AddWithValue(p.Key, p.Value ?? DBNull.Value);
            return cmd;
        }
    }
}
