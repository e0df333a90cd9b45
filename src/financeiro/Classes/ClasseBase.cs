/*
 * Holds the SqlConnection that the derived data classes run their commands on, and the caller must
 * assign it before use.
 */
namespace Financeiro.Classes
{
    using ElsaTia.Infra;
    using System.Data.SqlClient;

    public class ClasseBase
    {
        private SqlConnection _objConnection;
        public SqlConnection Connection
        {
            get { return this._objConnection; }
            set { this._objConnection = value; }
        }
    }
}
