/*
 * Loads one note record for the current company, number and model into the form's dataset,
 * reconciles its electronic status with the electronic invoice service when needed, and updates
 * the navigation controls. PesquisaDadosNota queries the nota table, merges the first result into
 * dts3.nota and branches on the uso value. For uso 6 with a receipt but no protocol, it consults
 * by access key, writes the returned protocol or cleared fields back with SQL built through
 * EscapaTexto, and re-runs itself. Control updates are posted with BeginInvoke, and a positive
 * transportadora id loads that row into dtTransportadora.
 */
using Meus_Controles;
using System;
using System.Data;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml;

namespace financeiro
{
    public partial class Ge_23_23 : Form_pai2
    {
        /// <summary>
        /// Doubles each single quote so a value can sit inside a quoted SQL literal, e.g. it's
        /// becomes it''s; a null input returns null, which the interpolated strings render as
        /// empty.
        /// </summary>
        private static string EscapaTexto(string valor)
        {
            return valor?.Replace("'", "''");
        }

        void PesquisaDadosNota()
        {
            // A note number of zero or less does nothing at all, leaving the dataset and buttons
            // unchanged.
            if (NotaNumero > 0)
            {
                Mestre.classes.comandos_sql get_registro = new Mestre.classes.comandos_sql();
                DataTable dt = get_registro.RetornaDataSet($"SELECT cast(hora_saida as interval) as hora_saida, *  FROM nota  WHERE empresa_id ={Empresa_id.ToString()} AND nota = {NotaNumero.ToString()} AND modelo_nota ={modelo_nota.ToString()} AND uso in (21,6,1)").Tables[0];

                if (dt.Rows.Count > 0)
                {
                    // Clear before Merge so that Rows[0] below is the row just read, not a
                    // leftover from a previous note; when several rows match, only the first is
                    // used.
                    dts3.nota.Clear();
                    dts3.nota.Merge(dt);

                    if (Convert.ToInt32(dts3.nota.Rows[0]["uso"].ToString()) == 6)
                    {
                        // Consult only when a receipt exists but no protocol has been stored yet.
                        if (!String.IsNullOrEmpty(dts3.nota.Rows[0]["recibo_nfe"].ToString()) && String.IsNullOrEmpty(dts3.nota.Rows[0]["protocolo_nfe"].ToString()))
                        {
                           
                            try
                            {
                                DataTable dt_empresa_parametro = sql_.RetornaDataSet($"SELECT *  FROM  empresa_parametro WHERE empresa_id={Empresa.ToString()}  AND  item=47").Tables[0];
                                DataTable dt_dados_empresa = sql_.RetornaDataSet($"SELECT de.estado, c.codigo_municipio  FROM diversos_enderecos de, cidades c, estados e  WHERE c.nome_cidade = de.cidade AND c.estado_id = e.record_id AND de.estado = e.uf  AND de.empresa_id = {Empresa.ToString()} and de.tipo_endereco = 1").Tables[0];

                                nota.nota_eletronica nota_eletronica = new nota.nota_eletronica();
                                nota_eletronica.pega_certificado();
                                nota_eletronica.cVersaoDados = "4.00";
                                nota_eletronica.utilizar_ssl = false;
                                nota_eletronica.TpEmis = 1;
                                // The stored parameter is shifted up by one, so a stored 1 gives
                                // an environment of 2; both lookups assume at least one row and
                                // throw on Rows[0] otherwise.
                                nota_eletronica.vAmbiente = Convert.ToInt32(dt_empresa_parametro.Rows[0]["campo_valor"]) +1; 
                                // The state code is the first two digits of the municipality code,
                                // e.g. 4312345 yields 43.
                                nota_eletronica.vUF =Convert.ToInt32( dt_dados_empresa.Rows[0]["codigo_municipio"].ToString().Substring(0,2));
                                nota_eletronica.Consulta(dts3.nota.Rows[0]["nfe_chave_acesso"].ToString());

                                if (!String.IsNullOrEmpty(nota_eletronica.vStrXmlRetorno))
                                {
                                    DataSet ds_retorno = new DataSet();
                                    System.Xml.XmlTextReader reader;
                                    StringReader StringXML;
                                    StringXML = new StringReader(nota_eletronica.vStrXmlRetorno);
                                    reader = new System.Xml.XmlTextReader(StringXML);
                                    // Clearing XmlResolver stops the reader from resolving
                                    // external resources referenced in the returned XML.
                                    reader.XmlResolver = null;

                                    ds_retorno.ReadXml(reader);
                                    // Assumes the response contains a retConsSitNFe table with a
                                    // row; if that table is missing, this line throws.
                                    if (ds_retorno.Tables["retConsSitNFe"].Rows[0]["cStat"].ToString() == "100")
                                    {
                                        if (ds_retorno.Tables.Contains("infProt"))
                                        {
                                            string comando = $"UPDATE nota SET   estornada = false ,protocolo_nfe = '{EscapaTexto(ds_retorno.Tables["infProt"].Rows[0]["nProt"]?.ToString())}',motivo_erro_retorno_nfe = '',resposta_situacao = '{EscapaTexto(ds_retorno.Tables["infProt"].Rows[0]["xMotivo"]?.ToString())}', nfe_chave_acesso = '{EscapaTexto(ds_retorno.Tables["infProt"].Rows[0]["chNFe"]?.ToString())}' WHERE empresa_id = {Empresa.ToString()} AND nota = {dts3.nota.Rows[0]["nota"].ToString()} AND uso = 6 AND modelo_nota = 9";
                                            sql_.RetornaUpdate(comando);
                                            // Re-running reloads the row with the new protocol;
                                            // because protocolo_nfe is then filled, the consult
                                            // branch is skipped and the recursion stops, and the
                                            // return avoids continuing with the stale row.
                                            PesquisaDadosNota(); return;
                                        }
                                    }
                                    else if (ds_retorno.Tables["retConsSitNFe"].Rows[0]["cStat"].ToString() == "217")
                                    {
                                        // Clears the receipt and messages and keeps the access key
                                        // from the response; no reload follows, so dts3 still
                                        // holds the old values for the rest of this call.
                                        string comando = $"UPDATE nota SET  motivo_erro_retorno_nfe = '',resposta_situacao = '',recibo_nfe = '', nfe_chave_acesso = '{EscapaTexto(ds_retorno.Tables["retConsSitNFe"].Rows[0]["chNFe"]?.ToString())}' WHERE empresa_id = {Empresa.ToString()} AND nota = {dts3.nota.Rows[0]["nota"].ToString()} AND uso = 6 AND modelo_nota = 9";
                                        sql_.RetornaUpdate(comando);
                                    }
                                }
                            }
                            catch (Exception)
                            {
                                throw;
                            }
                        }
                        // A note that has a protocol but is still flagged estornada while status
                        // is true gets estornada reset, and dts3 is not refreshed afterwards;
                        // Convert.ToBoolean needs True or False text here, so an empty value
                        // throws.
                        if (!String.IsNullOrEmpty(dts3.nota.Rows[0]["protocolo_nfe"].ToString()) && Convert.ToBoolean(dts3.nota.Rows[0]["estornada"].ToString()) && Convert.ToBoolean(dts3.nota.Rows[0]["status"].ToString()))
                        {
                            string comando = $"UPDATE nota SET   estornada = false  WHERE empresa_id = {Empresa.ToString()} AND nota = {dts3.nota.Rows[0]["nota"].ToString()} AND uso = 6 AND modelo_nota = 9";
                            Int64 linha = sql_.RetornaUpdate(comando);

                        }
                    }
                    else if (Convert.ToInt32(dts3.nota.Rows[0]["uso"].ToString()) == 21)
                    {
                        // For uso 21, selects the third entry of the coupon type combo.
                        cbTipoCupom.SelectedIndex = 2;
                    }

                    // BeginInvoke queues the work on the thread that owns each control and returns
                    // at once, so these changes land after this method moves on; the Contains
                    // check keeps the tab from being added twice.
                    tabControlNota.BeginInvoke((MethodInvoker)delegate ()
                    {
                        if (!tabControlNota.Contains(tabPageNota))
                        {
                            tabControlNota.TabPages.Add(tabPageNota);
                        }
                    });

                    btnVoltarN.BeginInvoke((MethodInvoker)delegate ()
                    {
                        this.btnVoltarN.Enabled = true;
                    });
                    btnAvancarN.BeginInvoke((MethodInvoker)delegate ()
                    {
                        this.btnAvancarN.Enabled = true;
                    });


                    // The direct (int) cast requires the column to hold an integer; a null value
                    // throws.
                    if ((int)dts3.nota.Rows[0]["transportadora"] > 0)
                    {
                        // Clear empties the old table before the reference is replaced by the
                        // freshly queried one.
                        dtTransportadora.Clear();
                        dtTransportadora = get_registro.RetornaDataSet($"SELECT * FROM diversos  WHERE record_id ={dts3.nota.Rows[0]["transportadora"]?.ToString()}").Tables[0];
                    }
                }
                else
                {
                    // With no matching row, both navigation buttons are disabled and the previous
                    // contents of dts3.nota are left in place.
                    btnVoltarN.BeginInvoke((MethodInvoker)delegate ()
                    {
                        this.btnVoltarN.Enabled = false;
                    });
                    btnAvancarN.BeginInvoke((MethodInvoker)delegate ()
                    {
                        this.btnAvancarN.Enabled = false;
                    });
                }
            }

        }
    }
}
