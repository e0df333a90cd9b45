// Stand-in for the ADODB interop library (Microsoft ActiveX Data Objects): Recordset, Fields and Field.
// Every row is read client-side when the recordset opens, so RecordCount is always the real count.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using MySqlConnector;

namespace ADODB
{
    public class Recordset : IEnumerable
    {
        private readonly List<object[]> _linhas = new List<object[]>();
        private readonly List<string> _colunas = new List<string>();
        private bool _aberto;
        private int _posicao;
        private Fields _fields;

        public CursorLocationEnum CursorLocation { get; set; } = CursorLocationEnum.adUseServer;
        /// <summary>
        /// CursorType and LockType are stored but never change how this stub reads or moves. ADO's
        /// forward-only cursor reports RecordCount as -1 and refuses MovePrevious. Here RecordCount
        /// always gives the real count and MovePrevious works.
        /// </summary>
        public CursorTypeEnum CursorType { get; set; } = CursorTypeEnum.adOpenForwardOnly;
        public LockTypeEnum LockType { get; set; } = LockTypeEnum.adLockReadOnly;
        public object Source { get; private set; }
        public object ActiveConnection { get; set; }

        /// <summary>adStateOpen (1) or adStateClosed (0).</summary>
        public int State
        {
            get { return _aberto ? (int)ObjectStateEnum.adStateOpen : (int)ObjectStateEnum.adStateClosed; }
        }

        public void Open(object Source = null, object ActiveConnection = null,
                         CursorTypeEnum CursorType = CursorTypeEnum.adOpenUnspecified,
                         LockTypeEnum LockType = LockTypeEnum.adLockUnspecified,
                         int Options = -1)
        {
            if (_aberto)
                throw new InvalidOperationException("Operation is not allowed when the object is open.");
            if (Source == null || Source == Type.Missing) Source = this.Source;
            if (ActiveConnection == null || ActiveConnection == Type.Missing) ActiveConnection = this.ActiveConnection;
            Command comando = Source as Command;
            if (comando != null && (ActiveConnection == null || ActiveConnection == Type.Missing)) ActiveConnection = comando.ActiveConnection;
            string sql = comando != null ? comando.CommandText : Source as string;
            if (sql == null)
                throw new ArgumentException("The recordset has no source to open.", nameof(Source));
            if (CursorType != CursorTypeEnum.adOpenUnspecified) this.CursorType = CursorType;
            if (LockType != LockTypeEnum.adLockUnspecified) this.LockType = LockType;

            Connection cn = ActiveConnection as Connection;
            bool propria = false;
            if (cn == null)
            {
                string texto = ActiveConnection as string;
                if (string.IsNullOrEmpty(texto))
                    throw new InvalidOperationException("The connection cannot be used to perform this operation. It is either closed or invalid in this context.");
                cn = new Connection();
                cn.Open(texto);
                propria = true;
            }
            try
            {
                int afetados;
                CarregarDe(cn, sql, out afetados, comando);
            }
            finally
            {
                if (propria) cn.Close();
            }
            this.Source = sql;
            // When a connection string was given, this keeps that string in ActiveConnection and
            // the connection it opened is already closed. ADO keeps its own open Connection object
            // there instead.
            this.ActiveConnection = propria ? (object)ActiveConnection : cn;
        }

        /// <summary>Runs the statement and keeps every row; leaves the recordset closed when the statement yields none.</summary>
        internal void CarregarDe(Connection cn, string sql, out int afetados, Command comando = null)
        {
            _linhas.Clear();
            _colunas.Clear();
            _fields = null;
            _aberto = false;
            bool achou = false;
            using (var cmd = comando != null ? comando.CriarComando(cn) : cn.CriarComando(sql))
            using (var leitor = cmd.ExecuteReader())
            {
                do
                {
                    if (!achou && leitor.FieldCount > 0)
                    {
                        achou = true;
                        for (int i = 0; i < leitor.FieldCount; i++)
                            _colunas.Add(leitor.GetName(i));
                        while (leitor.Read())
                        {
                            var valores = new object[leitor.FieldCount];
                            for (int i = 0; i < valores.Length; i++)
                                valores[i] = LerValor(leitor, i);
                            _linhas.Add(valores);
                        }
                    }
                } while (leitor.NextResult());
                afetados = leitor.RecordsAffected;
            }
            if (achou)
            {
                _aberto = true;
                _posicao = 0;
                this.Source = sql;
                this.ActiveConnection = cn;
            }
        }

        private static object LerValor(MySqlDataReader leitor, int i)
        {
            if (leitor.IsDBNull(i)) return DBNull.Value;
            object valor = leitor.GetValue(i);
            if (valor is MySqlDateTime)
            {
                var m = (MySqlDateTime)valor;
                return m.IsValidDateTime ? (object)m.GetDateTime() : DateTime.MinValue;
            }
            return valor;
        }

        /// <summary>Closes the recordset; closing one that is already closed does nothing.</summary>
        public void Close()
        {
            // Closing a recordset that is already closed passes silently here. ADO raises
            // "Operation is not allowed when the object is closed."
            _aberto = false;
            _linhas.Clear();
            _colunas.Clear();
            _fields = null;
            _posicao = 0;
        }

        public int RecordCount
        {
            get { ExigirAberto(); return _linhas.Count; }
        }

        public bool EOF
        {
            get { ExigirAberto(); return _linhas.Count == 0 || _posicao >= _linhas.Count; }
        }

        public bool BOF
        {
            get { ExigirAberto(); return _linhas.Count == 0 || _posicao < 0; }
        }

        public int AbsolutePosition
        {
            // Here both BOF and EOF give -1. ADO gives adPosBOF (-2) at BOF and adPosEOF (-3) at
            // EOF, keeping -1 for an unknown position.
            get { ExigirAberto(); return EOF || BOF ? -1 : _posicao + 1; }
        }

        public void MoveNext()
        {
            ExigirAberto();
            if (EOF) throw new InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.");
            _posicao++;
        }

        public void MovePrevious()
        {
            ExigirAberto();
            if (BOF) throw new InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.");
            _posicao--;
        }

        public void MoveFirst()
        {
            ExigirAberto();
            _posicao = 0;
        }

        public void MoveLast()
        {
            ExigirAberto();
            _posicao = _linhas.Count == 0 ? 0 : _linhas.Count - 1;
        }

        public Fields Fields
        {
            get
            {
                ExigirAberto();
                if (_fields == null) _fields = new Fields(this);
                return _fields;
            }
        }

        /// <summary>Default property: rs("col") / rs!col / rs(0) give the Field.</summary>
        public Field this[object Index]
        {
            get { return Fields[Index]; }
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return Fields.GetEnumerator();
        }

        internal int ColunaCount { get { return _colunas.Count; } }

        internal string NomeColuna(int i) { return _colunas[i]; }

        internal int IndiceColuna(string nome)
        {
            for (int i = 0; i < _colunas.Count; i++)
                if (string.Equals(_colunas[i], nome, StringComparison.OrdinalIgnoreCase)) return i;
            return -1;
        }

        internal object ValorAtual(int coluna)
        {
            ExigirAberto();
            if (_linhas.Count == 0 || _posicao < 0 || _posicao >= _linhas.Count)
                throw new InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.");
            return _linhas[_posicao][coluna];
        }

        private void ExigirAberto()
        {
            if (!_aberto) throw new InvalidOperationException("Operation is not allowed when the object is closed.");
        }
    }

    public class RecordsetClass : Recordset
    {
    }

    public class Fields : IEnumerable
    {
        private readonly Recordset _rs;

        internal Fields(Recordset rs)
        {
            _rs = rs;
        }

        public int Count
        {
            get { return _rs.ColunaCount; }
        }

        /// <summary>Default property: a field by name (case-insensitive) or by ordinal.</summary>
        public Field this[object Index]
        {
            get
            {
                if (Index is string)
                {
                    int i = _rs.IndiceColuna((string)Index);
                    if (i < 0) throw new IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal: " + Index);
                    return new Field(_rs, i);
                }
                int ordinal;
                try { ordinal = Convert.ToInt32(Index); }
                catch (Exception) { throw new IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal."); }
                if (ordinal < 0 || ordinal >= _rs.ColunaCount)
                    throw new IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal.");
                return new Field(_rs, ordinal);
            }
        }

        public IEnumerator GetEnumerator()
        {
            for (int i = 0; i < _rs.ColunaCount; i++)
                yield return new Field(_rs, i);
        }
    }

    public class Field
    {
        private readonly Recordset _rs;
        private readonly int _indice;

        internal Field(Recordset rs, int indice)
        {
            _rs = rs;
            _indice = indice;
        }

        public string Name
        {
            get { return _rs.NomeColuna(_indice); }
        }

        /// <summary>The value in the current row: DBNull.Value for NULL, byte[] for binary results.</summary>
        public object Value
        {
            // Value has no setter here, while ADO's Field.Value can be assigned to change the
            // current row.
            get { return _rs.ValorAtual(_indice); }
        }

        public override string ToString()
        {
            object v = Value;
            return v == null ? "" : Convert.ToString(v);
        }
    }
}
