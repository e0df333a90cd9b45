// nota.Ge_79_22: the DANFE of an invoice (the order screen's btn_danfe): the invoice (nota, uso 6) of the number
// given, with its access key, protocol and items (nota_item), shown for reading.
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using Mestre.classes;

namespace nota
{
    public class Ge_79_22 : Meus_Controles.Form_pai2
    {
        public DataGridView gridNota, gridItens;

        public Ge_79_22(string formulario, int numero_nota)
        {
            Name = "Ge_79_22";
            Text = label_Controles.Text = "DANFE - nota " + numero_nota;
            ClientSize = new Size(700, 420);
            var par = new Dictionary<string, object> { { "empresa", Mestre.Properties.Settings.Default.SettingEmpresa }, { "nota", numero_nota } };
            var sql = new comandos_sql();
            gridNota = new DataGridView { Location = new Point(8, 44), Size = new Size(684, 120), ReadOnly = true, AllowUserToAddRows = false,
                DataSource = sql.RetornaDataSet("SELECT * FROM nota WHERE empresa_id = @empresa AND uso = 6 AND nota = @nota", par).Tables[0] };
            gridItens = new DataGridView { Location = new Point(8, 172), Size = new Size(684, 240), ReadOnly = true, AllowUserToAddRows = false,
                DataSource = sql.RetornaDataSet("SELECT * FROM nota_item WHERE empresa_id = @empresa AND nota = @nota", par).Tables[0] };
            Controls.AddRange(new Control[] { gridNota, gridItens });
        }
    }
}
