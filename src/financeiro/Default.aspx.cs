/*
 * Runs one page where a form inserts records (date, value, creditor, type, note) and a paged,
 * editable grid lists, edits and deletes them, filtered by the user picked in drpPesquisa. Each
 * page instance has one SqlConnection, opened in Page_Load and closed in OnUnload. Every data call
 * in between hands that connection to a new Classes.Cadastro object. Both user drop-downs are
 * filled through RetornaListaUsuario; its extra first row with value 0 is what Validar, Consultar
 * and the footer total treat as "none chosen" or "all users". The editing, cancel, delete, update
 * and paging handlers each change a grid index or the data and then call PopulaGrid to rebind.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using Financeiro.Classes;
using System.Web.UI.WebControls;

namespace Financeiro
{
    public partial class Default : System.Web.UI.Page
    {
        /// <summary>
        /// Created with the page instance, so each request gets its own connection; it stays closed
        /// until Page_Load opens it.
        /// </summary>
        public SqlConnection objConnection = Funcoes.fSqlConnection();
        protected void Page_Load(object sender, EventArgs e)
        {
            // Opened on every request, postbacks included, because the click and grid handlers run
            // after Page_Load and use this connection without opening it.
            objConnection.Open(); ;

            // Drop-downs and grid are filled only on the first load; on postback their contents
            // come back from view state, and rebinding here would replace the items and selections
            // the handlers read.
            if (!Page.IsPostBack)
            {
                PopulaComboUsuario(drpCredor, "Selecione");
                PopulaComboUsuario(drpPesquisa, "Todos");
                // Runs after drpPesquisa is bound because Consultar reads its selected value.
                PopulaGrid();
            }
        }

        /// <summary>
        /// Closes and drops the connection opened in Page_Load once the page has finished, so it
        /// isn't held past the request.
        /// </summary>
        protected override void OnUnload(EventArgs e)
        {
            base.OnUnload(e);
            objConnection.Close();
            objConnection.Dispose();
            objConnection = null;
        }

        /// <summary>
        /// Metodo de clique do botão cadastrar
        /// </summary>
        protected void btnCadastrar_Click(object sender, EventArgs e)
        {
            try
            {
                // Validar writes its own message to lblResultado when it returns false, so nothing
                // more is shown here in that case.
                if (Validar())
                {
                    Classes.Cadastro cadastroConta = new Classes.Cadastro();
                    // Cadastrar returns false both when the insert reports failure and when any
                    // exception occurs inside it, so both end in the same message; the catch below
                    // sees only exceptions from Validar or the object's construction.
                    if (Cadastrar(cadastroConta))
                    {
                        lblResultado.Text = "Registro inserido com sucesso!";
                        lblResultado.Visible = true;
                    }
                    else {
                        lblResultado.Text = "Não foi possivel inserir o registro.";
                        lblResultado.Visible = true;
                    }
                }
            }
            catch (Exception ex)
            {
                // Failures are handed to the error notifier rather than shown to the user;
                // lblResultado keeps whatever it held before.
                ElsaTia.Infra.Erros erros;

                erros = new ElsaTia.Infra.Erros
                {
                    mensagemLog = "Erro ao cadastrar conta",
                    acao = "Cadastro.aspx.cs",
                    modulo = "Cadastro()"
                };

                erros.NotificarErroCritico(ex);
            }
        }

        /// <summary>
        /// Metodo validar campos obrigatorios
        /// </summary>
        private bool Validar()
        {
            // Checks run in a fixed order and stop at the first failure, so only one message shows
            // at a time: with both date and value empty, the user sees only the date message.
            try
            {
                if (string.IsNullOrEmpty(txtData.Text))
                {
                    lblResultado.Text = "O campo data é obrigatório.";
                    lblResultado.Visible = true;
                    return false;
                }

                if (string.IsNullOrEmpty(txtValor.Text))
                {
                    lblResultado.Text = "O campo valor é obrigatório.";
                    lblResultado.Visible = true;
                    return false;
                }

                // Index 0 is the "Selecione" row inserted by RetornaListaUsuario, so it means no
                // creditor was picked.
                if (drpCredor.SelectedIndex == 0)
                {
                    lblResultado.Text = "Selecione o credor.";
                    lblResultado.Visible = true;
                    return false;
                }

                // An empty SelectedValue means no radio option is checked.
                if (rbTipo.SelectedValue == "")
                {
                    lblResultado.Text = "Informe o tipo.";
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

        /// <summary>
        /// Metodo para inserir novo registro
        /// </summary>
        /// <param name="_cadastro"> Objeto passado como parametro para inserir</param>
        private bool Cadastrar(Classes.Cadastro _cadastro)
        {
            try
            {
                // Uses the page's already-open connection, so the insert depends on Page_Load
                // having opened it.
                _cadastro.Connection = objConnection;
                _cadastro.valor = txtValor.Text;
                // For a RadioButtonList, Text returns the selected item's value, the same value
                // Validar checked.
                _cadastro.tipo = rbTipo.Text;
                _cadastro.obs = txtObs.Text;
                _cadastro.data = txtData.Text;
                // SelectedValue is the IDUSUARIO of the chosen row; Validar has already excluded
                // the placeholder 0.
                _cadastro.idUsuario = Convert.ToInt32(drpCredor.SelectedValue);

                if (_cadastro.InserirConta(_cadastro))
                {
                    // Rebinds only on success so the new record appears in the grid under the
                    // current filter.
                    PopulaGrid();
                    return true;
                }
                return false;
            }
            catch (Exception)
            {
                // Any exception, including one from the data layer, becomes false without being
                // reported.
                return false;
            }
        }

        /// <summary>
        /// Metodo para alterar registro
        /// </summary>
        /// <param name="_cadastro">Obj passado como paramentro para alterar</param>
        /// <param name="_id">ID do obj cadastro</param>
        private bool Alterar(Classes.Cadastro _cadastro, int _id)
        {
            try
            {
                // The update handler builds the object with the edited fields but no connection,
                // so the connection is attached here before the update.
                _cadastro.Connection = objConnection;

                if (_cadastro.AlterarConta(_cadastro, _id))
                {
                    return true;
                }
                return false;

            }
            catch (Exception ex)
            {
                ElsaTia.Infra.Erros erros;

                erros = new ElsaTia.Infra.Erros
                {
                    mensagemLog = "Erro ao alterar conta",
                    acao = "Cadastro.aspx.cs",
                    modulo = "Alterar()"
                };

                erros.NotificarErroCritico(ex);
                return false;
            }
        }

        /// <summary>
        /// Metodo para consultar registro para popular grid
        /// </summary>
        /// <returns>Retorna DataTable</returns>
        private DataTable Consultar()
        {
            try
            {
                Classes.Cadastro _cadastro;
                _cadastro = new Classes.Cadastro
                {
                    Connection = objConnection
                };

                DataTable dt = new DataTable();

                dt = drpPesquisa.SelectedValue == "0" ? _cadastro.ConsultaListaContas() : _cadastro.ConsultaListaContasUsuario(Convert.ToInt32(drpPesquisa.SelectedValue));
                
                return dt;
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// Metodo para deletar
        /// </summary>
        /// <param name="_id">parametro de comparação para deletar</param>
        private bool Deletar(int _id) {
            try
            {
                Classes.Cadastro _cadastro;
                _cadastro = new Classes.Cadastro
                {
                    Connection = objConnection
                };

                if (_cadastro.DeletarConta(_id))
                {
                    return true;
                }
                return false;
            }
            catch (Exception ex)
            {
                ElsaTia.Infra.Erros erros;

                erros = new ElsaTia.Infra.Erros
                {
                    mensagemLog = "Erro ao deletar conta",
                    acao = "Cadastro.aspx.cs",
                    modulo = "Deletar()"
                };

                erros.NotificarErroCritico(ex);
                return false;
            }
        }

        /// <summary>
        /// Metodo para popular combo usuario
        /// </summary>
        /// <param name="drp"> Campo que recebe os dados vindo do combo banco</param>
        /// <param name="texto"> Parametro que passa o texto inicial do combo</param>
        private void PopulaComboUsuario(DropDownList drp, string texto)
        {
            try
            {
                // NOME and IDUSUARIO must match the columns returned by TrazUsuario, which the
                // placeholder row also uses.
                drp.DataSource = RetornaListaUsuario(texto);
                drp.DataTextField = "NOME";
                drp.DataValueField = "IDUSUARIO";
                drp.DataBind();
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// Metodo para popular combo tipo
        /// </summary>
        /// <param name="drp"> Campo que recebe os dados manual do combo</param>
        private void PopulaComboTipo(DropDownList drp)
        {
            try
            {
                // Text and value are the same, so a record's stored TIPO must equal one of these
                // two strings for RowDataBound's SelectedValue assignment to succeed.
                ListItem c = new ListItem
                {
                    Text = "Entrada",
                    Value = "Entrada"
                };

                ListItem r = new ListItem
                {
                    Text = "Retirada",
                    Value = "Retirada"
                };

                drp.Items.Add(c);
                drp.Items.Add(r);

            }
            catch (Exception)
            {
                throw;
            }

        }

        /// <summary>
        /// Metodo para popular grid
        /// </summary>
        private void PopulaGrid()
        {
            try
            {
                // Consultar applies the drpPesquisa filter, while the grid's current PageIndex and
                // EditIndex decide which rows show and which one is in edit mode.
                grdResultado.DataSource = Consultar();
                grdResultado.DataBind();
                // The result panel is shown only when the bound page has at least one row; an
                // empty result hides it.
                divResultado.Visible = grdResultado.Rows.Count > 0 ? true : false;
            }
            catch (Exception)
            {
                throw ;
            }
        }

        /// <summary>
        /// Metodo para retornar um datatable para popular combo usuario
        /// </summary>
        /// <param name="_texto">Texto inicial do combo</param>
        /// <returns>Retorna um datatable</returns>
        public DataTable RetornaListaUsuario(string _texto)
        {
            try
            {
                DataTable dt = new DataTable();
                Classes.Cadastro objCadastro;
                objCadastro = new Classes.Cadastro()
                {
                    Connection = objConnection
                };

                // The placeholder row is built from the returned table's schema, so that table
                // must have NOME and IDUSUARIO columns.
                dt = objCadastro.TrazUsuario();
                DataRow novoItem = dt.NewRow();
                novoItem["NOME"] = _texto;
                novoItem["IDUSUARIO"] = 0;
                // Inserted at position 0 so it binds as the first item: with users A and B the
                // list becomes [texto/0, A, B].
                dt.Rows.InsertAt(novoItem, 0);
                return dt;
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// Metodo para trigger do grid para popular rodape do grid
        /// Pega a data do drop e passa o parametro para retornar o valor
        /// Alterar o label com o valor retornado
        /// </summary>
        protected void grdResultado_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            try
            {
                if (e.Row.RowType == DataControlRowType.Footer)
                {
                    Label lblValor = (Label)e.Row.FindControl("lblTotalGrid");
                    Classes.Cadastro cadastroTotal;

                    cadastroTotal = new Classes.Cadastro
                    {
                        Connection = objConnection
                    };

                    double valorTotal = cadastroTotal.ValorTotal(Convert.ToInt32(drpPesquisa.SelectedValue));
                    // With a total of 1234.5 and a culture that uses a dot, the format gives
                    // "1234.50" and the label shows "R$ 1234,50".
                    lblValor.Text = "R$ " + string.Format("{0:0.00}", valorTotal).Replace(".", ",");
                }

                if (e.Row.RowType == DataControlRowType.DataRow)
                {
                    DataRowView dr = (DataRowView)e.Row.DataItem;
                    Label lblValor = (Label)e.Row.FindControl("lblValor");
                    if (lblValor !=null)
                    {
                        // The raw VALOR is shown as stored, without the two-decimal formatting
                        // used in the footer.
                        lblValor.Text = ("R$ " + dr["VALOR"]);
                    }
                }

                // Only the row whose index equals EditIndex carries the edit template's controls,
                // so they are filled only here.
                if (e.Row.RowType == DataControlRowType.DataRow &&
                    e.Row.RowType == DataControlRowType.DataRow &&
                    grdResultado.EditIndex == e.Row.RowIndex)
                {
                    DataRowView rowView = (DataRowView)e.Row.DataItem;
                    
                    DropDownList drp = (DropDownList)e.Row.FindControl("drpNomeGrid");
                    PopulaComboUsuario(drp, "Selecione");
                    // Drops the "Selecione" placeholder so the edit row can only pick a real user.
                    drp.Items.RemoveAt(0);
                    // Setting SelectedValue to an IDUSUARIO missing from the list throws, so the
                    // record's user must still be among those TrazUsuario returns.
                    drp.SelectedValue = rowView["IDUSUARIO"].ToString();

                    DropDownList drpTipo = (DropDownList)e.Row.FindControl("drpTipoGrid");
                    // Setting SelectedValue to a value other than Entrada or Retirada throws.
                    PopulaComboTipo(drpTipo);
                    drpTipo.SelectedValue = rowView["TIPO"].ToString();

                    TextBox txtData = (TextBox)e.Row.FindControl("txtDataGrid");
                    txtData.Text = rowView["DATA"].ToString();

                    TextBox txtObs = (TextBox)e.Row.FindControl("txtObsGrid");
                    txtObs.Text = rowView["OBS"].ToString();

                    TextBox txtValor = (TextBox)e.Row.FindControl("txtValorGrid");
                    txtValor.Text = rowView["VALOR"].ToString();
                }
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// Metodo para editar o registro inserindo na primeira célula
        /// </summary>
        protected void grdResultado_RowEditing(object sender, GridViewEditEventArgs e)
        {
            // Rebinding with the new EditIndex makes RowDataBound fill that row's edit controls.
            grdResultado.EditIndex = e.NewEditIndex;
            PopulaGrid();
        }

        /// <summary>
        /// Metodo para cancelar a edição
        /// </summary>
        protected void grdResultado_RowCancelingEdit(object sender, GridViewCancelEditEventArgs e)
        {
            // -1 means no row is in edit mode.
            grdResultado.EditIndex = -1;
            PopulaGrid();
        }

        /// <summary>
        /// Metodo para deletar o registro do grid
        /// </summary>
        protected void grdResultado_RowDeleting(object sender, GridViewDeleteEventArgs e)
        {
            // The id comes from the row's bound field values keyed "IDCONTA"; a false result shows
            // a message, and the grid is rebound in either case.
            if (!Deletar(Convert.ToInt32(e.Values["IDCONTA"].ToString())))
            {
                lblResultado.Text = "Não foi possivel excluir o registro.";
                lblResultado.Visible = true;
            }
            PopulaGrid();
        }

        /// <summary>
        /// Metodo para alterar o registro
        /// </summary>
        protected void grdResultado_RowUpdating(object sender, GridViewUpdateEventArgs e)
        {
            try
            {
                // e.RowIndex indexes the grid's current rows, so the controls read here are the
                // edit template's, filled earlier by RowDataBound.
                GridViewRow row = grdResultado.Rows[e.RowIndex];
                Label lblIDConta = (Label)row.FindControl("lblIDConta");
                TextBox txtValor = (TextBox)row.FindControl("txtValorGrid");
                DropDownList drpIDUsuario = (DropDownList)row.FindControl("drpNomeGrid");
                TextBox txtData = (TextBox)row.FindControl("txtDataGrid");
                DropDownList drpTipo = (DropDownList)row.FindControl("drpTipoGrid");
                TextBox txtObs = (TextBox)row.FindControl("txtObsGrid");
                Classes.Cadastro objCadastro;

                objCadastro = new Classes.Cadastro
                {
                    data = txtData.Text,
                    idUsuario = Convert.ToInt32(drpIDUsuario.SelectedValue),
                    tipo = drpTipo.SelectedValue,
                    obs = txtObs.Text,
                    valor = txtValor.Text
                };

                // lblIDConta's text is parsed as the record id; Alterar reports its own exceptions
                // and returns false, which lands here.
                if (!Alterar(objCadastro, Convert.ToInt32(lblIDConta.Text)))
                {
                    lblResultado.Text = "Não foi possivel alterar o registro.";
                    lblResultado.Visible = true;
                }

                // Edit mode is left whether or not the update succeeded.
                grdResultado.EditIndex = -1;
                PopulaGrid();
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// Metodo para filtrar o grid pelo usuario da pesquisa
        /// </summary>
        protected void drpPesquisa_SelectedIndexChanged(object sender, EventArgs e)
        {
            try
            {
                Classes.Cadastro objCadastro;
                objCadastro = new Classes.Cadastro
                {
                    Connection = objConnection
                };

                // Same filter rule as Consultar, but the grid is bound here directly, so
                // divResultado's visibility is not recalculated and the grid's PageIndex and
                // EditIndex are kept.
                if (drpPesquisa.SelectedValue == "0")
                {
                    grdResultado.DataSource = objCadastro.ConsultaListaContas();
                    grdResultado.DataBind();
                }
                else
                {
                    grdResultado.DataSource = objCadastro.ConsultaListaContasUsuario(Convert.ToInt32(drpPesquisa.SelectedValue));
                    grdResultado.DataBind();
                }

                // Hides any message left over from an earlier insert, update or delete.
                lblResultado.Visible = false;
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// Metodo de trigger para mudanca de index da pagina
        /// </summary>
        protected void grdResultado_PageIndexChanging(object sender, GridViewPageEventArgs e)
        {
            // Paging needs a rebind because the grid's data source isn't kept across postbacks.
            grdResultado.PageIndex = e.NewPageIndex;
            PopulaGrid();
        }
    }
}
