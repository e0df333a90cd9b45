/*
 * Loads order-related data for the current company (Empresa_id) through comandos_sql queries and
 * copies it into this form's controls, typed datasets and grid. One routine inserts a
 * caixa_movimento row for an active order that has none. Others fill the order footer text, the
 * carrier fields and a table of referenced purchase-note items. Several routines write to controls
 * through BeginInvoke, and all of them share form state such as Empresa_id, NotaNumero,
 * modelo_nota, CupomNumero, dts3 and dts4.
 */
#pragma warning disable
using System;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Utils;
using Mestre;
using Mestre.classes;
using padrao;
using Fiscal;
using Meus_Controles;
using CrystalDecisions.Shared;
using CrystalDecisions.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;
using System.Data.SqlClient;
using nota;
using compras;
using estoque;
using funcoesPAF_AC;
using Duplo;

namespace financeiro
{
    public partial class Ge_23_23 : Form_pai2
    {
        /// <summary>
        /// Inserts a caixa_movimento row only when txtPedido holds a positive number, that order
        /// exists with uso = 1 for this company, and no caixa_movimento row with uso = 1 already
        /// exists for it. Convert.ToInt32 throws if the text is not numeric.
        /// </summary>
        public void VerificaPedidoPerdeuCaixaMovimento()
        {
            comandos_sql fsql_ = new comandos_sql();

            if (!string.IsNullOrEmpty(txtPedido.Text))
            {
                int pedido = Convert.ToInt32(txtPedido.Text);
                if (pedido > 0)
                {
                    DataTable dtpedidos = fsql_.RetornaDataSet("SELECT pedido FROM pedido WHERE pedido = " + pedido + " AND uso = 1 AND empresa_id = " + Empresa_id).Tables[0];
                    if (dtpedidos.Rows.Count == 0) return;
                    
                    DataTable dt1 = new DataTable();
                    // The merged table is only used for its row count, which decides whether a
                    // movement row has to be created.
                    dt1.Merge(fsql_.RetornaDataSet("SELECT cx.caixa_id, c.status " +
                        " FROM caixa_movimento cx " +
                        "LEFT JOIN caixa c ON cx.caixa_id = c.record_id " +
                        " WHERE cx.pedido = " + pedido + " and cx.uso = 1 and cx.empresa_id = " + Empresa_id).Tables[0], true, MissingSchemaAction.Add);

                    if (dt1.Rows.Count == 0)
                    {
                        DataTable dttnota = fsql_.RetornaDataSet("SELECT nota, pedido, modelo_nota " +
                            "FROM nota WHERE empresa_id = " + Empresa_id + " AND  pedido = " + pedido + " AND uso IN(6,21) ").Tables[0];

                        // Stays -1 when no caixa has an abertura_dia equal to the order's emissao
                        // date, and that -1 goes into the inserted row.
                        int caixa_id = -1;

                        DataTable dt2 = fsql_.RetornaDataSet("SELECT c.record_id, c.abertura_dia, p.pedido " +
                            " FROM caixa c, pedido p " +
                            " WHERE c.empresa_id = " + Empresa_id + " and p.emissao = c.abertura_dia AND p.empresa_id = c.empresa_id " +
                            "  AND p.uso = 1 AND p.pedido = " + pedido).Tables[0];

                        if (dt2.Rows.Count > 0)
                        {
                            caixa_id = Convert.ToInt32(dt2.Rows[0]["record_id"]);
                        }

                        // With no matching nota row, NotaNumero and modelo_nota keep whatever
                        // values these form fields already held, and those values are what gets
                        // inserted.
                        if (dttnota.Rows.Count > 0)
                        {
                            NotaNumero = Convert.ToInt32(dttnota.Rows[0]["nota"]);
                            modelo_nota = Convert.ToInt32(dttnota.Rows[0]["modelo_nota"]);
                        }

                        // For model 21 the same number is also stored in the cupom column.
                        if (modelo_nota == 21)
                        {
                            CupomNumero = NotaNumero;
                        }

                        // The values array follows the column list position by position, so adding
                        // or moving a column means editing both in step. The valor is taken from
                        // label7 by dropping dots and turning the comma into a decimal point, so
                        // "1.234,56" becomes 1234.56. Both data and datalimitedesconto are the
                        // first ten characters of the current date-time string, which depend on
                        // the current culture's date format.
                        string sql = "INSERT INTO caixa_movimento " +
                            "( caixa_id, tipo, vencimento, pedido, uso, banco, agencia, conta, cheque, parcela, parcelas, " +
                            "linha_digitavel, codigo_barra, juros_dia, nosso_numero, historico, convenio_id, cnpj_cic, " +
                            "valor, auxiliar, diversos_id,  nome_conta, hora, nota, cupom, data, status, numero, nrocomum, empresa_id, " +
                            "titulo, nome_rede, nome_administradora, datalimitedesconto, percentual_titulo, modelo_nota " +
                            ") VALUES ( " +
                             string.Join(",", new string[] { caixa_id.ToString(), "1","NOW()",pedido.ToString(), "1","0","0","0","0","1","1",
                                "''","''","0","0","1","0","'" + (Cnpj_cpf ?? "").Replace("'", "''") +"'",label7.Text.ToString().Replace(".","").Replace(",","."), "0",
                                Cliente_id.ToString(),"'"+cb_clientes.Text.Replace("'", "''")+"'","'"+ (DateTime.Now.ToString("HH:mm"))+ "'",  string.IsNullOrEmpty(NotaNumero.ToString())? "0" : NotaNumero.ToString(),
                                 string.IsNullOrEmpty(CupomNumero.ToString())?"0":CupomNumero.ToString(),
                                 "'"+ ((DateTime.Now).ToString().Substring(0,10))+ "'","false","0","-1", Empresa_id.ToString(),"0","''","''",
                                 "'"+(DateTime.Now.ToString().Substring(0,10))+"'","0",string.IsNullOrEmpty(modelo_nota.ToString())?"0":modelo_nota.ToString()
                                }
                             ) + ")";

                       // Runs through the form's sql_ instance, not the local fsql_ used for the
                       // reads above.
                       sql_.RetornaUpdate(sql);
                    }
                }
            }
        }

        /// <summary>
        /// Fills txtRodapePedido from the type '7' message saved for PedidoNumero, falling back to
        /// company parameter item 34 when no message exists. The dts3.mensagens table is cleared
        /// first so that rows from an earlier order are not reused.
        /// </summary>
        private void CarregaMensagem()
        {
            comandos_sql finsql_ = new comandos_sql();

            dts3.mensagens.Clear();
            DataTable dt = finsql_.RetornaDataSet("SELECT * " +
                " FROM mensagens " +
                " WHERE empresa_id =" + Empresa_id + " AND numero = " + PedidoNumero + " AND tipo = '7'").Tables[0];

            dts3.mensagens.Merge(dt);

            if (dts3.mensagens.Rows.Count > 0)
            {
                 
                // The description is split on '|' and then on '^'. For "a|b^c" the footer shows
                // "b". With no '|' in the text, the footer is left unchanged.
                string[] Itens = dts3.mensagens.Rows[0]["descricao"].ToString().Split('|');

                String[] Observacao = new string[200];
                if (Itens.Length > 1)
                {

                    Observacao = Itens[1].Split('^');
                    // BeginInvoke queues the assignment on the control's UI thread, so the text
                    // appears after this method returns.
                    txtRodapePedido.BeginInvoke(new Action(delegate ()
                    {
                        txtRodapePedido.Text = Observacao[0].ToString();
                    }));
                }
            }
            else
            {
                DataRow[] dr = dts3.empresa_parametro.Select("item = 34");

                if (dr.Length > 0)
                {
                    // The footer takes only the part of the parameter text before the first '|'.
                    string[] param = dr[0]["campo_string"].ToString().Split('|');
                    if (param.Length > 0)
                    {
                        if (dr.Length > 0)
                        {
                            txtRodapePedido.BeginInvoke(new Action(delegate ()
                            {
                                txtRodapePedido.Text = param[0];
                            }));
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Needs at least one row in dts4.pedido. A null or empty transporte_id becomes 0, and any
        /// other value is cast straight to Int32.
        /// </summary>
        private void Carrega_transportadora_comissao()
        {
            comandos_sql fsql_ = new comandos_sql();

            Int32 id_transportadora = 0;

            if (string.IsNullOrEmpty(dts4.pedido.Rows[0]["transporte_id"].ToString())) id_transportadora = 0; else id_transportadora = (Int32)dts4.pedido.Rows[0]["transporte_id"];

            if(id_transportadora  >  0)
            {
                var dtTransp = fsql_.RetornaDataSet("SELECT * FROM diversos WHERE record_id =" + id_transportadora  ).Tables[0];

                if(dtTransp.Rows.Count > 0)
                {
                    // Each value is assigned separately through BeginInvoke. The Tag holds the
                    // carrier's record_id next to the CNPJ text.
                    txtCnpjTransp.BeginInvoke(new Action(delegate () { txtCnpjTransp.Text = dtTransp.Rows[0]["cgc_cic"].ToString();  }));
                    txtDescricaoTransportadora.BeginInvoke(new Action(delegate () { txtDescricaoTransportadora.Text = dtTransp.Rows[0]["nome"].ToString(); }));
                     txtCnpjTransp.BeginInvoke(new Action(delegate () { txtCnpjTransp.Tag = dtTransp.Rows[0]["record_id"];  }));
                    
                }
            }
        }

        /// <summary>
        /// Rebuilds dtNfRefPesqProd from the type '18' messages of the order in txtPedido. Text
        /// that does not parse gives order number 0.
        /// </summary>
        private void BuscaNotaComprasRef()
        {
            dtNotasCoprasRef.Rows.Clear();
            DataTable dtret = new DataTable();

            int numeroPedido;
            int.TryParse(txtPedido.Text, out numeroPedido);

            dtret.Merge(sql_.RetornaDataSet("SELECT * FROM mensagens WHERE empresa_id = " + Empresa_id + " and tipo = '18' And descricao not in ('|') and numero = " + numeroPedido + " ORDER BY numero").Tables[0],true,MissingSchemaAction.Add);

            dtNotasCoprasRef.Merge(dtret, true, MissingSchemaAction.Add);

            dtNfRefPesqProd.Rows.Clear();

            int item = 1;

            for (int i = 0; i < dtret.Rows.Count; i++)
            {
                // Descriptions made only of '|' and blanks are skipped. The query already excludes
                // a description that is exactly "|".
                if (!string.IsNullOrEmpty(dtret.Rows[i]["descricao"].ToString().Replace("|", "").Trim()))
                {
                    string[] rows = dtret.Rows[i]["descricao"].ToString().Split('|');
                   
                     foreach (string s in rows)
                    {
                        // Each entry has the layout record_id;codigo;nota;quantidade with an
                        // optional ;pedidos. Entries with fewer than four fields, such as the
                        // empty piece after a trailing '|', are dropped. For "12;ABC;345;2|" this
                        // gives a single row with item 1.
                        string[] campos = s.Split(';');

                        if(campos.Length > 3)
                        {                              
                            DataRow dr = dtNfRefPesqProd.NewRow();
                            dr["codigo"] = campos[1];
                            dr["quantidade"] = campos[3];
                            dr["nota"] = campos[2];
                            dr["record_id"] = campos[0];
                            if (campos.Length > 4) dr["pedidos"] = campos[4];
                            dr["item"] = item;
                            dtNfRefPesqProd.Rows.Add(dr);
                            // Item numbers run on across all messages, starting at 1, instead of
                            // restarting for each message.
                            item++;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Sets a background colour for each grid31 row by payment tipo 1 to 5. Rows with any other
        /// tipo keep their current colour. The cast needs every tipo cell to hold a boxed int.
        /// </summary>
        private void PintaPagamentos()
        {
            for (int i = 0; i < grid31.RowCount; i++)
            {
                if ((int)grid31.Rows[i].Cells["tipo"].Value == 1) grid31.Rows[i].DefaultCellStyle.BackColor = Color.LightGreen;
                if ((int)grid31.Rows[i].Cells["tipo"].Value == 2) grid31.Rows[i].DefaultCellStyle.BackColor = Color.LightCyan;
                if ((int)grid31.Rows[i].Cells["tipo"].Value == 3) grid31.Rows[i].DefaultCellStyle.BackColor = Color.LightPink;
                if ((int)grid31.Rows[i].Cells["tipo"].Value == 4) grid31.Rows[i].DefaultCellStyle.BackColor = Color.LightSalmon;
                if ((int)grid31.Rows[i].Cells["tipo"].Value == 5) grid31.Rows[i].DefaultCellStyle.BackColor = Color.LightBlue;
            }
        }        
        
    }
}
