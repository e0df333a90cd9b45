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

        /// <summary>The items the totals were worked out from.</summary>
        public DataTable NotaItem3 = new DataTable();

        public double V_Icms_cabeca;
        public double V_Icms_s_cabeca;
        public double B_Icms_s_cabeca;
        public double total_ipi_cabeca;

        /// <summary>
        /// Totals the taxes of the live items (status true): the item's value is quantidade × unitario less its
        /// discount; IPI is valor_ipi when given, else the value × ipi %; ICMS is the value × aliquota %; the ST
        /// is valor_icms_st, whose base is the value plus IPI.
        /// </summary>
        public void CalculaPedido(DataTable itens)
        {
            V_Icms_cabeca = V_Icms_s_cabeca = B_Icms_s_cabeca = total_ipi_cabeca = 0;
            NotaItem3 = itens.Copy();
            foreach (DataRow r in itens.Rows)
            {
                if (r.RowState == DataRowState.Deleted) continue;
                if (itens.Columns.Contains("status") && r["status"] is bool && !(bool)r["status"]) continue;
                double valor = Numero(r, "quantidade") * Numero(r, "unitario") - Numero(r, "desconto");
                double ipi = Numero(r, "valor_ipi") > 0 ? Numero(r, "valor_ipi") : Math.Round(valor * Numero(r, "ipi") / 100, 2);
                total_ipi_cabeca += ipi;
                V_Icms_cabeca += Math.Round(valor * Numero(r, "aliquota") / 100, 2);
                if (Numero(r, "valor_icms_st") > 0)
                {
                    V_Icms_s_cabeca += Numero(r, "valor_icms_st");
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
