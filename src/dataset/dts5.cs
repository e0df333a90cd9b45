// dataset.dts5: typed DataSet of the units.
// Each table holds the columns of its database table (db/postgres/schema.sql), with typed members
// for those the screens read through them; columns a query adds come with the rows merged in.
using System;
using System.Data;

namespace dataset
{
    public partial class dts5 : DataSet
    {
        public dts5()
        {
            DataSetName = "dts5";
            Tables.Add(new unidadeDataTable());
        }

        public unidadeDataTable unidade { get { return (unidadeDataTable)Tables["unidade"]; } }

        public class unidadeDataTable : TabelaTipada<unidadeRow>
        {
            public unidadeDataTable() : base("unidade")
            {
                Coluna("record_id", typeof(int));
                Coluna("abreviado", typeof(string));
                Coluna("descricao", typeof(string));
                Coluna("quantidade", typeof(double));
                ChaveNegativa();
            }

            public unidadeRow NewunidadeRow() { return NovaLinha(); }
        }

        public class unidadeRow : LinhaTipada
        {
            internal unidadeRow(DataRowBuilder rb) : base(rb) { }
        }
    }
}
