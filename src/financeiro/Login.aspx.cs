/*
 * Handles a login form: once both fields are filled, a Usuario object checks the entered name and
 * password over a database connection. A match redirects to Default.aspx, and a mismatch shows a
 * message. The connection field is created with the page but opened only on the button click,
 * after ValidaLogin passes. Exceptions go to the error notifier together with the entered user
 * name.
 */
using System;
using System.Data.SqlClient;
using Financeiro.Classes;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;

namespace Financeiro
{
    public partial class Login : System.Web.UI.Page
    {
        public SqlConnection objConnection = Funcoes.fSqlConnection();
        protected void Page_Load(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Metodo de clique do botão entrar
        /// </summary>
        protected void btnEntrar_Click(object sender, EventArgs e)
        {
            try
            {
                if (ValidaLogin())
                {
                    // Opened only after validation, so empty submissions never reach the database.
                    objConnection.Open();

                    // The using block disposes the connection when it ends, on success or
                    // exception, since nothing else on this page closes it.
                    using (objConnection)
                    {
                        Usuario usuly = new Usuario
                        {
                            Connection =  objConnection,
                            usuario = txtNome.Text,
                            senha = txtSenha.Text
                        };

                        if (usuly.AutenticaUsuario(usuly))
                        {
                            // Passing false lets the response continue instead of ending at once,
                            // so the using block still completes and disposes the connection.
                            Response.Redirect("Default.aspx", false);
                        }
                        else 
                        {
                            lblResultado.Text = "Autenticação inválida. Verifique se os dados estão corretos.";
                            lblResultado.Visible = true;
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                ElsaTia.Infra.Erros erros;
                erros = new ElsaTia.Infra.Erros()
                {
                    mensagemLog = "Erro na classe Login",
                    acao = "Login.aspx.cs",
                    modulo = "Login()"
                };
                // The typed user name is added to the report; the password is not.
                erros.Parametros.Add(new ElsaTia.Infra.Erros.Parametro("Usuário: ", txtNome.Text));
                erros.NotificarErroCritico(ex);
            }
        }

        private bool ValidaLogin()
        {
            try
            {
                // Either field being empty shows one shared message.
                if (string.IsNullOrEmpty(txtNome.Text) || string.IsNullOrEmpty(txtSenha.Text))
                {
                    lblResultado.Text = "Todos os campos são obrigatórios.";
                    lblResultado.Visible = true;
                    return false;
                }
                
                return true;
            }
            catch (Exception)
            {
                throw;
            }
        }
    }
}
