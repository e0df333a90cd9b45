// padrao.Ge_61_00: the help dialog. Either shows the help text kept for a program (table ajuda, by
// programa), or a text handed in by the caller with its title and subject.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using Mestre.classes;

namespace padrao
{
    /// <summary>
    /// Shows a help text in a read-only dialog, and the constructor decides where the text comes
    /// from. The one-argument form looks up the program's text in ajuda when the dialog loads. The
    /// three-argument form shows the text it is given and never runs a query.
    /// </summary>
    public class Ge_61_00 : Form
    {
        /// <summary>
        /// Set only by the one-argument constructor. The other constructor leaves it null and hooks
        /// no Load handler.
        /// </summary>
        private readonly string programa;
        public Label lblTitulo;
        public Label lblAssunto;
        public TextBox txtConteudo;
        public Button btnFechar;

        /// <summary>Help of the program (screen name), read from the table ajuda.</summary>
        public Ge_61_00(string programa)
        {
            this.programa = programa;
            InitializeComponent();
            lblTitulo.Text = "AJUDA";
            lblAssunto.Text = programa;
            Load += Ge_61_00_Load;
        }

        /// <summary>Help text given by the caller.</summary>
        public Ge_61_00(string titulo, string conteudo, string assunto)
        {
            InitializeComponent();
            lblTitulo.Text = titulo;
            lblAssunto.Text = assunto;
            txtConteudo.Text = conteudo;
        }

        private void Ge_61_00_Load(object sender, EventArgs e)
        {
            try
            {
                DataTable dt = new comandos_sql().RetornaDataSet("SELECT titulo, conteudo FROM ajuda WHERE programa = @programa",
                    new Dictionary<string, object> { { "programa", programa } }).Tables[0];
                if (dt.Rows.Count > 0)
                {
                    // A blank stored title keeps the "AJUDA" set in the constructor.
                    if (dt.Rows[0]["titulo"].ToString().Trim() != "") lblTitulo.Text = dt.Rows[0]["titulo"].ToString();
                    // Turns CRLF into LF first so line breaks are not doubled, then turns every LF
                    // into Environment.NewLine, which the multiline TextBox needs in order to
                    // break lines.
                    txtConteudo.Text = dt.Rows[0]["conteudo"].ToString().Replace("\r\n", "\n").Replace("\n", Environment.NewLine);
                }
                else
                {
                    txtConteudo.Text = "Nenhuma ajuda cadastrada para o programa " + programa + ".";
                }
            }
            catch (Exception ex)
            {
                // Query errors are shown in the text area instead of in a message box.
                txtConteudo.Text = "Ajuda não disponível: " + ex.Message;
            }
            txtConteudo.SelectionLength = 0;
        }

        /// <summary>
        /// Docked controls added later are laid out first, so the title sits on top, the subject
        /// below it and the button at the bottom, and the text fills the space that is left.
        /// </summary>
        private void InitializeComponent()
        {
            lblTitulo = new Label { Name = "lblTitulo", Dock = DockStyle.Top, Height = 30, Font = new Font(FontFamily.GenericSansSerif, 12F, FontStyle.Bold), TextAlign = ContentAlignment.MiddleCenter };
            lblAssunto = new Label { Name = "lblAssunto", Dock = DockStyle.Top, Height = 24, Font = new Font(FontFamily.GenericSansSerif, 9.75F, FontStyle.Bold), TextAlign = ContentAlignment.MiddleLeft };
            txtConteudo = new TextBox { Name = "txtConteudo", Dock = DockStyle.Fill, Multiline = true, ReadOnly = true, ScrollBars = ScrollBars.Vertical, BackColor = Color.White };
            btnFechar = new Button { Name = "btnFechar", Text = "Fechar", Dock = DockStyle.Bottom, Height = 30, DialogResult = DialogResult.OK };
            Controls.Add(txtConteudo);
            Controls.Add(btnFechar);
            Controls.Add(lblAssunto);
            Controls.Add(lblTitulo);
            AcceptButton = btnFechar;
            CancelButton = btnFechar;
            Name = "Ge_61_00";
            Text = "Central de Ajuda";
            ClientSize = new Size(520, 360);
            StartPosition = FormStartPosition.CenterScreen;
            MinimizeBox = false;
            MaximizeBox = false;
            ShowInTaskbar = false;
        }
    }
}
