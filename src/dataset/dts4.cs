// dataset.dts4: typed DataSet of the orders, payment plans, titles and bank slips.
// Each table holds the columns of its database table (db/postgres/schema.sql), with typed members
// for those the screens read through them; columns a query adds come with the rows merged in.
using System;
using System.Data;

namespace dataset
{
    public partial class dts4 : DataSet
    {
        /// <summary>
        /// Adds eight tables in this order. The typed properties find them by name.
        /// </summary>
        public dts4()
        {
            DataSetName = "dts4";
            Tables.Add(new pedidoDataTable());
            Tables.Add(new pedido_itemDataTable());
            Tables.Add(new planoDataTable());
            Tables.Add(new planos_condicoesDataTable());
            Tables.Add(new planos_pagamentoDataTable());
            Tables.Add(new sispagDataTable());
            Tables.Add(new tabelasitensDataTable());
            Tables.Add(new titulosDataTable());
        }

        /// <summary>
        /// Finds the table by the string pedidoDataTable passes to its base constructor. It returns
        /// null if the table is gone from Tables, and throws InvalidCastException if a table of
        /// another class holds the name.
        /// </summary>
        public pedidoDataTable pedido { get { return (pedidoDataTable)Tables["pedido"]; } }

        public pedido_itemDataTable pedido_item { get { return (pedido_itemDataTable)Tables["pedido_item"]; } }

        public planoDataTable plano { get { return (planoDataTable)Tables["plano"]; } }

        public planos_condicoesDataTable planos_condicoes { get { return (planos_condicoesDataTable)Tables["planos_condicoes"]; } }

        public planos_pagamentoDataTable planos_pagamento { get { return (planos_pagamentoDataTable)Tables["planos_pagamento"]; } }

        public sispagDataTable sispag { get { return (sispagDataTable)Tables["sispag"]; } }

        public tabelasitensDataTable tabelasitens { get { return (tabelasitensDataTable)Tables["tabelasitens"]; } }

        public titulosDataTable titulos { get { return (titulosDataTable)Tables["titulos"]; } }

        public class pedidoDataTable : TabelaTipada<pedidoRow>
        {
            public pedidoDataTable() : base("pedido")
            {
                Coluna("record_id", typeof(int));
                Coluna("empresa_id", typeof(int));
                // pedido and uso are both ints. nota and nota_item carry the same pair of names
                // with the same types.
                Coluna("pedido", typeof(int));
                Coluna("uso", typeof(int));
                Coluna("tipo", typeof(int));
                Coluna("emissao", typeof(DateTime));
                Coluna("entrega", typeof(DateTime));
                Coluna("hora", typeof(string));
                Coluna("cliente_id", typeof(int));
                Coluna("cgc_cic", typeof(string));
                Coluna("vendedor", typeof(int));
                Coluna("comissao_vendedor", typeof(double));
                // Int16, matching nota.itens.
                Coluna("itens", typeof(short));
                Coluna("situacao", typeof(bool));
                Coluna("caixa", typeof(int));
                Coluna("cfo", typeof(string));
                // tabela and plano_pagamento are Int16, while plano_pagamento_id is an int.
                // plano_pagamento matches the Int16 plano of planos_pagamento.
                Coluna("tabela", typeof(short));
                Coluna("plano_pagamento", typeof(short));
                Coluna("plano_pagamento_id", typeof(int));
                // cambio is an int, while cambio_dia is a double.
                Coluna("cambio", typeof(int));
                Coluna("cambio_dia", typeof(double));
                // em_uso is a bool, and nome_maquina_uso holds the text that goes with it.
                Coluna("em_uso", typeof(bool));
                Coluna("nome_maquina_uso", typeof(string));
                Coluna("atualizou_estoque", typeof(bool));
                Coluna("entregue", typeof(bool));
                Coluna("entregador", typeof(int));
                Coluna("frete_por_conta", typeof(int));
                Coluna("transporte_id", typeof(int));
                Coluna("tipo_endereco", typeof(int));
                Coluna("codigo_rastreio", typeof(string));
                Coluna("n_os", typeof(int));
                Coluna("ordem_producao", typeof(string));
                // pedido_original is text, while pedido is an int.
                Coluna("pedido_original", typeof(string));
                Coluna("pagto_loja", typeof(string));
                Coluna("qrcode", typeof(string));
                Coluna("qrcode_string", typeof(string));
                Coluna("transferencia", typeof(int));
                Coluna("possui_nota", typeof(bool));
                Coluna("possui_cupom", typeof(bool));
                // Set by the screens that build an order (Ge_22_00, Ge_23_03_1 in Ge_23_23, compras.Oc_01_00); not written to the table.
                Coluna("status", typeof(bool));
                // Declared after the status column described above. lancamento, destino and
                // nrocomum come at the end of the list.
                Coluna("lancamento", typeof(DateTime));
                Coluna("destino", typeof(int));
                // An int, like nrocomum everywhere except comissao.
                Coluna("nrocomum", typeof(int));
                ChaveNegativa();
            }

            public pedidoRow NewpedidoRow() { return NovaLinha(); }
        }

        public class pedidoRow : LinhaTipada
        {
            internal pedidoRow(DataRowBuilder rb) : base(rb) { }
        }

        public class pedido_itemDataTable : TabelaTipada<pedido_itemRow>
        {
            public pedido_itemDataTable() : base("pedido_item")
            {
                Coluna("record_id", typeof(int));
                Coluna("empresa_id", typeof(int));
                Coluna("pedido", typeof(int));
                Coluna("uso", typeof(int));
                // Int16, matching nota_item.item.
                Coluna("item", typeof(short));
                Coluna("status", typeof(bool));
                Coluna("tipo", typeof(int));
                // operacao is a bool here but an int in corrente.
                Coluna("operacao", typeof(bool));
                Coluna("codigo", typeof(string));
                Coluna("produto", typeof(string));
                Coluna("produto_id", typeof(int));
                Coluna("estoque_id", typeof(int));
                Coluna("tipo_produto", typeof(int));
                Coluna("unidade", typeof(string));
                Coluna("unidade_nro", typeof(int));
                Coluna("quantidade", typeof(double));
                Coluna("unitario", typeof(double));
                Coluna("desconto", typeof(double));
                // Coluna returns the column, so DefaultValue can be set in the same statement. A
                // new row starts with 0 in frete and peso instead of DBNull. The value is written
                // as 0d to match the double type of the columns.
                Coluna("frete", typeof(double)).DefaultValue = 0d;
                Coluna("peso", typeof(double)).DefaultValue = 0d;
                // The tax columns from teto to imp_vii are doubles without a default, so they
                // start as DBNull.
                Coluna("teto", typeof(double));
                Coluna("aliquota", typeof(double));
                Coluna("icmsv", typeof(double));
                Coluna("icms_percentual", typeof(double));
                Coluna("ipi", typeof(double));
                Coluna("icms_st", typeof(double));
                Coluna("pis", typeof(double));
                Coluna("cofins", typeof(double));
                Coluna("imp_vii", typeof(double));
                Coluna("cfo", typeof(string));
                Coluna("marca", typeof(string));
                Coluna("grade", typeof(string));
                Coluna("observacao", typeof(string));
                Coluna("conta_despesa", typeof(int));
                // decimaisq and decimaisu are Int16.
                Coluna("decimaisq", typeof(short));
                Coluna("decimaisu", typeof(short));
                Coluna("tempo_produto", typeof(double));
                Coluna("despesa", typeof(double));
                Coluna("lotes", typeof(string));
                // Set by the screens that build an order (Ge_22_00, Ge_23_03_1 in Ge_23_23, compras.Oc_01_00); not written to the table.
                Coluna("atualizou_estoque", typeof(bool));
                // custo is a bool, while the amounts beside it are doubles.
                Coluna("custo", typeof(bool));
                Coluna("total", typeof(double));
                // An int here, while pedido.tabela is Int16. Copying from pedido widens
                // implicitly; copying the other way needs a cast.
                Coluna("tabela", typeof(int));
                ChaveNegativa();
            }

            public pedido_itemRow Newpedido_itemRow() { return NovaLinha(); }
        }

        public class pedido_itemRow : LinhaTipada
        {
            internal pedido_itemRow(DataRowBuilder rb) : base(rb) { }
        }

        public class planoDataTable : TabelaTipada<planoRow>
        {
            public planoDataTable() : base("plano")
            {
                Coluna("record_id", typeof(int));
                Coluna("empresa_id", typeof(int));
                Coluna("descricao", typeof(string));
                ChaveNegativa();
            }

            public planoRow NewplanoRow() { return NovaLinha(); }
        }

        public class planoRow : LinhaTipada
        {
            internal planoRow(DataRowBuilder rb) : base(rb) { }
        }

        public class planos_condicoesDataTable : TabelaTipada<planos_condicoesRow>
        {
            public planos_condicoesDataTable() : base("planos_condicoes")
            {
                Coluna("record_id", typeof(int));
                Coluna("plano_id", typeof(int));
                // plano and dias are Int16, while plano_id is an int.
                Coluna("plano", typeof(short));
                Coluna("dias", typeof(short));
                ChaveNegativa();
            }

            public planos_condicoesRow Newplanos_condicoesRow() { return NovaLinha(); }
        }

        public class planos_condicoesRow : LinhaTipada
        {
            internal planos_condicoesRow(DataRowBuilder rb) : base(rb) { }
        }

        public class planos_pagamentoDataTable : TabelaTipada<planos_pagamentoRow>
        {
            public planos_pagamentoDataTable() : base("planos_pagamento")
            {
                Coluna("record_id", typeof(int));
                Coluna("empresa_id", typeof(int));
                // Int16, the same type as pedido.plano_pagamento.
                Coluna("plano", typeof(short));
                Coluna("descricao", typeof(string));
                Coluna("juro", typeof(double));
                Coluna("desconto", typeof(double));
                // web is a bool, while juro and desconto are doubles.
                Coluna("web", typeof(bool));
                ChaveNegativa();
            }

            public planos_pagamentoRow Newplanos_pagamentoRow() { return NovaLinha(); }
        }

        public class planos_pagamentoRow : LinhaTipada
        {
            internal planos_pagamentoRow(DataRowBuilder rb) : base(rb) { }
        }

        public class sispagDataTable : TabelaTipada<sispagRow>
        {
            public sispagDataTable() : base("sispag")
            {
                Coluna("record_id", typeof(int));
                Coluna("empresa_id", typeof(int));
                // tipo and modelo are text here, unlike the int tipo of most tables.
                Coluna("tipo", typeof(string));
                Coluna("modelo", typeof(string));
                Coluna("titulo", typeof(int));
                Coluna("cliente_id", typeof(int));
                Coluna("nome", typeof(string));
                Coluna("vencimento", typeof(DateTime));
                Coluna("valor", typeof(double));
                // remessa is the only long column in dts4.
                Coluna("remessa", typeof(long));
                Coluna("data", typeof(DateTime));
                Coluna("banco", typeof(string));
                Coluna("agencia", typeof(string));
                Coluna("conta", typeof(string));
                Coluna("carteira", typeof(string));
                Coluna("acrescimo", typeof(double));
                Coluna("desconto", typeof(double));
                Coluna("valor_pago", typeof(double));
                // Three separate bool flags: pendente, retorno_erro and baixado.
                Coluna("pendente", typeof(bool));
                Coluna("retorno_erro", typeof(bool));
                Coluna("baixado", typeof(bool));
                Coluna("ocorrencia", typeof(string));
                // nosso_numero and linha_digitavel are text, as they are in caixa_movimento.
                Coluna("nosso_numero", typeof(string));
                Coluna("linha_digitavel", typeof(string));
                Coluna("codigo_barra_num", typeof(string));
                ChaveNegativa();
            }

            public sispagRow NewsispagRow() { return NovaLinha(); }
        }

        public class sispagRow : LinhaTipada
        {
            internal sispagRow(DataRowBuilder rb) : base(rb) { }
        }

        public class tabelasitensDataTable : TabelaTipada<tabelasitensRow>
        {
            public tabelasitensDataTable() : base("tabelasitens")
            {
                Coluna("record_id", typeof(int));
                Coluna("tabela_id", typeof(int));
                // item is an int here, unlike the Int16 item of pedido_item and nota_item.
                Coluna("item", typeof(int));
                Coluna("descricao", typeof(string));
                ChaveNegativa();
            }

            public tabelasitensRow NewtabelasitensRow() { return NovaLinha(); }
        }

        public class tabelasitensRow : LinhaTipada
        {
            /// <summary>
            /// The three typed members cover every column but record_id.
            /// </summary>
            internal tabelasitensRow(DataRowBuilder rb) : base(rb) { }

            /// <summary>
            /// Reads through Valor&lt;int&gt;. The setter writes through the DataRow indexer, which
            /// throws ArgumentException if the column can't hold the value.
            /// </summary>
            public int tabela_id { get { return Valor<int>("tabela_id"); } set { this["tabela_id"] = value; } }

            public int item { get { return Valor<int>("item"); } set { this["item"] = value; } }

            /// <summary>
            /// Returns Valor&lt;string&gt; of descricao. The setter stores the string as given.
            /// </summary>
            public string descricao { get { return Valor<string>("descricao"); } set { this["descricao"] = value; } }
        }

        public class titulosDataTable : TabelaTipada<titulosRow>
        {
            public titulosDataTable() : base("titulos")
            {
                Coluna("record_id", typeof(int));
                Coluna("empresa_id", typeof(int));
                Coluna("titulo", typeof(int));
                Coluna("origem", typeof(int));
                Coluna("nrocomum", typeof(int));
                Coluna("vencimento", typeof(DateTime));
                Coluna("valor", typeof(double));
                // saldo is a second double beside valor.
                Coluna("saldo", typeof(double));
                Coluna("baixas", typeof(int));
                Coluna("posicao", typeof(bool));
                Coluna("situacao", typeof(bool));
                // sispag is a bool column here, sharing its name with the sispag table of this
                // set.
                Coluna("sispag", typeof(bool));
                Coluna("complemento", typeof(string));
                // Called after every column of titulos.
                ChaveNegativa();
            }

            public titulosRow NewtitulosRow() { return NovaLinha(); }
        }

        public class titulosRow : LinhaTipada
        {
            /// <summary>
            /// No typed members. Columns are read through the string indexer.
            /// </summary>
            internal titulosRow(DataRowBuilder rb) : base(rb) { }
        }
    }
}
