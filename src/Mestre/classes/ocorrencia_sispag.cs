// Mestre.classes.ocorrencia_sispag: the texts of a bank return file's codes: arr_cod_movimento holds the
// movement codes and arr_ocorrencia the occurrence (reason) codes, each entry the two-digit code followed
// by its text. layout 1 is CNAB 240 (FEBRABAN), layout 2 is CNAB 400.
using System.Collections;

namespace Mestre.classes
{
    /// <summary>
    /// The constructor fills both lists once, and looking a code up is left to the caller. Each
    /// entry's first two characters are the code and the rest is the text, so for "06LIQUIDACAO"
    /// the code is "06" and the text is "LIQUIDACAO".
    /// </summary>
    public class ocorrencia_sispag
    {
        /// <summary>
        /// These are non-generic lists of strings, so a reader must cast each entry to string.
        /// </summary>
        public ArrayList arr_cod_movimento = new ArrayList();
        public ArrayList arr_ocorrencia = new ArrayList();

        /// <summary>
        /// These are kept as passed; only layout decides which lists are filled.
        /// </summary>
        public string banco;
        public string cod_movimento;
        public int layout;

        public ocorrencia_sispag(string banco, string cod_movimento, int layout)
        {
            this.banco = banco;
            this.cod_movimento = cod_movimento;
            this.layout = layout;
            // Only 1 selects the CNAB 240 lists; every other value, 0 included, falls to the CNAB
            // 400 lists.
            if (layout == 1)
            {
                // The codes run in ascending order with gaps: 07 and 08, for example, have no
                // entry, so a lookup for them finds nothing.
                arr_cod_movimento.AddRange(new[]
                {
                    "02ENTRADA CONFIRMADA", "03ENTRADA REJEITADA", "04TRANSFERENCIA DE CARTEIRA/ENTRADA",
                    "05TRANSFERENCIA DE CARTEIRA/BAIXA", "06LIQUIDACAO", "09BAIXA", "11TITULOS EM CARTEIRA",
                    "12CONFIRMACAO RECEBIMENTO INSTRUCAO DE ABATIMENTO", "13CONFIRMACAO RECEBIMENTO INSTRUCAO DE CANCELAMENTO ABATIMENTO",
                    "14CONFIRMACAO RECEBIMENTO INSTRUCAO ALTERACAO DE VENCIMENTO", "17LIQUIDACAO APOS BAIXA OU LIQUIDACAO TITULO NAO REGISTRADO",
                    "19CONFIRMACAO RECEBIMENTO INSTRUCAO DE PROTESTO", "20CONFIRMACAO RECEBIMENTO INSTRUCAO DE SUSTACAO/CANCELAMENTO DE PROTESTO",
                    "23REMESSA A CARTORIO", "24RETIRADA DE CARTORIO", "25PROTESTADO E BAIXADO", "26INSTRUCAO REJEITADA",
                    "27CONFIRMACAO DO PEDIDO DE ALTERACAO DE OUTROS DADOS", "28DEBITO DE TARIFAS/CUSTAS",
                    "30ALTERACAO DE DADOS REJEITADA",
                });
                // The same gaps apply here: after 10 the list jumps to 16, 20, 24 and then 45.
                arr_ocorrencia.AddRange(new[]
                {
                    "01CODIGO DO BANCO INVALIDO", "02CODIGO DO REGISTRO DETALHE INVALIDO", "03CODIGO DO SEGMENTO INVALIDO",
                    "04CODIGO DE MOVIMENTO NAO PERMITIDO PARA CARTEIRA", "05CODIGO DE MOVIMENTO INVALIDO",
                    "06TIPO/NUMERO DE INSCRICAO DO CEDENTE INVALIDOS", "07AGENCIA/CONTA/DV INVALIDO", "08NOSSO NUMERO INVALIDO",
                    "09NOSSO NUMERO DUPLICADO", "10CARTEIRA INVALIDA", "16DATA DE VENCIMENTO INVALIDA",
                    "20VALOR DO TITULO INVALIDO", "24DATA DE EMISSAO INVALIDA", "45NOME DO SACADO NAO INFORMADO",
                    "46TIPO/NUMERO DE INSCRICAO DO SACADO INVALIDOS", "47ENDERECO DO SACADO NAO INFORMADO", "48CEP INVALIDO",
                });
            }
            else
            {
                // A code may carry a different text than in layout 1: "06" reads "LIQUIDACAO
                // NORMAL" here against "LIQUIDACAO" there, and "09" reads "BAIXADO
                // AUTOMATICAMENTE" against "BAIXA".
                arr_cod_movimento.AddRange(new[]
                {
                    "02ENTRADA CONFIRMADA", "03ENTRADA REJEITADA", "06LIQUIDACAO NORMAL", "09BAIXADO AUTOMATICAMENTE",
                    "10BAIXADO CONFORME INSTRUCOES", "12ABATIMENTO CONCEDIDO", "13ABATIMENTO CANCELADO", "14VENCIMENTO ALTERADO",
                    "15LIQUIDACAO EM CARTORIO", "17LIQUIDACAO APOS BAIXA", "19CONFIRMACAO DE INSTRUCAO DE PROTESTO",
                    "23ENTRADA DO TITULO EM CARTORIO", "24ENTRADA REJEITADA POR CEP IRREGULAR", "28DEBITO DE TARIFAS/CUSTAS",
                    "30ALTERACAO DE OUTROS DADOS REJEITADOS",
                });
                // Only this list has "00", meaning the occurrence was accepted; the layout 1 list
                // starts at "01".
                arr_ocorrencia.AddRange(new[]
                {
                    "00OCORRENCIA ACEITA", "01CODIGO DO BANCO INVALIDO", "02CODIGO DO REGISTRO DETALHE INVALIDO",
                    "05CODIGO DE OCORRENCIA NAO NUMERICO", "08NOSSO NUMERO INVALIDO", "10CARTEIRA INVALIDA",
                    "16DATA DE VENCIMENTO INVALIDA", "20VALOR DO TITULO INVALIDO", "48CEP INVALIDO",
                });
            }
        }
    }
}
