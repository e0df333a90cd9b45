// padrao.Pa_20_00: the supervisor's authorisation. A supervisor of the company (empresa_senhas,
// tipo_usuario 2) types user and password; when they match, libera is true and usuario holds the name.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using Mestre.classes;

namespace padrao
{
    public class Pa_20_00 : Form
    {
        public string usuario = "";
        /// <summary>
        /// Stays false unless btnLiberar_Click finds a match, so a caller that reads usuario and
        /// libera after the dialog closes sees "" and false after Cancel, Esc or the close box.
        /// </summary>
        public bool libera = false;
        public TextBox txtUsuario;
        public TextBox txtSenha;
        public Button btnLiberar;
        public Button btnCancelar;

        public Pa_20_00()
        {
            InitializeComponent();
        }

        /// <summary>True when user and password belong to a supervisor of the company.</summary>
        public bool Autoriza(string nome, string senha)
        {
            // Both values are trimmed before the lookup, so a user name typed with spaces around
            // it still matches. The company comes from the application settings, and only rows
            // with tipo_usuario 2 count.
            DataTable dt = new comandos_sql().RetornaDataSet(
                "SELECT usuario FROM empresa_senhas WHERE empresa_id = @empresa AND usuario = @usuario AND senha = @senha AND tipo_usuario = 2",
                new Dictionary<string, object>
                {
                    { "empresa", Mestre.Properties.Settings.Default.SettingEmpresa },
                    { "usuario", nome.Trim() },
                    { "senha", senha.Trim() }
                }).Tables[0];
            return dt.Rows.Count > 0;
        }

        private void btnLiberar_Click(object sender, EventArgs e)
        {
            if (txtUsuario.Text.Trim() == "" || txtSenha.Text.Trim() == "")
            {
                MessageBox.Show("Digite o usuário e a senha!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }
            // Autoriza receives the raw text and trims it itself. usuario below stores the trimmed
            // name.
            if (Autoriza(txtUsuario.Text, txtSenha.Text))
            {
                usuario = txtUsuario.Text.Trim();
                libera = true;
                // Setting DialogResult ends a modal ShowDialog. Close also closes the form when it
                // was shown modelessly.
                DialogResult = DialogResult.OK;
                Close();
            }
            else
            {
                MessageBox.Show("Usuário ou senha incorretos, ou usuário sem permissão para liberar!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                // On failure the dialog stays open and keeps the user name, so only the password
                // has to be typed again.
                txtSenha.Clear();
                txtSenha.Focus();
            }
        }

        /// <summary>
        /// AcceptButton makes Enter click Liberar. CancelButton makes Esc press Cancelar, whose
        /// DialogResult.Cancel closes a modal dialog and leaves usuario and libera as they were.
        /// </summary>
        private void InitializeComponent()
        {
            var lblUsuario = new Label { Text = "Usuário:", AutoSize = true, Location = new Point(12, 18) };
            var lblSenha = new Label { Text = "Senha:", AutoSize = true, Location = new Point(12, 50) };
            txtUsuario = new TextBox { Name = "txtUsuario", Location = new Point(80, 15), Width = 180 };
            txtSenha = new TextBox { Name = "txtSenha", Location = new Point(80, 47), Width = 180, UseSystemPasswordChar = true };
            btnLiberar = new Button { Name = "btnLiberar", Text = "Liberar", Location = new Point(80, 82), Width = 85 };
            btnCancelar = new Button { Name = "btnCancelar", Text = "Cancelar", Location = new Point(175, 82), Width = 85, DialogResult = DialogResult.Cancel };
            btnLiberar.Click += btnLiberar_Click;
            Controls.AddRange(new Control[] { lblUsuario, txtUsuario, lblSenha, txtSenha, btnLiberar, btnCancelar });
            AcceptButton = btnLiberar;
            CancelButton = btnCancelar;
            Name = "Pa_20_00";
            Text = "Autorização do Supervisor";
            ClientSize = new Size(280, 122);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            StartPosition = FormStartPosition.CenterScreen;
            MinimizeBox = false;
            MaximizeBox = false;
            ShowInTaskbar = false;
        }
    }
}
