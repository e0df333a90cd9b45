/*
 * Builds a new, unopened SqlConnection from the "SQL" app setting, leaving the caller to open and
 * dispose it.
 */
namespace Financeiro.Classes
{
    using ElsaTia.Infra;
    using System.Configuration;
    using System.Data.SqlClient;
    using System.Web;

    public class Funcoes
    {
        public static SqlConnection fSqlConnection()
        {
            return new SqlConnection(ConfigurationManager.AppSettings["SQL"]);
        }
    }
}
