/*
 * Reads and writes rows of the CONTA table, each holding a value, date, type, note and owning
 * user. It also computes a balance as the sum of "Entrada" values minus the sum of "Retirada"
 * values. Every method runs on the Connection inherited from ClasseBase, which the caller must
 * set. The insert, update and delete need that connection already open, while the queries fill
 * DataTables through SqlDataAdapter, which opens a closed connection itself. Each method catches
 * its own exceptions, mails a report through Erros.NotificarErroCritico, and returns false, null
 * or 0 instead of throwing.
 */
namespace Financeiro.Classes
{
    using ElsaTia.Infra;
    using System;
    using System.Collections.Generic;
    using System.Data;
    using System.Data.SqlClient;
    using System.Linq;
    using System.Text;

    public class Cadastro : ClasseBase
    {
        /// <summary>
        /// Kept as text. InserirConta and AlterarConta swap commas for dots before sending it, so
        /// "12,50" goes out as "12.50". A null value makes Replace throw, and those methods then
        /// return false.
        /// </summary>
        public string valor { get; set; }
        public string data { get; set; }
        public string tipo { get; set; }
        public string obs { get; set; }
        public int idUsuario { get; set; }
        /// <summary>
        /// Computes the balance for one user, or across all accounts when _id is 0, through
        /// ConsultaListaContasCreditoDebito. If either query fails it returns null and the loop
        /// below throws. This method then reports a second error and returns 0, so a 0 result does
        /// not always mean an even balance.
        /// </summary>
        public double ValorTotal(int _id = 0)
        {
            try
            {
                List<double> retirada = new List<double>();
                List<double> entrada = new List<double>();
                double valorBancoRetirada = 0;
                double valorBancoEntrada = 0;
                DataTable listaRetirada = new DataTable();
                listaRetirada = ConsultaListaContasCreditoDebito("Retirada", _id);

                DataTable listaEntrada = new DataTable();
                listaEntrada = ConsultaListaContasCreditoDebito("Entrada", _id);

                foreach (DataRow dr in listaRetirada.Rows)
                {
                    double vlrRetirada;

                    // Values are parsed from their text under the current culture, and a row that
                    // does not parse is skipped without notice and adds nothing to the total.
                    if (double.TryParse(dr["VALOR"].ToString(), out vlrRetirada))
                    {
                        retirada.Add(vlrRetirada);
                    }
                }
                if (retirada.Count > 0)
                {
                    valorBancoRetirada = retirada.Sum();
                }

                foreach (DataRow dre in listaEntrada.Rows)
                {
                    double vlrEntrada;

                    if (double.TryParse(dre["VALOR"].ToString(), out vlrEntrada))
                    {
                        entrada.Add(vlrEntrada);
                    }
                }
                if (entrada.Count > 0)
                {
                    valorBancoEntrada = entrada.Sum();
                }

                // For example, entries of 100 and 50.5 with one withdrawal of 30 give 150.5 - 30 =
                // 120.5. With only withdrawals the result is negative.
                double total = valorBancoEntrada - valorBancoRetirada;
                Convert.ToDecimal(total);
                return total;
            }
            catch (Exception ex)
            {
                // Every method uses this same reporting block. mensagemLog and acao name the
                // class, modulo names the method, and the exception is emailed before the fallback
                // value is returned.
                Erros objErros = new Erros();
                objErros.mensagemLog = "Erro na classe Cadastro.cs";
                objErros.acao = "Cadastro.cs";
                objErros.modulo = "ValorTotal()";
                objErros.NotificarErroCritico(ex);
                return 0;
            }
        }

        /// <summary>
        /// Adds one row built from the passed object's fields rather than this instance's, with
        /// null date, type and note becoming empty strings. The command runs straight away, so
        /// Connection must already be open.
        /// </summary>
        public bool InserirConta(Cadastro _cadastro)
        {
            try
            {
                StringBuilder strSql = new StringBuilder();
                strSql.Append("INSERT INTO CONTA (VALOR, DATA, TIPO, OBS, IDUSUARIO) VALUES (@valor, @data, @tipo, @obs, @idUsuario)");
                using (SqlCommand objCommand = new SqlCommand(strSql.ToString(), Connection))
                {
                    objCommand.Parameters.AddWithValue("@valor", _cadastro.valor.Replace(",", "."));
                    objCommand.Parameters.AddWithValue("@data", _cadastro.data ?? string.Empty);
                    objCommand.Parameters.AddWithValue("@tipo", _cadastro.tipo ?? string.Empty);
                    objCommand.Parameters.AddWithValue("@obs", _cadastro.obs ?? string.Empty);
                    objCommand.Parameters.AddWithValue("@idUsuario", _cadastro.idUsuario);
                    objCommand.ExecuteNonQuery();
                    return true;
                }

            }
            catch (Exception ex)
            {
                Erros objErros = new Erros();
                objErros.mensagemLog = "Erro na classe Cadastro.cs";
                objErros.acao = "Cadastro.cs";
                objErros.modulo = "InserirConta()";
                objErros.NotificarErroCritico(ex);
                return false;
            }
        }

        /// <summary>
        /// Removes the row with this IDCONTA and returns true whenever the command runs, including
        /// when no row matched.
        /// </summary>
        public bool DeletarConta(int _id)
        {
            try
            {
                StringBuilder strSql = new StringBuilder();
                // The integer is formatted directly into the SQL text, so only a number can appear
                // there.
                strSql.AppendFormat("DELETE FROM CONTA WHERE IDCONTA = '{0}'", _id);
                using (SqlCommand objCommand = new SqlCommand(strSql.ToString(), Connection))
                {
                    objCommand.ExecuteNonQuery();
                    return true;
                }
            }
            catch (Exception ex)
            {
                Erros objErros = new Erros();
                objErros.mensagemLog = "Erro na classe Cadastro.cs";
                objErros.acao = "Cadastro.cs";
                objErros.modulo = "DeletarConta()";
                objErros.NotificarErroCritico(ex);
                return false;
            }
        }

        /// <summary>
        /// Lists one user's accounts together with the user's name. The inner join leaves out
        /// accounts whose IdUsuario has no matching Usuario row. On failure it returns null, so
        /// callers must check the result before using it.
        /// </summary>
        public DataTable ConsultaListaContasUsuario(int _id)
        {
            try
            {
                StringBuilder strSql = new StringBuilder();
                strSql.AppendFormat("SELECT c.IDConta, c.Data, u.Nome, u.IdUsuario, c.Tipo, c.Valor, c.Obs FROM CONTA c join Usuario u on c.IdUsuario = u.IdUsuario where u.IdUsuario = {0}", _id);
                using (SqlCommand comando = new SqlCommand(strSql.ToString(), Connection))
                {
                    DataTable lista = new DataTable();
                    SqlDataAdapter adapter = new SqlDataAdapter(comando);
                    adapter.Fill(lista);

                    return lista;
                }
            }
            catch (Exception ex)
            {
                Erros objErros = new Erros();
                objErros.mensagemLog = "Erro na classe Cadastro.cs";
                objErros.acao = "Cadastro.cs";
                objErros.modulo = "ConsultaListaContasUsuario()";
                objErros.NotificarErroCritico(ex);
                return null;
            }

        }

        public DataTable ConsultaListaContasCreditoDebito(string _tipo, int _id = 0)
        {

            try
            {
                StringBuilder strSql = new StringBuilder();
                if (_id != 0)
                {
                    strSql.Append("SELECT Valor FROM CONTA Where Tipo = @tipo AND IDUSUARIO = @id");
                }
                else
                {
                    strSql.Append("SELECT Valor FROM CONTA Where Tipo = @tipo");
                }

                using (SqlCommand comando = new SqlCommand(strSql.ToString(), Connection))
                {
                    comando.Parameters.AddWithValue("@tipo", _tipo ?? string.Empty);
                    // The @id parameter is added under the same condition as the filter, which
                    // keeps the SQL text and its parameters in step.
                    if (_id != 0)
                    {
                        comando.Parameters.AddWithValue("@id", _id);
                    }
                    DataTable lista = new DataTable();
                    SqlDataAdapter adapter = new SqlDataAdapter(comando);
                    adapter.Fill(lista);

                    return lista;
                }
            }
            catch (Exception ex)
            {
                Erros objErros = new Erros();
                objErros.mensagemLog = "Erro na classe Cadastro.cs";
                objErros.acao = "Cadastro.cs";
                objErros.modulo = "ConsultaListaContasCreditoDebito()";
                objErros.NotificarErroCritico(ex);
                return null;
            }
        }

        /// <summary>
        /// Uses the same columns and join as ConsultaListaContasUsuario, but without a user filter,
        /// so it covers every user.
        /// </summary>
        public DataTable ConsultaListaContas()
        {
            try
            {
                StringBuilder strSql = new StringBuilder();
                strSql.AppendFormat("SELECT c.IDConta, c.Data, u.Nome, u.IdUsuario, c.Tipo, c.Valor, c.Obs FROM CONTA c join Usuario u on c.IdUsuario = u.IdUsuario");
                using (SqlCommand comando = new SqlCommand(strSql.ToString(), Connection))
                {
                    DataTable lista = new DataTable();
                    SqlDataAdapter adapter = new SqlDataAdapter(comando);
                    adapter.Fill(lista);

                    return lista;
                }
            }
            catch (Exception ex)
            {
                Erros objErros = new Erros();
                objErros.mensagemLog = "Erro na classe Cadastro.cs";
                objErros.acao = "Cadastro.cs";
                objErros.modulo = "ConsultaListaContas()";
                objErros.NotificarErroCritico(ex);
                return null;
            }
        }

        /// <summary>
        /// Returns the id and name of every user, or null on failure.
        /// </summary>
        public DataTable TrazUsuario()
        {
            try
            {
                StringBuilder strSql = new StringBuilder();
                strSql.AppendFormat("SELECT IDUSUARIO, NOME FROM USUARIO");
                using (SqlCommand comando = new SqlCommand(strSql.ToString(), Connection))
                {
                    DataTable lista = new DataTable();
                    SqlDataAdapter adapter = new SqlDataAdapter(comando);
                    adapter.Fill(lista);

                    return lista;
                }
            }
            catch (Exception ex)
            {
                Erros objErros = new Erros();
                objErros.mensagemLog = "Erro na classe Cadastro.cs";
                objErros.acao = "Cadastro.cs";
                objErros.modulo = "TrazUsuario()";
                objErros.NotificarErroCritico(ex);
                return null;
            }
        }

        /// <summary>
        /// Overwrites all five columns of the row whose IDCONTA equals _id, using the passed
        /// object's fields and the same value and null rules as InserirConta. It returns true even
        /// when no row has that id, and the connection must be open.
        /// </summary>
        public bool AlterarConta(Cadastro _cadastro, int _id)
        {
            try
            {
                StringBuilder strSql = new StringBuilder();
                strSql.Append("UPDATE CONTA SET VALOR = @valor, DATA = @data, TIPO = @tipo, OBS = @obs, IDUSUARIO = @idUsuario WHERE IDCONTA = @id");
                using (SqlCommand objCommand = new SqlCommand(strSql.ToString(), Connection))
                {
                    objCommand.Parameters.AddWithValue("@valor", _cadastro.valor.Replace(",", "."));
                    objCommand.Parameters.AddWithValue("@data", _cadastro.data ?? string.Empty);
                    objCommand.Parameters.AddWithValue("@tipo", _cadastro.tipo ?? string.Empty);
                    objCommand.Parameters.AddWithValue("@obs", _cadastro.obs ?? string.Empty);
                    objCommand.Parameters.AddWithValue("@idUsuario", _cadastro.idUsuario);
                    objCommand.Parameters.AddWithValue("@id", _id);
                    objCommand.ExecuteNonQuery();
                    return true;
                }

            }
            catch (Exception ex)
            {
                Erros objErros = new Erros();
                objErros.mensagemLog = "Erro na classe Cadastro.cs";
                objErros.acao = "Cadastro.cs";
                objErros.modulo = "AlterarConta()";
                objErros.NotificarErroCritico(ex);
                return false;
            }
        }

    }
}
