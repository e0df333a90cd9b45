/*
 * Posts the login form with a name and a password and checks the outcome. A matching pair answers
 * with a redirect to Default.aspx, while a blank field or another user's password keeps the page
 * and shows a message.
 */
using System.Collections.Generic;
using System.Net;
using Xunit;

namespace Web.Tests
{
    public class LoginTests
    {
        static Site LogIn(string nome, string senha)
        {
            return Site.Get("Login.aspx").Post(new Dictionary<string, string> { { "txtNome", nome }, { "txtSenha", senha } }, "btnEntrar");
        }

        [Fact]
        public void RightPasswordGoesOnToDefault()
        {
            var page = LogIn("ana", "ana123");
            // The client does not follow redirects, so success shows as the 302 itself.
            Assert.Equal(HttpStatusCode.Found, page.Status);
            Assert.EndsWith("Default.aspx", page.Location);
        }

        [Fact]
        public void EmptyFieldIsRequired()
        {
            var page = LogIn("ana", "");
            Assert.Equal(HttpStatusCode.OK, page.Status);
            Assert.Equal("Todos os campos são obrigatórios.", page.Text("lblResultado"));
        }

        [Fact]
        public void AnotherUsersPasswordIsRefused()
        {
            var page = LogIn("bruno", "ana123");
            Assert.Equal(HttpStatusCode.OK, page.Status);
            Assert.Equal("Autenticação inválida. Verifique se os dados estão corretos.", page.Text("lblResultado"));
        }
    }
}
