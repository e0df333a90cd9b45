// financeiro.Ge_23_04: choice of the client's e-mail address the order PDF is sent to (Ge_23_23.MetodoEnviarEmail).
// email_retorno holds the address chosen, "nao_enviar" when the user declines, empty when closed.
using System.Drawing;
using System.Windows.Forms;

namespace financeiro
{
    public class Ge_23_04 : Meus_Controles.Form_pai2
    {
        public string email_retorno = "";
        public ListBox listaEmails;
        public Button btnEnviar, btnNaoEnviar;

        public Ge_23_04()
        {
            Name = "Ge_23_04";
            Text = label_Controles.Text = "E-mail do cliente";
            ClientSize = new Size(320, 220);
            listaEmails = new ListBox { Location = new Point(8, 46), Size = new Size(304, 130) };
            btnEnviar = new Button { Text = "Enviar", Location = new Point(8, 184), Width = 100 };
            btnNaoEnviar = new Button { Text = "Não enviar", Location = new Point(116, 184), Width = 100 };
            Controls.AddRange(new Control[] { listaEmails, btnEnviar, btnNaoEnviar });
            btnEnviar.Click += (s, e) => { if (listaEmails.SelectedItem != null) { email_retorno = listaEmails.SelectedItem.ToString(); Close(); } };
            btnNaoEnviar.Click += (s, e) => { email_retorno = "nao_enviar"; Close(); };
        }

        public void AdicionarEmail(string email)
        {
            listaEmails.Items.Add(email);
            if (listaEmails.SelectedIndex < 0) listaEmails.SelectedIndex = 0;
        }
    }
}
