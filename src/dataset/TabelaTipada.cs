// dataset.TabelaTipada: the common part of the typed tables of dts1..dts5: a table of typed rows whose
// other columns come from the queries (Merge with MissingSchemaAction.Add).
using System;
using System.Data;
using System.Reflection;

namespace dataset
{
    public abstract class TabelaTipada<TRow> : TypedTableBase<TRow> where TRow : DataRow
    {
        protected TabelaTipada(string nome)
        {
            TableName = nome;
        }

        public int Count { get { return Rows.Count; } }

        public TRow this[int index] { get { return (TRow)Rows[index]; } }

        protected DataColumn Coluna(string nome, Type tipo)
        {
            return Columns.Add(nome, tipo);
        }

        /// <summary>
        /// record_id numbers the rows added here -1, -2, ... so that a row not yet saved is told apart
        /// from the database's rows, whose keys are positive.
        /// </summary>
        protected void ChaveNegativa()
        {
            DataColumn c = Columns["record_id"];
            c.AutoIncrement = true;
            c.AutoIncrementSeed = -1;
            c.AutoIncrementStep = -1;
        }

        protected override Type GetRowType() { return typeof(TRow); }

        protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
        {
            return (TRow)Activator.CreateInstance(typeof(TRow), BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public,
                null, new object[] { builder }, null);
        }

        protected TRow NovaLinha() { return (TRow)NewRow(); }
    }

    /// <summary>A row of a typed table: typed columns read DBNull as the type's default.</summary>
    public class LinhaTipada : DataRow
    {
        protected internal LinhaTipada(DataRowBuilder rb) : base(rb) { }

        protected T Valor<T>(string coluna)
        {
            object v = this[coluna];
            return v == DBNull.Value ? default(T) : (T)v;
        }
    }
}
