// Stand-in for the ADODB interop library (Microsoft ActiveX Data Objects): Connection, handed on to MySqlConnector.
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using MySqlConnector;

namespace ADODB
{
    public class Connection : IDisposable
    {
        private MySqlConnection _conexao;
        private MySqlTransaction _transacao;

        public string ConnectionString { get; set; } = "";
        public int ConnectionTimeout { get; set; } = 15;
        public int CommandTimeout { get; set; } = 30;
        /// <summary>
        /// Nothing in this stub reads CursorLocation, so adUseClient changes nothing. Every
        /// recordset loads all its rows at once whatever is set.
        /// </summary>
        public CursorLocationEnum CursorLocation { get; set; } = CursorLocationEnum.adUseServer;

        /// <summary>adStateOpen (1) while the connection is open, adStateClosed (0) otherwise.</summary>
        public int State
        {
            get { return _conexao != null && _conexao.State == System.Data.ConnectionState.Open ? (int)ObjectStateEnum.adStateOpen : (int)ObjectStateEnum.adStateClosed; }
        }

        /// <summary>
        /// Options is ignored, so an asynchronous open in ADO becomes a blocking open here.
        /// </summary>
        public void Open(string ConnectionString = "",
                         string UserID = "",
                         string Password = "",
                         int Options = -1)
        {
            if (State == (int)ObjectStateEnum.adStateOpen)
                throw new InvalidOperationException("Operation is not allowed when the object is open.");
            if (!string.IsNullOrEmpty(ConnectionString))
                this.ConnectionString = ConnectionString;
            var builder = TraduzirConnectionString(this.ConnectionString);
            if (!string.IsNullOrEmpty(UserID)) builder.UserID = UserID;
            if (!string.IsNullOrEmpty(Password)) builder.Password = Password;
            // A ConnectionTimeout of 0 means wait without limit in ADO. Here it is skipped, so the
            // timeout stays whatever the connection string or MySqlConnector's default sets.
            if (ConnectionTimeout > 0) builder.ConnectionTimeout = (uint)ConnectionTimeout;
            var conexao = new MySqlConnection(builder.ConnectionString);
            conexao.Open();
            _conexao = conexao;
        }

        public void Close()
        {
            if (_conexao == null)
                throw new InvalidOperationException("Operation is not allowed when the object is closed.");
            if (_transacao != null)
            {
                try { _transacao.Dispose(); } catch { }
                _transacao = null;
            }
            _conexao.Dispose();
            _conexao = null;
        }

        /// <summary>Runs a statement; returns an open Recordset when it yields rows, a closed one otherwise.</summary>
        public Recordset Execute(string CommandText, ref object RecordsAffected, int Options = -1)
        {
            int afetados;
            var rs = new RecordsetClass();
            rs.CarregarDe(this, CommandText, out afetados);
            RecordsAffected = afetados;
            return rs;
        }

        public Recordset Execute(string CommandText)
        {
            object afetados = null;
            return Execute(CommandText, ref afetados);
        }

        public int BeginTrans()
        {
            ExigirAberta();
            if (_transacao != null)
                throw new InvalidOperationException("A transaction is already open.");
            _transacao = _conexao.BeginTransaction();
            return 1;
        }

        public void CommitTrans()
        {
            ExigirAberta();
            if (_transacao == null)
                throw new InvalidOperationException("No transaction is open.");
            _transacao.Commit();
            _transacao.Dispose();
            _transacao = null;
        }

        public void RollbackTrans()
        {
            ExigirAberta();
            if (_transacao == null)
                throw new InvalidOperationException("No transaction is open.");
            _transacao.Rollback();
            _transacao.Dispose();
            _transacao = null;
        }

        internal MySqlCommand CriarComando(string sql)
        {
            ExigirAberta();
            var cmd = _conexao.CreateCommand();
            cmd.CommandText = sql;
            cmd.Transaction = _transacao;
            if (CommandTimeout >= 0) cmd.CommandTimeout = CommandTimeout;
            return cmd;
        }

        private void ExigirAberta()
        {
            if (State != (int)ObjectStateEnum.adStateOpen)
                throw new InvalidOperationException("Operation is not allowed when the object is closed.");
        }

        public void Dispose()
        {
            if (_conexao != null) Close();
        }

        /// <summary>Turns an ODBC/ADO style connection string (Driver, Server, Port, Database, Uid, Pwd …) into MySqlConnector settings.</summary>
        internal static MySqlConnectionStringBuilder TraduzirConnectionString(string texto)
        {
            var b = new MySqlConnectionStringBuilder();
            foreach (var par in DividirPares(texto ?? ""))
            {
                string valor = par.Value;
                switch (par.Key.Trim().ToLowerInvariant())
                {
                    case "server":
                    case "host":
                    case "data source":
                    case "datasource":
                    case "address":
                        b.Server = valor; break;
                    case "port":
                        uint porta;
                        if (uint.TryParse(valor, out porta)) b.Port = porta;
                        break;
                    case "database":
                    case "db":
                    case "initial catalog":
                        b.Database = valor; break;
                    case "uid":
                    case "user":
                    case "user id":
                    case "userid":
                    case "username":
                    case "user name":
                        b.UserID = valor; break;
                    case "pwd":
                    case "password":
                        b.Password = valor; break;
                    case "charset":
                    case "character set":
                        b.CharacterSet = valor; break;
                    // A DSN key is dropped here, unlike ADO over ODBC, which takes server and
                    // login from the named data source. A string holding only a DSN therefore
                    // gives no server to connect to.
                    default:
                        // Driver, Provider, Option, Stmt, DSN … have no meaning here.
                        break;
                }
            }
            // Zero dates come back as DateTime.MinValue instead of throwing; DATE/DATETIME stay DateTime.
            b.AllowZeroDateTime = false;
            b.ConvertZeroDateTime = true;
            // TINYINT(1) stays a number, as the ODBC driver hands it to ADO.
            b.TreatTinyAsBoolean = false;
            b.AllowUserVariables = true;
            b.IgnoreCommandTransaction = true;
            b.AllowPublicKeyRetrieval = true;
            if (b.SslMode == MySqlSslMode.Preferred) b.SslMode = MySqlSslMode.None;
            return b;
        }

        private static IEnumerable<KeyValuePair<string, string>> DividirPares(string texto)
        {
            int i = 0;
            while (i < texto.Length)
            {
                int igual = texto.IndexOf('=', i);
                if (igual < 0) yield break;
                string chave = texto.Substring(i, igual - i).Trim().TrimStart(';').Trim();
                int j = igual + 1;
                while (j < texto.Length && texto[j] == ' ') j++;
                string valor;
                if (j < texto.Length && texto[j] == '{')
                {
                    int fecha = texto.IndexOf('}', j + 1);
                    if (fecha < 0) fecha = texto.Length;
                    valor = texto.Substring(j + 1, fecha - j - 1);
                    int pv = texto.IndexOf(';', Math.Min(fecha, texto.Length));
                    i = pv < 0 ? texto.Length : pv + 1;
                }
                else
                {
                    int pv = texto.IndexOf(';', j);
                    if (pv < 0) pv = texto.Length;
                    valor = texto.Substring(j, pv - j).Trim();
                    i = pv + 1;
                }
                if (chave.Length > 0) yield return new KeyValuePair<string, string>(chave, valor);
            }
        }
    }

    public class ConnectionClass : Connection
    {
    }
}
