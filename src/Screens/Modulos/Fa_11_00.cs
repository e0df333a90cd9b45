// financeiro.Fa_11_00: opens a register for a day (a caixa row, status true = open), offered by the cash
// desk (Fa_10_10) when the register clicked was not opened that day. Given the calling screen, the
// register's name and the day; the open Fa_10_10 then shows its registers again.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using Mestre.classes;

namespace financeiro
{
    public class Fa_11_00 : Meus_Controles.Form_pai2
    {
        public Label label1, label2;
        public TextBox txtCaixa;
        public DateTimePicker dateAbertura;
        public Meus_Controles.BotaoGrad2 btnAbrir;
        private readonly string chamando;

        public Fa_11_00(string chamando, string nome_caixa, DateTime data)
        {
            this.chamando = chamando;
            label1 = new Label { Text = "Caixa", AutoSize = true, Location = new Point(12, 48), BackColor = Color.Transparent };
            txtCaixa = new TextBox { Name = "txtCaixa", Text = nome_caixa, Location = new Point(110, 46), Size = new Size(160, 22) };
            label2 = new Label { Text = "Data", AutoSize = true, Location = new Point(12, 80), BackColor = Color.Transparent };
            dateAbertura = new DateTimePicker { Name = "dateAbertura", Format = DateTimePickerFormat.Short, Value = data.Date, Location = new Point(110, 78), Size = new Size(160, 22) };
            btnAbrir = new Meus_Controles.BotaoGrad2 { Name = "btnAbrir", Text = "Abrir caixa", Location = new Point(110, 112), Size = new Size(160, 28) };
            btnAbrir.Click += btnAbrir_Click;
            Name = "Fa_11_00";
            Text = "Abertura de caixa";
            label_Controles.Text = "ABERTURA DE CAIXA";
            StartPosition = FormStartPosition.CenterScreen;
            ClientSize = new Size(290, 156);
            Controls.AddRange(new Control[] { label1, txtCaixa, label2, dateAbertura, btnAbrir });
        }

        private void btnAbrir_Click(object sender, EventArgs e)
        {
            var p = new Dictionary<string, object> { { "empresa", Mestre.Properties.Settings.Default.SettingEmpresa },
                { "descricao", txtCaixa.Text.Trim() }, { "dia", dateAbertura.Value.Date }, { "usuario", Mestre.Properties.Settings.Default.SettingUsuario ?? "" } };
            var sql = new comandos_sql();
            if (sql.RetornaScalar("SELECT count(*) FROM caixa WHERE empresa_id = @empresa AND descricao = @descricao AND abertura_dia = @dia", p) > 0)
            {
                MessageBox.Show("Este caixa já foi aberto nesta data!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }
            sql.RetornaUpdate("INSERT INTO caixa (empresa_id, abertura_dia, usuario, descricao, status) VALUES (@empresa, @dia, @usuario, @descricao, true)", p);
            if (chamando == "Fa_10_10" && Fa_10_10.fa_10_10 != null)
                Fa_10_10.fa_10_10.carrega_caixas();
            DialogResult = DialogResult.OK;
        }
    }
}
