// dataset.dts2: typed DataSet of the people and companies (diversos).
// Each table holds the columns of its database table (db/postgres/schema.sql), with typed members
// for those the screens read through them; columns a query adds come with the rows merged in.
using System;
using System.Data;

namespace dataset
{
    public partial class dts2 : DataSet
    {
        /// <summary>
        /// Adds the four tables in this order. The typed properties below fetch them by name, so
        /// the order matters only to index-based access.
        /// </summary>
        public dts2()
        {
            DataSetName = "dts2";
            Tables.Add(new diversosDataTable());
            Tables.Add(new diversos_contatosDataTable());
            Tables.Add(new diversos_enderecosDataTable());
            Tables.Add(new empresa_grade_itensDataTable());
        }

        /// <summary>
        /// Looks the table up by the string diversosDataTable passes to its base constructor. It
        /// returns null if that table has been removed from Tables, and throws InvalidCastException
        /// if another class holds the name.
        /// </summary>
        public diversosDataTable diversos { get { return (diversosDataTable)Tables["diversos"]; } }

        public diversos_contatosDataTable diversos_contatos { get { return (diversos_contatosDataTable)Tables["diversos_contatos"]; } }

        public diversos_enderecosDataTable diversos_enderecos { get { return (diversos_enderecosDataTable)Tables["diversos_enderecos"]; } }

        public empresa_grade_itensDataTable empresa_grade_itens { get { return (empresa_grade_itensDataTable)Tables["empresa_grade_itens"]; } }

        public class diversosDataTable : TabelaTipada<diversosRow>
        {
            public diversosDataTable() : base("diversos")
            {
                Coluna("record_id", typeof(int));
                Coluna("nome", typeof(string));
                Coluna("razao", typeof(string));
                // Kept as text, so leading zeros and punctuation are stored as typed.
                // caixa_movimento names the same kind of value cnpj_cic.
                Coluna("cgc_cic", typeof(string));
                Coluna("classificacao", typeof(int));
                Coluna("matriz", typeof(int));
                // A double, like the other amounts in these sets.
                Coluna("limite_credito", typeof(double));
                // Called after every column of diversos has been added.
                ChaveNegativa();
            }

            public diversosRow NewdiversosRow() { return NovaLinha(); }
        }

        public class diversosRow : LinhaTipada
        {
            internal diversosRow(DataRowBuilder rb) : base(rb) { }
        }

        public class diversos_contatosDataTable : TabelaTipada<diversos_contatosRow>
        {
            public diversos_contatosDataTable() : base("diversos_contatos")
            {
                Coluna("record_id", typeof(int));
                Coluna("empresa_id", typeof(int));
                // local and tipo are ints, and the text is in descricao.
                Coluna("local", typeof(int));
                Coluna("tipo", typeof(int));
                Coluna("descricao", typeof(string));
                ChaveNegativa();
            }

            public diversos_contatosRow Newdiversos_contatosRow() { return NovaLinha(); }
        }

        public class diversos_contatosRow : LinhaTipada
        {
            internal diversos_contatosRow(DataRowBuilder rb) : base(rb) { }
        }

        public class diversos_enderecosDataTable : TabelaTipada<diversos_enderecosRow>
        {
            public diversos_enderecosDataTable() : base("diversos_enderecos")
            {
                Coluna("record_id", typeof(int));
                Coluna("empresa_id", typeof(int));
                // An int, as it is in pedido.
                Coluna("tipo_endereco", typeof(int));
                Coluna("endereco", typeof(string));
                // numero_imovel is text, so it can hold letters as well as digits.
                Coluna("numero_imovel", typeof(string));
                Coluna("complemento", typeof(string));
                Coluna("bairro", typeof(string));
                // cep is text, so any leading zero is kept, where an int column would drop it.
                Coluna("cep", typeof(string));
                Coluna("cidade", typeof(string));
                Coluna("estado", typeof(string));
                // The last of the address text columns. It is read only through the indexer, since
                // diversos_enderecosRow has no typed members.
                Coluna("telefone_empresa", typeof(string));
                ChaveNegativa();
            }

            public diversos_enderecosRow Newdiversos_enderecosRow() { return NovaLinha(); }
        }

        public class diversos_enderecosRow : LinhaTipada
        {
            internal diversos_enderecosRow(DataRowBuilder rb) : base(rb) { }
        }

        public class empresa_grade_itensDataTable : TabelaTipada<empresa_grade_itensRow>
        {
            public empresa_grade_itensDataTable() : base("empresa_grade_itens")
            {
                Coluna("record_id", typeof(int));
                Coluna("empresa_id", typeof(int));
                Coluna("tipo", typeof(int));
                // numero is an int here, while descricao carries the text.
                Coluna("numero", typeof(int));
                Coluna("descricao", typeof(string));
                ChaveNegativa();
            }

            public empresa_grade_itensRow Newempresa_grade_itensRow() { return NovaLinha(); }
        }

        public class empresa_grade_itensRow : LinhaTipada
        {
            /// <summary>
            /// No typed members. Columns are read through the string indexer.
            /// </summary>
            internal empresa_grade_itensRow(DataRowBuilder rb) : base(rb) { }
        }
    }
}
