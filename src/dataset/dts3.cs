// dataset.dts3: typed DataSet of the company parameters, users, stock and invoices.
// Each table holds the columns of its database table (db/postgres/schema.sql), with typed members
// for those the screens read through them; columns a query adds come with the rows merged in.
using System;
using System.Data;

namespace dataset
{
    public partial class dts3 : DataSet
    {
        /// <summary>
        /// Adds seven tables in this order. The typed properties reach them by name.
        /// </summary>
        public dts3()
        {
            DataSetName = "dts3";
            Tables.Add(new empresa_parametroDataTable());
            Tables.Add(new empresa_senhasDataTable());
            Tables.Add(new estoqueDataTable());
            Tables.Add(new estoque_vendaDataTable());
            Tables.Add(new mensagensDataTable());
            Tables.Add(new notaDataTable());
            Tables.Add(new nota_itemDataTable());
        }

        /// <summary>
        /// Finds the table by the string empresa_parametroDataTable passes to its base constructor.
        /// It returns null if the table is no longer in Tables.
        /// </summary>
        public empresa_parametroDataTable empresa_parametro { get { return (empresa_parametroDataTable)Tables["empresa_parametro"]; } }

        public empresa_senhasDataTable empresa_senhas { get { return (empresa_senhasDataTable)Tables["empresa_senhas"]; } }

        public estoqueDataTable estoque { get { return (estoqueDataTable)Tables["estoque"]; } }

        public estoque_vendaDataTable estoque_venda { get { return (estoque_vendaDataTable)Tables["estoque_venda"]; } }

        public mensagensDataTable mensagens { get { return (mensagensDataTable)Tables["mensagens"]; } }

        public notaDataTable nota { get { return (notaDataTable)Tables["nota"]; } }

        public nota_itemDataTable nota_item { get { return (nota_itemDataTable)Tables["nota_item"]; } }

        public class empresa_parametroDataTable : TabelaTipada<empresa_parametroRow>
        {
            public empresa_parametroDataTable() : base("empresa_parametro")
            {
                Coluna("record_id", typeof(int));
                Coluna("empresa_id", typeof(int));
                Coluna("item", typeof(int));
                // campo_valor holds an int and campo_string holds text. Both come from the same
                // row, so code reads whichever of the two applies to the item.
                Coluna("campo_valor", typeof(int));
                Coluna("campo_string", typeof(string));
                Coluna("status", typeof(bool));
                // usuario is an int here but a string in empresa_senhas and caixa.
                Coluna("usuario", typeof(int));
                Coluna("grupo", typeof(int));
                // tabela is an int here, while pedido and estoque_venda declare tabela as Int16.
                Coluna("tabela", typeof(int));
                ChaveNegativa();
            }

            public empresa_parametroRow Newempresa_parametroRow() { return NovaLinha(); }
        }

        public class empresa_parametroRow : LinhaTipada
        {
            internal empresa_parametroRow(DataRowBuilder rb) : base(rb) { }
        }

        public class empresa_senhasDataTable : TabelaTipada<empresa_senhasRow>
        {
            public empresa_senhasDataTable() : base("empresa_senhas")
            {
                Coluna("record_id", typeof(int));
                Coluna("empresa_id", typeof(int));
                // usuario is a string in this table, unlike the int usuario of empresa_parametro.
                Coluna("usuario", typeof(string));
                Coluna("senha", typeof(string));
                Coluna("tipo_usuario", typeof(int));
                Coluna("dados_adicionais", typeof(string));
                ChaveNegativa();
                // This is the only table in these sets with a PrimaryKey. Setting it makes
                // record_id unique and not nullable, so adding a row with a duplicate or null
                // record_id throws ConstraintException or NoNullAllowedException. It also lets
                // Rows.Find look a row up by record_id, which throws MissingPrimaryKeyException on
                // the other tables. The line must follow Coluna("record_id"), because
                // Columns["record_id"] returns null before that column exists.
                PrimaryKey = new[] { Columns["record_id"] };
            }

            public empresa_senhasRow Newempresa_senhasRow() { return NovaLinha(); }
        }

        public class empresa_senhasRow : LinhaTipada
        {
            internal empresa_senhasRow(DataRowBuilder rb) : base(rb) { }
        }

        public class estoqueDataTable : TabelaTipada<estoqueRow>
        {
            public estoqueDataTable() : base("estoque")
            {
                Coluna("record_id", typeof(int));
                Coluna("empresa_id", typeof(int));
                // codigo is text here, as it is in estoque_venda, pedido_item and nota_item.
                Coluna("codigo", typeof(string));
                Coluna("nome", typeof(string));
                Coluna("situacao", typeof(bool));
                Coluna("tipo", typeof(int));
                // unidade, medida_entrada and medida_saida are ints here. pedido_item and
                // nota_item keep unidade as text, with the int in unidade_nro.
                Coluna("unidade", typeof(int));
                Coluna("medida_entrada", typeof(int));
                Coluna("medida_saida", typeof(int));
                // The quantity, limit and cost columns that follow are all doubles.
                Coluna("quantidade", typeof(double));
                Coluna("qtd_estocagem", typeof(double));
                Coluna("minimo", typeof(double));
                Coluna("maximo", typeof(double));
                Coluna("giro", typeof(double));
                Coluna("custo_medio", typeof(double));
                Coluna("custo_mercadoria", typeof(double));
                Coluna("teto", typeof(double));
                Coluna("aliquota", typeof(double));
                Coluna("aliquota_pis", typeof(double));
                Coluna("aliquota_cofins", typeof(double));
                Coluna("ipi", typeof(double));
                Coluna("icmsv", typeof(double));
                Coluna("cf", typeof(string));
                Coluna("cf_codigo", typeof(string));
                Coluna("cfo_entrada", typeof(string));
                Coluna("cfo_saida", typeof(string));
                Coluna("abc", typeof(string));
                Coluna("marca", typeof(string));
                Coluna("local", typeof(string));
                Coluna("atributo", typeof(string));
                Coluna("maquinas", typeof(string));
                Coluna("aquisicao", typeof(string));
                Coluna("moeda", typeof(int));
                // A bool flag. pedido_item keeps its lotes as a string.
                Coluna("controla_lote", typeof(bool));
                Coluna("codigo_anvisa", typeof(string));
                Coluna("cod_class_ibs_cbs", typeof(string));
                Coluna("cst_ibs_cbs", typeof(string));
                Coluna("adremibs", typeof(double));
                Coluna("adremcbs", typeof(double));
                // Runs after the widest column list in dts3, which ends with the two double
                // columns above.
                ChaveNegativa();
            }

            public estoqueRow NewestoqueRow() { return NovaLinha(); }
        }

        public class estoqueRow : LinhaTipada
        {
            internal estoqueRow(DataRowBuilder rb) : base(rb) { }
        }

        public class estoque_vendaDataTable : TabelaTipada<estoque_vendaRow>
        {
            public estoque_vendaDataTable() : base("estoque_venda")
            {
                Coluna("record_id", typeof(int));
                Coluna("empresa_id", typeof(int));
                Coluna("codigo", typeof(string));
                // tabela is Int16 here and in pedido, so copying between them needs no conversion.
                // pedido_item and empresa_parametro declare it as int.
                Coluna("tabela", typeof(short));
                Coluna("valor", typeof(double));
                ChaveNegativa();
            }

            public estoque_vendaRow Newestoque_vendaRow() { return NovaLinha(); }
        }

        public class estoque_vendaRow : LinhaTipada
        {
            internal estoque_vendaRow(DataRowBuilder rb) : base(rb) { }
        }

        public class mensagensDataTable : TabelaTipada<mensagensRow>
        {
            public mensagensDataTable() : base("mensagens")
            {
                Coluna("record_id", typeof(int));
                Coluna("empresa_id", typeof(int));
                // tipo is a string in this table. Most tables in these sets hold tipo as an int,
                // and sispag holds it as a string.
                Coluna("tipo", typeof(string));
                Coluna("numero", typeof(int));
                Coluna("descricao", typeof(string));
                ChaveNegativa();
            }

            public mensagensRow NewmensagensRow() { return NovaLinha(); }
        }

        public class mensagensRow : LinhaTipada
        {
            internal mensagensRow(DataRowBuilder rb) : base(rb) { }
        }

        public class notaDataTable : TabelaTipada<notaRow>
        {
            public notaDataTable() : base("nota")
            {
                Coluna("record_id", typeof(int));
                Coluna("empresa_id", typeof(int));
                Coluna("nota", typeof(int));
                // Int16, matching caixa_movimento.modelo_nota.
                Coluna("modelo_nota", typeof(short));
                Coluna("uso", typeof(int));
                Coluna("pedido", typeof(int));
                Coluna("cliente_id", typeof(int));
                Coluna("data_emissao", typeof(DateTime));
                // A TimeSpan, unlike the text hora columns of pedido, corrente and
                // caixa_movimento. A string can't be stored here without conversion.
                Coluna("hora_saida", typeof(TimeSpan));
                // itens is Int16 here and in pedido, so it can't hold more than 32767.
                Coluna("itens", typeof(short));
                Coluna("total", typeof(double));
                Coluna("icms_s", typeof(double));
                Coluna("servico", typeof(double));
                Coluna("status", typeof(bool));
                // estornada is a separate bool beside status, so each row carries two flags.
                Coluna("estornada", typeof(bool));
                Coluna("transportadora", typeof(int));
                Coluna("protocolo_nfe", typeof(string));
                Coluna("recibo_nfe", typeof(string));
                Coluna("nfe_chave_acesso", typeof(string));
                Coluna("resposta_situacao", typeof(string));
                Coluna("motivo_erro_retorno_nfe", typeof(string));
                ChaveNegativa();
            }

            public notaRow NewnotaRow() { return NovaLinha(); }
        }

        public class notaRow : LinhaTipada
        {
            internal notaRow(DataRowBuilder rb) : base(rb) { }
        }

        public class nota_itemDataTable : TabelaTipada<nota_itemRow>
        {
            public nota_itemDataTable() : base("nota_item")
            {
                Coluna("record_id", typeof(int));
                Coluna("empresa_id", typeof(int));
                Coluna("nota", typeof(int));
                Coluna("uso", typeof(int));
                // item is Int16 here and in pedido_item, but an int in tabelasitens and
                // empresa_parametro.
                Coluna("item", typeof(short));
                Coluna("cliente_id", typeof(int));
                Coluna("codigo", typeof(string));
                Coluna("produto", typeof(string));
                Coluna("estoque_id", typeof(int));
                Coluna("tipo_produto", typeof(int));
                Coluna("unidade", typeof(string));
                // unidade is the text on the line above, and unidade_nro holds the int form.
                Coluna("unidade_nro", typeof(int));
                Coluna("quantidade", typeof(double));
                Coluna("unitario", typeof(double));
                Coluna("cfo", typeof(string));
                Coluna("cfo_saida", typeof(string));
                Coluna("ncm", typeof(string));
                Coluna("marca", typeof(string));
                Coluna("icms", typeof(double));
                Coluna("icms_percentual", typeof(double));
                Coluna("ipi_percentual", typeof(double));
                Coluna("aliquota_pis", typeof(double));
                Coluna("aliquota_cofins", typeof(double));
                // Called after every column of nota_item, as in every other table.
                ChaveNegativa();
            }

            public nota_itemRow Newnota_itemRow() { return NovaLinha(); }
        }

        public class nota_itemRow : LinhaTipada
        {
            internal nota_itemRow(DataRowBuilder rb) : base(rb) { }
        }
    }
}
