// dataset.dts1: typed DataSet of the accounts, cash and ledger (corrente) tables.
// Each table holds the columns of its database table (db/postgres/schema.sql), with typed members
// for those the screens read through them; columns a query adds come with the rows merged in.
using System;
using System.Data;

namespace dataset
{
    public partial class dts1 : DataSet
    {
        /// <summary>
        /// Builds the set with one empty table of each kind, in this order. The typed properties
        /// below find each table again by name, not by position, so the order matters only to code
        /// that walks Tables by index. Every table here is newly built, so Tables.Add never meets
        /// one that already belongs to another DataSet. A second table with a name already in the
        /// collection would make Tables.Add throw DuplicateNameException.
        /// </summary>
        public dts1()
        {
            // WriteXml uses DataSetName as the name of the root element it writes.
            DataSetName = "dts1";
            Tables.Add(new bancoDataTable());
            Tables.Add(new caixaDataTable());
            Tables.Add(new caixa_movimentoDataTable());
            Tables.Add(new centro_custoDataTable());
            Tables.Add(new centro_custo_mDataTable());
            Tables.Add(new cfoDataTable());
            Tables.Add(new comissaoDataTable());
            Tables.Add(new contasDataTable());
            Tables.Add(new contatitulosDataTable());
            Tables.Add(new contrapartidaDataTable());
            Tables.Add(new correnteDataTable());
        }

        /// <summary>
        /// Each typed property looks its table up by the same string that table passes to its base
        /// constructor, here "banco", and then casts it. If the table has been removed from Tables,
        /// the string indexer of DataTableCollection returns null, and so does the property. If a
        /// table of another class held that name, the cast would throw InvalidCastException.
        /// </summary>
        public bancoDataTable banco { get { return (bancoDataTable)Tables["banco"]; } }

        public caixaDataTable caixa { get { return (caixaDataTable)Tables["caixa"]; } }

        public caixa_movimentoDataTable caixa_movimento { get { return (caixa_movimentoDataTable)Tables["caixa_movimento"]; } }

        public centro_custoDataTable centro_custo { get { return (centro_custoDataTable)Tables["centro_custo"]; } }

        public centro_custo_mDataTable centro_custo_m { get { return (centro_custo_mDataTable)Tables["centro_custo_m"]; } }

        public cfoDataTable cfo { get { return (cfoDataTable)Tables["cfo"]; } }

        public comissaoDataTable comissao { get { return (comissaoDataTable)Tables["comissao"]; } }

        public contasDataTable contas { get { return (contasDataTable)Tables["contas"]; } }

        public contatitulosDataTable contatitulos { get { return (contatitulosDataTable)Tables["contatitulos"]; } }

        public contrapartidaDataTable contrapartida { get { return (contrapartidaDataTable)Tables["contrapartida"]; } }

        /// <summary>
        /// Same lookup as the properties above. A name typed differently here than in the table's
        /// base call returns null, not an error.
        /// </summary>
        public correnteDataTable corrente { get { return (correnteDataTable)Tables["corrente"]; } }

        public class bancoDataTable : TabelaTipada<bancoRow>
        {
            public bancoDataTable() : base("banco")
            {
                // record_id is int in every table of these four sets except centro_custo_m, where
                // it is long.
                Coluna("record_id", typeof(int));
                // banco is text here, as it is in caixa_movimento and sispag. corrente holds
                // numero_banco as an int instead.
                Coluna("banco", typeof(string));
                Coluna("nome", typeof(string));
                Coluna("agencia", typeof(string));
                Coluna("dig_agencia", typeof(string));
                Coluna("conta", typeof(string));
                Coluna("dig_conta", typeof(string));
                // Every table in these sets calls this once, after all of its Coluna calls.
                // Whatever it sets up can therefore already find record_id and the other columns.
                ChaveNegativa();
            }

            /// <summary>
            /// Returns NovaLinha's result with no cast, so NovaLinha already yields the row type
            /// this table gives to TabelaTipada. Each NewXRow method below delegates in the same
            /// way.
            /// </summary>
            public bancoRow NewbancoRow() { return NovaLinha(); }
        }

        public class bancoRow : LinhaTipada
        {
            /// <summary>
            /// DataRowBuilder has no public constructor; only System.Data creates one. This row can
            /// therefore only be made through a table's own row creation. Because the constructor
            /// is internal, it also can't be called from another assembly.
            /// </summary>
            internal bancoRow(DataRowBuilder rb) : base(rb) { }
        }

        public class caixaDataTable : TabelaTipada<caixaRow>
        {
            public caixaDataTable() : base("caixa")
            {
                Coluna("record_id", typeof(int));
                Coluna("empresa_id", typeof(int));
                Coluna("abertura_dia", typeof(DateTime));
                Coluna("usuario", typeof(string));
                Coluna("descricao", typeof(string));
                // status is a bool here and in caixa_movimento, so copying it between those two
                // tables needs no conversion.
                Coluna("status", typeof(bool));
                ChaveNegativa();
            }

            public caixaRow NewcaixaRow() { return NovaLinha(); }
        }

        public class caixaRow : LinhaTipada
        {
            internal caixaRow(DataRowBuilder rb) : base(rb) { }
        }

        public class caixa_movimentoDataTable : TabelaTipada<caixa_movimentoRow>
        {
            public caixa_movimentoDataTable() : base("caixa_movimento")
            {
                Coluna("record_id", typeof(int));
                Coluna("empresa_id", typeof(int));
                Coluna("caixa_id", typeof(int));
                // tipo and historico are both ints in this table.
                Coluna("tipo", typeof(int));
                // historico is an int here, whereas corrente stores historico as a string and
                // keeps its int in historico_id.
                Coluna("historico", typeof(int));
                Coluna("data", typeof(DateTime));
                // hora is text, kept apart from the DateTime in data. nota holds its time as a
                // TimeSpan (hora_saida) instead.
                Coluna("hora", typeof(string));
                Coluna("vencimento", typeof(DateTime));
                Coluna("valor", typeof(double));
                Coluna("pedido", typeof(int));
                Coluna("uso", typeof(int));
                Coluna("nota", typeof(int));
                Coluna("cupom", typeof(int));
                // modelo_nota is Int16 here and in nota. The DataRow indexer throws
                // ArgumentException for a value outside the Int16 range, for example 40000.
                Coluna("modelo_nota", typeof(short));
                Coluna("status", typeof(bool));
                Coluna("numero", typeof(int));
                // nrocomum is int here, as it is in every table that has it except comissao, where
                // it is long.
                Coluna("nrocomum", typeof(int));
                Coluna("titulo", typeof(int));
                Coluna("parcela", typeof(int));
                Coluna("parcelas", typeof(int));
                Coluna("auxiliar", typeof(int));
                Coluna("diversos_id", typeof(int));
                Coluna("nome_conta", typeof(string));
                // The same kind of number is held in cgc_cic in diversos and pedido; this table
                // names it cnpj_cic. Queries and copies must use the name each table has.
                Coluna("cnpj_cic", typeof(string));
                Coluna("complemento", typeof(string));
                Coluna("banco", typeof(string));
                Coluna("agencia", typeof(string));
                Coluna("conta", typeof(string));
                Coluna("cheque", typeof(string));
                Coluna("linha_digitavel", typeof(string));
                Coluna("codigo_barra", typeof(string));
                Coluna("nosso_numero", typeof(string));
                Coluna("juros_dia", typeof(double));
                Coluna("percentual_titulo", typeof(double));
                Coluna("datalimitedesconto", typeof(DateTime));
                Coluna("convenio_id", typeof(int));
                Coluna("nome_rede", typeof(string));
                Coluna("nome_administradora", typeof(string));
                // operadora_cartao is an int, while the two columns that follow about the card
                // operator are strings.
                Coluna("operadora_cartao", typeof(int));
                Coluna("cnpj_operadora_cartao", typeof(string));
                Coluna("operadora_nome_cartao", typeof(string));
                // Runs after all the columns above, the widest column list in this set.
                ChaveNegativa();
            }

            public caixa_movimentoRow Newcaixa_movimentoRow() { return NovaLinha(); }
        }

        public class caixa_movimentoRow : LinhaTipada
        {
            internal caixa_movimentoRow(DataRowBuilder rb) : base(rb) { }
        }

        public class centro_custoDataTable : TabelaTipada<centro_custoRow>
        {
            public centro_custoDataTable() : base("centro_custo")
            {
                Coluna("record_id", typeof(int));
                Coluna("empresa_id", typeof(int));
                Coluna("auxiliar", typeof(int));
                Coluna("descricao", typeof(string));
                Coluna("filho", typeof(int));
                Coluna("grupo", typeof(int));
                ChaveNegativa();
            }

            public centro_custoRow Newcentro_custoRow() { return NovaLinha(); }
        }

        public class centro_custoRow : LinhaTipada
        {
            internal centro_custoRow(DataRowBuilder rb) : base(rb) { }
        }

        public class centro_custo_mDataTable : TabelaTipada<centro_custo_mRow>
        {
            public centro_custo_mDataTable() : base("centro_custo_m")
            {
                // The only long record_id in these sets. comissaoRow reads its own record_id as
                // int, so code that handles both tables can't share one int variable for the two.
                Coluna("record_id", typeof(long));
                Coluna("empresa_id", typeof(int));
                // auxiliar is long here but int in centro_custo and contas. An int from those
                // tables widens into it implicitly, while the reverse needs an explicit cast in
                // C#.
                Coluna("auxiliar", typeof(long));
                // auxiliar_c is an int, unlike the long auxiliar beside it.
                Coluna("auxiliar_c", typeof(int));
                Coluna("data", typeof(DateTime));
                Coluna("id_pedido", typeof(int));
                Coluna("nrocomum", typeof(int));
                Coluna("pedido", typeof(int));
                Coluna("quantidade", typeof(double));
                Coluna("tipo", typeof(int));
                Coluna("valor", typeof(double));
                ChaveNegativa();
            }

            public centro_custo_mRow Newcentro_custo_mRow() { return NovaLinha(); }
        }

        public class centro_custo_mRow : LinhaTipada
        {
            /// <summary>
            /// Only tipo, auxiliar and valor have typed members. Every other column is read through
            /// the string indexer.
            /// </summary>
            internal centro_custo_mRow(DataRowBuilder rb) : base(rb) { }

            /// <summary>
            /// Reads through Valor&lt;int&gt;. The setter writes through the DataRow indexer, which
            /// throws ArgumentException when the value can't be stored as the column's type.
            /// </summary>
            public int tipo { get { return Valor<int>("tipo"); } set { this["tipo"] = value; } }

            /// <summary>
            /// long, to match the column declared above. Assigning this to an int needs a cast,
            /// which truncates values beyond the Int32 range.
            /// </summary>
            public long auxiliar { get { return Valor<long>("auxiliar"); } set { this["auxiliar"] = value; } }

            /// <summary>
            /// double, matching the column type. The setter stores the value as given.
            /// </summary>
            public double valor { get { return Valor<double>("valor"); } set { this["valor"] = value; } }
        }

        public class cfoDataTable : TabelaTipada<cfoRow>
        {
            public cfoDataTable() : base("cfo")
            {
                Coluna("record_id", typeof(int));
                // cfo is text here, as it is in pedido, pedido_item and nota_item. estoque keeps
                // two such codes, cfo_entrada and cfo_saida, also as text.
                Coluna("cfo", typeof(string));
                Coluna("descricao", typeof(string));
                ChaveNegativa();
            }

            public cfoRow NewcfoRow() { return NovaLinha(); }
        }

        public class cfoRow : LinhaTipada
        {
            internal cfoRow(DataRowBuilder rb) : base(rb) { }
        }

        public class comissaoDataTable : TabelaTipada<comissaoRow>
        {
            public comissaoDataTable() : base("comissao")
            {
                Coluna("record_id", typeof(int));
                Coluna("empresa_id", typeof(int));
                Coluna("pedido", typeof(int));
                Coluna("vendedor", typeof(int));
                // This column shares its name with the table. Neither it nor pedido has a typed
                // member on comissaoRow.
                Coluna("comissao", typeof(double));
                Coluna("valor", typeof(double));
                Coluna("produtos", typeof(string));
                Coluna("total", typeof(double));
                // long here, while nrocomum is int in caixa_movimento, centro_custo_m,
                // contrapartida, corrente, pedido and titulos. Putting one of those values into
                // this column widens it; taking this one out into an int needs a cast.
                Coluna("nrocomum", typeof(long));
                Coluna("tipo", typeof(int));
                ChaveNegativa();
            }

            public comissaoRow NewcomissaoRow() { return NovaLinha(); }
        }

        public class comissaoRow : LinhaTipada
        {
            internal comissaoRow(DataRowBuilder rb) : base(rb) { }

            /// <summary>
            /// Typed members cover every column except pedido and comissao. Those two are read
            /// through the indexer.
            /// </summary>
            public string produtos { get { return Valor<string>("produtos"); } set { this["produtos"] = value; } }

            public double valor { get { return Valor<double>("valor"); } set { this["valor"] = value; } }

            public double total { get { return Valor<double>("total"); } set { this["total"] = value; } }

            /// <summary>
            /// long, to match the column. The setter accepts an int from the other tables because
            /// C# widens it implicitly.
            /// </summary>
            public long nrocomum { get { return Valor<long>("nrocomum"); } set { this["nrocomum"] = value; } }

            /// <summary>
            /// int, like record_id in every table but centro_custo_m.
            /// </summary>
            public int record_id { get { return Valor<int>("record_id"); } set { this["record_id"] = value; } }

            public int vendedor { get { return Valor<int>("vendedor"); } set { this["vendedor"] = value; } }

            public int empresa_id { get { return Valor<int>("empresa_id"); } set { this["empresa_id"] = value; } }

            public int tipo { get { return Valor<int>("tipo"); } set { this["tipo"] = value; } }
        }

        public class contasDataTable : TabelaTipada<contasRow>
        {
            public contasDataTable() : base("contas")
            {
                Coluna("record_id", typeof(int));
                Coluna("empresa_id", typeof(int));
                Coluna("descricao", typeof(string));
                Coluna("auxiliar", typeof(int));
                Coluna("filho", typeof(int));
                // Flag columns in contas are bools: sub_conta, titulos, contabil, financeiro and
                // padrao.
                Coluna("sub_conta", typeof(bool));
                Coluna("tipo", typeof(int));
                // titulos is a bool here but an int in contatitulos.
                Coluna("titulos", typeof(bool));
                Coluna("situacao", typeof(int));
                Coluna("grupo", typeof(int));
                Coluna("contabil", typeof(bool));
                Coluna("financeiro", typeof(bool));
                Coluna("padrao", typeof(bool));
                ChaveNegativa();
            }

            public contasRow NewcontasRow() { return NovaLinha(); }
        }

        public class contasRow : LinhaTipada
        {
            internal contasRow(DataRowBuilder rb) : base(rb) { }
        }

        public class contatitulosDataTable : TabelaTipada<contatitulosRow>
        {
            public contatitulosDataTable() : base("contatitulos")
            {
                Coluna("record_id", typeof(int));
                // This table names its company column empresa, not empresa_id as the other tables
                // do. A filter that runs across tables must use this name here.
                Coluna("empresa", typeof(int));
                Coluna("conta", typeof(int));
                Coluna("tipo", typeof(int));
                // An int here, unlike the bool titulos in contas.
                Coluna("titulos", typeof(int));
                ChaveNegativa();
            }

            public contatitulosRow NewcontatitulosRow() { return NovaLinha(); }
        }

        public class contatitulosRow : LinhaTipada
        {
            internal contatitulosRow(DataRowBuilder rb) : base(rb) { }
        }

        public class contrapartidaDataTable : TabelaTipada<contrapartidaRow>
        {
            public contrapartidaDataTable() : base("contrapartida")
            {
                Coluna("record_id", typeof(int));
                Coluna("empresa_id", typeof(int));
                Coluna("conta", typeof(int));
                // contra is an int here but a bool in corrente, so a value can't be copied from
                // one to the other as it is.
                Coluna("contra", typeof(int));
                Coluna("nrocomum", typeof(int));
                ChaveNegativa();
            }

            public contrapartidaRow NewcontrapartidaRow() { return NovaLinha(); }
        }

        public class contrapartidaRow : LinhaTipada
        {
            internal contrapartidaRow(DataRowBuilder rb) : base(rb) { }

            /// <summary>
            /// Every column but record_id has a typed member here.
            /// </summary>
            public int empresa_id { get { return Valor<int>("empresa_id"); } set { this["empresa_id"] = value; } }

            public int conta { get { return Valor<int>("conta"); } set { this["conta"] = value; } }

            public int contra { get { return Valor<int>("contra"); } set { this["contra"] = value; } }

            /// <summary>
            /// int, unlike the long nrocomum of comissao.
            /// </summary>
            public int nrocomum { get { return Valor<int>("nrocomum"); } set { this["nrocomum"] = value; } }
        }

        public class correnteDataTable : TabelaTipada<correnteRow>
        {
            public correnteDataTable() : base("corrente")
            {
                Coluna("record_id", typeof(int));
                Coluna("empresa_id", typeof(int));
                Coluna("numero", typeof(int));
                Coluna("nrocomum", typeof(int));
                Coluna("data", typeof(DateTime));
                // lancamento and data are separate DateTime columns. hora holds its time as text,
                // as in caixa_movimento.
                Coluna("lancamento", typeof(DateTime));
                Coluna("hora", typeof(string));
                // historico_id holds the int, and historico on the next line holds text.
                // caixa_movimento instead keeps an int under the name historico.
                Coluna("historico_id", typeof(int));
                Coluna("historico", typeof(string));
                Coluna("descricao", typeof(string));
                Coluna("complemento", typeof(string));
                Coluna("valor", typeof(double));
                Coluna("valorsem_imposto", typeof(double));
                Coluna("status", typeof(bool));
                Coluna("situacao", typeof(bool));
                // A bool here, while contrapartida.contra is an int.
                Coluna("contra", typeof(bool));
                Coluna("caixa_id", typeof(int));
                Coluna("auxiliar_conta", typeof(int));
                Coluna("nome_conta", typeof(string));
                Coluna("diversos_id", typeof(int));
                Coluna("auxiliar_centrocusto", typeof(int));
                Coluna("tipo", typeof(int));
                // numero_banco is an int, while banco elsewhere in these sets is text.
                Coluna("numero_banco", typeof(int));
                Coluna("cartao", typeof(int));
                // operacao is an int here but a bool in pedido_item.
                Coluna("operacao", typeof(int));
                Coluna("convenio_id", typeof(int));
                Coluna("pedido", typeof(int));
                Coluna("titulo", typeof(int));
                // baixa is the only Int16 column in corrente. Storing a value outside that range
                // throws ArgumentException.
                Coluna("baixa", typeof(short));
                ChaveNegativa();
            }

            public correnteRow NewcorrenteRow() { return NovaLinha(); }
        }

        public class correnteRow : LinhaTipada
        {
            /// <summary>
            /// correnteRow has no typed members, so every column of corrente is read through the
            /// string indexer.
            /// </summary>
            internal correnteRow(DataRowBuilder rb) : base(rb) { }
        }
    }
}
