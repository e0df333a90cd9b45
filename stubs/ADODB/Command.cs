// Stand-in for the ADODB interop library (Microsoft ActiveX Data Objects): Command with Parameters,
// so statements take their values as parameters (the ? marks, in order), handed on to MySqlConnector.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using MySqlConnector;

namespace ADODB
{
    public enum DataTypeEnum
    {
        adEmpty = 0,
        adInteger = 3,
        adDouble = 5,
        adDate = 7,
        adVariant = 12,
        adVarChar = 200
    }

    public enum ParameterDirectionEnum
    {
        adParamUnknown = 0,
        adParamInput = 1
    }

    public class Command
    {
        public object ActiveConnection { get; set; }
        public string CommandText { get; set; } = "";
        /// <summary>
        /// CommandType is stored but never read here, so adCmdStoredProc or adCmdTable still sends
        /// CommandText as plain SQL, unlike ADO, which acts on the command type.
        /// </summary>
        public CommandTypeEnum CommandType { get; set; } = CommandTypeEnum.adCmdText;
        public Parameters Parameters { get; } = new Parameters();

        public Parameter CreateParameter([Optional, DefaultParameterValue("")] string Name,
                                         [Optional, DefaultParameterValue(DataTypeEnum.adEmpty)] DataTypeEnum Type,
                                         [Optional, DefaultParameterValue(ParameterDirectionEnum.adParamInput)] ParameterDirectionEnum Direction,
                                         [Optional, DefaultParameterValue(0)] int Size,
                                         [Optional] object Value)
        {
            return new Parameter { Name = Name ?? "", Type = Type, Direction = Direction, Size = Size, Value = Value == System.Type.Missing ? null : Value };
        }

        /// <summary>Runs the command; Parameters, when given as an array, replaces the values of the collection.</summary>
        public Recordset Execute([Optional] out object RecordsAffected, [Optional] ref object Parameters,
                                 [Optional, DefaultParameterValue(-1)] int Options)
        {
            if (Parameters is object[] valores)
                for (int i = 0; i < valores.Length && i < this.Parameters.Count; i++)
                    this.Parameters[i].Value = valores[i];
            int afetados;
            var rs = new RecordsetClass();
            rs.CarregarDe(Conexao(), CommandText, out afetados, this);
            RecordsAffected = afetados;
            return rs;
        }

        internal Connection Conexao()
        {
            var cn = ActiveConnection as Connection;
            if (cn == null)
                throw new InvalidOperationException("The connection cannot be used to perform this operation. It is either closed or invalid in this context.");
            return cn;
        }

        internal MySqlCommand CriarComando(Connection cn)
        {
            var cmd = cn.CriarComando(CommandText);
            foreach (Parameter p in Parameters)
                cmd.Parameters.Add(new MySqlParameter { Value = p.Value ?? DBNull.Value });
            return cmd;
        }
    }

    public class CommandClass : Command
    {
    }

    public class Parameter
    {
        public string Name { get; set; } = "";
        public DataTypeEnum Type { get; set; }
        public ParameterDirectionEnum Direction { get; set; } = ParameterDirectionEnum.adParamInput;
        public int Size { get; set; }
        public object Value { get; set; }
    }

    public class Parameters : IEnumerable
    {
        private readonly List<Parameter> _itens = new List<Parameter>();

        public int Count { get { return _itens.Count; } }

        public Parameter this[object Index]
        {
            get
            {
                if (Index is string nome)
                    return _itens.Find(p => string.Equals(p.Name, nome, StringComparison.OrdinalIgnoreCase))
                           ?? throw new IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal: " + nome);
                return _itens[Convert.ToInt32(Index)];
            }
        }

        public void Append(object Object)
        {
            _itens.Add((Parameter)Object);
        }

        public IEnumerator GetEnumerator()
        {
            return _itens.GetEnumerator();
        }
    }
}
