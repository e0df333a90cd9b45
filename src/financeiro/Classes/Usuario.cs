/*
 * Checks login credentials against the USUARIO table using the connection inherited from
 * ClasseBase.
 */
namespace Financeiro.Classes
{
    using System;
    using System.Data.SqlClient;
    using System.Text;

    public class Usuario: ClasseBase
    {
        public string usuario { get; set; }
        public string senha { get; set; }

        /// <summary>
        /// Returns true when at least one row matches both the name and the password as stored,
        /// with null fields sent as empty strings. The connection must already be open. Any
        /// exception is rethrown to the caller rather than reported by email.
        /// </summary>
        public bool AutenticaUsuario(Usuario _login)
        {
            try
            {
                StringBuilder strSql = new StringBuilder();
                strSql.Append("SELECT IDUSUARIO FROM USUARIO WHERE NOME = @nome AND SENHA = @senha");
                using (SqlCommand comando = new SqlCommand(strSql.ToString(), Connection))
                {
                    comando.Parameters.AddWithValue("@nome", _login.usuario ?? string.Empty);
                    comando.Parameters.AddWithValue("@senha", _login.senha ?? string.Empty);

                    // The reader is disposed when the method returns from either branch.
                    using (SqlDataReader reader = comando.ExecuteReader())
                    if (reader.HasRows)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
            }
            catch (Exception)
            {

                throw;
            }
        }
    }
}
