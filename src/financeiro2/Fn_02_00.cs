// financeiro2.Fn_02_00: the tax parameters of a payment's financial entries, opened by the payment screens
// (Fa_10_11, Fi_26_00: "Impostos") with the calling screen's name and the parameter group (12). It lists the
// company's parameters of that group (empresa_parametro.grupo) for reading.
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using Mestre.classes;

namespace financeiro2
{
    public class Fn_02_00 : Form
    {
        public string Chamando;
        public int Grupo;
        public DataGridView grid_parametros;

        public Fn_02_00(string chamando, int grupo)
        {
            Chamando = chamando;
            Grupo = grupo;
            Name = "Fn_02_00";
            Text = "Impostos do financeiro";
            StartPosition = FormStartPosition.CenterParent;
            Size = new Size(520, 320);
            grid_parametros = new DataGridView { Name = "grid_parametros", Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false };
            Controls.Add(grid_parametros);
            Load += Fn_02_00_Load;
        }

        private void Fn_02_00_Load(object sender, System.EventArgs e)
        {
            var p = new Dictionary<string, object> { { "empresa", Mestre.Properties.Settings.Default.SettingEmpresa }, { "grupo", Grupo } };
            grid_parametros.DataSource = new comandos_sql().RetornaDataSet(
                "SELECT item, campo_valor, campo_string FROM empresa_parametro WHERE empresa_id = @empresa AND grupo = @grupo ORDER BY item", p).Tables[0];
        }
    }
}
