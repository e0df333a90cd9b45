// nota.Nt_02_50: the orders waiting for their invoice (the order screen's btnGerar): the company's closed orders
// (situacao true) that have no invoice yet (possui_nota false), with their client and total.
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using Mestre.classes;

namespace nota
{
    public class Nt_02_50 : Meus_Controles.Form_pai2
    {
        public DataGridView gridPedidos;

        public Nt_02_50()
        {
            Name = "Nt_02_50";
            Text = label_Controles.Text = "Pedidos a faturar";
            ClientSize = new Size(640, 380);
            gridPedidos = new DataGridView { Location = new Point(8, 44), Size = new Size(624, 328), ReadOnly = true, AllowUserToAddRows = false };
            Controls.Add(gridPedidos);
            gridPedidos.DataSource = new comandos_sql().RetornaDataSet(
                "SELECT p.pedido, d.nome AS cliente, p.emissao, " +
                "(SELECT COALESCE(SUM(i.quantidade * i.unitario + i.frete - i.desconto), 0) FROM pedido_item i WHERE i.empresa_id = p.empresa_id AND i.uso = 1 AND i.pedido = p.pedido AND i.status) AS total " +
                "FROM pedido p JOIN diversos d ON d.record_id = p.cliente_id " +
                "WHERE p.empresa_id = @empresa AND p.uso = 1 AND p.situacao AND NOT p.possui_nota ORDER BY p.pedido",
                new Dictionary<string, object> { { "empresa", Mestre.Properties.Settings.Default.SettingEmpresa } }).Tables[0];
        }
    }
}
