// nota.Ge_79_50: the pricing rule of a product (opened from the order screen's colRegras column with the rule of
// empresa_parametro item 35, the product's cost and code). Its Outros tab shows the cost and the product's prices
// in each price table (estoque_venda), and the margin of each over the cost.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using Mestre.classes;

namespace nota
{
    public class Ge_79_50 : Meus_Controles.Form_pai2
    {
        public TabControl tabPage;
        public TabPage tabRegra, tabOutros;
        public DataGridView gridPrecos;

        public Ge_79_50(int regra, string formulario, double custo, string codigo)
        {
            Name = "Ge_79_50";
            Text = label_Controles.Text = "Regra de preço " + regra + " - " + codigo;
            ClientSize = new Size(520, 320);
            tabPage = new TabControl { Location = new Point(8, 44), Size = new Size(504, 268) };
            tabRegra = new TabPage("Regra");
            tabOutros = new TabPage("Outros");
            tabPage.TabPages.AddRange(new[] { tabRegra, tabOutros });
            tabRegra.Controls.Add(new Label { Text = "Regra " + regra + " (" + formulario + ")", Location = new Point(8, 8), AutoSize = true });
            tabOutros.Controls.Add(new Label { Text = "Custo: " + custo.ToString("n2"), Location = new Point(8, 8), AutoSize = true });
            gridPrecos = new DataGridView { Location = new Point(8, 32), Size = new Size(480, 200), ReadOnly = true, AllowUserToAddRows = false };
            gridPrecos.DataSource = new comandos_sql().RetornaDataSet(
                "SELECT tabela, valor, CASE WHEN @custo > 0 THEN round(((valor - @custo) * 100 / @custo)::numeric, 2) ELSE 0 END AS margem " +
                "FROM estoque_venda WHERE empresa_id = @empresa AND codigo = @codigo ORDER BY tabela",
                new Dictionary<string, object> { { "custo", custo }, { "empresa", Mestre.Properties.Settings.Default.SettingEmpresa }, { "codigo", codigo } }).Tables[0];
            tabOutros.Controls.Add(gridPrecos);
            Controls.Add(tabPage);
        }
    }
}
