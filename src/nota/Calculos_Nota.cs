// nota.Calculos_Nota: the tax totals of an order or invoice ("cabeca" = header totals): ICMS, ICMS by tax
// substitution (ST) and its base, IPI, worked out item by item from the pedido_item rows it is given.
using System;
using System.Data;

namespace nota
{
    public class Calculos_Nota
    {
        public class Config
        {
            /// <summary>How the invoice's financial entries are built (2 or 3 = from the invoice's own settings).</summary>
            public int Config_financ;
        }

        public Config Configuracoes = new Config();

        /// <summary>The items the totals were worked out from, each with its tax line: situacao_tributaria (the ICMS CST,
        /// origin 0: 010 when the item bears ICMS-ST, else 000), valor_ipi and valor_icms_st.</summary>
        public DataTable NotaItem3 = new DataTable();

        public double V_Icms_cabeca;
        public double V_Icms_s_cabeca;
        public double B_Icms_s_cabeca;
        public double total_ipi_cabeca;

        /// <summary>
        /// Totals the taxes of the live items (status true): the item's value is quantidade × unitario less its
        /// discount; IPI is the value × ipi %; ICMS is the value × aliquota %; the ST is the item's icms_st, whose
        /// base is the value plus IPI.
        /// </summary>
        public void CalculaPedido(DataTable itens)
        {
            V_Icms_cabeca = V_Icms_s_cabeca = B_Icms_s_cabeca = total_ipi_cabeca = 0;
            NotaItem3 = itens.Copy();
            NotaItem3.Columns.Add("situacao_tributaria", typeof(string));
            NotaItem3.Columns.Add("valor_ipi", typeof(double));
            NotaItem3.Columns.Add("valor_icms_st", typeof(double));
            foreach (DataRow r in NotaItem3.Rows)
            {
                if (r.RowState == DataRowState.Deleted) continue;
                if (itens.Columns.Contains("status") && r["status"] is bool && !(bool)r["status"]) continue;
                double valor = Numero(r, "quantidade") * Numero(r, "unitario") - Numero(r, "desconto");
                double ipi = Math.Round(valor * Numero(r, "ipi") / 100, 2);
                double st = Numero(r, "icms_st");
                r["situacao_tributaria"] = st > 0 ? "010" : "000";
                r["valor_ipi"] = ipi;
                r["valor_icms_st"] = st;
                total_ipi_cabeca += ipi;
                V_Icms_cabeca += Math.Round(valor * Numero(r, "aliquota") / 100, 2);
                if (st > 0)
                {
                    V_Icms_s_cabeca += st;
                    B_Icms_s_cabeca += valor + ipi;
                }
            }
            V_Icms_cabeca = Math.Round(V_Icms_cabeca, 2);
            V_Icms_s_cabeca = Math.Round(V_Icms_s_cabeca, 2);
            B_Icms_s_cabeca = Math.Round(B_Icms_s_cabeca, 2);
            total_ipi_cabeca = Math.Round(total_ipi_cabeca, 2);
        }

        private static double Numero(DataRow r, string coluna)
        {
            return r.Table.Columns.Contains(coluna) && r[coluna] != DBNull.Value ? Convert.ToDouble(r[coluna]) : 0;
        }
    }
}
