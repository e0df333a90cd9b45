// padrao.Ge_04_00: the registration of a holder (client, supplier, seller…): diversos with its address
// (diversos_enderecos), e-mail and phone (diversos_contatos) and its link to the company (empresa_clientes).
// Typing a CNPJ/CPF loads the holder when it exists; saving inserts or updates it. Other screens open it
// filled in (externo) and switch parts of it on or off.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using Mestre.classes;
using Npgsql;

namespace padrao
{
    /// <summary>
    /// Edits one holder of the diversos table together with its main address, its e-mail and phone
    /// contacts and its link to the current company. A holder comes on screen through Carrega,
    /// which is reached from the CNPJ/CPF Validating handler, from the Localizar dialog or from a
    /// calling screen, and which sets record_id. Salvar then reads record_id and the controls
    /// through Comando, and record_id decides whether it inserts or updates. Everything Salvar
    /// writes goes into one transaction that is committed only at its end. A calling screen can set
    /// externo so that a successful save closes the form, and can lock parts of the form with
    /// AtivaDesativaTudo.
    /// </summary>
    public class Ge_04_00 : Meus_Controles.Form_pai2
    {
        /// <summary>True when another screen opened this one to register a holder it needs.</summary>
        public bool externo = false;
        /// <summary>
        /// Read once, when the form is built, so a change to the company setting after that does
        /// not reach a screen that is already open.
        /// </summary>
        public int Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;
        /// <summary>record_id in diversos of the holder on screen; 0 for a new one.</summary>
        public int record_id = 0;

        public ToolStrip toolStrip1;
        public ToolStripButton tbrSalvarDados;
        public ToolStripButton btnLocalizar;
        public ToolStripButton btnInserirImagem;
        public ToolStripButton btnExcluirImagem;
        public ToolStripButton btnPedidos;
        public ToolStripButton btnTOP10;
        public ToolStripButton btnFichaFinanceira;
        public ToolStripButton btnContratos;
        public TextBox txtCgcCic;
        public TextBox txtNome;
        public TextBox txtRazao;
        public ComboBox cbVinculo;
        public TextBox txtEndereco;
        public TextBox txtNumero;
        public TextBox txtBairro;
        public TextBox txtCep;
        public ComboBox cbEstado;
        public ComboBox cbCidade;
        public TextBox txtEmail;
        public TextBox txtFone;
        /// <summary>
        /// Used by the load, validation and loading queries. Salvar opens its own connection
        /// instead, so that all its commands can share one transaction.
        /// </summary>
        private readonly comandos_sql sql_ = new comandos_sql();

        public Ge_04_00()
        {
            InitializeComponent();
            Load += Ge_04_00_Load;
        }

        private void Ge_04_00_Load(object sender, EventArgs e)
        {
            // Saves cbEstado's text and restores it after binding, because setting DataSource
            // selects the first state and would overwrite a state that was loaded or typed before
            // the form was shown.
            try
            {
                var estados = sql_.RetornaDataSet("SELECT record_id, uf FROM estados ORDER BY uf").Tables[0];
                string texto = cbEstado.Text;
                cbEstado.DisplayMember = "uf";
                cbEstado.ValueMember = "record_id";
                cbEstado.DataSource = estados;
                cbEstado.Text = texto;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Fires only when the user picks a state. When Carrega sets cbEstado.Text in code, the
        /// city list is not reloaded, and the loaded city is placed in cbCidade only as text.
        /// </summary>
        private void cbEstado_SelectionChangeCommitted(object sender, EventArgs e)
        {
            // With nothing selected (for example, a typed state that is not in the list), the city
            // list stays as it was.
            if (cbEstado.SelectedValue == null) return;
            // Cities are filtered by estados.record_id, which is the combo's ValueMember.
            cbCidade.DataSource = sql_.RetornaDataSet("SELECT nome_cidade FROM cidades WHERE estado_id = @estado ORDER BY nome_cidade",
                new Dictionary<string, object> { { "estado", Convert.ToInt32(cbEstado.SelectedValue) } }).Tables[0];
            cbCidade.DisplayMember = "nome_cidade";
        }

        /// <summary>Switches the parts of the screen on or off: identification, name, link, address, city,
        /// contacts, saving and the consultation buttons.</summary>
        public void AtivaDesativaTudo(bool identificacao, bool nome, bool vinculo, bool endereco, bool cidade, bool contatos, bool salvar, bool consultas)
        {
            // Only sets Enabled, so it neither clears nor loads any data. The nome flag also
            // covers the razão field, endereco covers the number, district and CEP fields, and
            // consultas also covers the image buttons.
            txtCgcCic.Enabled = identificacao;
            txtNome.Enabled = nome;
            txtRazao.Enabled = nome;
            cbVinculo.Enabled = vinculo;
            txtEndereco.Enabled = endereco;
            txtNumero.Enabled = endereco;
            txtBairro.Enabled = endereco;
            txtCep.Enabled = endereco;
            cbEstado.Enabled = cidade;
            cbCidade.Enabled = cidade;
            txtEmail.Enabled = contatos;
            txtFone.Enabled = contatos;
            tbrSalvarDados.Enabled = salvar;
            btnLocalizar.Enabled = consultas;
            btnPedidos.Enabled = consultas;
            btnTOP10.Enabled = consultas;
            btnFichaFinanceira.Enabled = consultas;
            btnContratos.Enabled = consultas;
            btnInserirImagem.Enabled = consultas;
            btnExcluirImagem.Enabled = consultas;
        }

        /// <summary>Loads the holder whose CNPJ/CPF was typed, when it is registered; otherwise the screen
        /// stays ready for a new one with that document.</summary>
        public void txtCgcCic_Validating(object sender, CancelEventArgs e)
        {
            // A blank document leaves record_id and every field unchanged.
            string doc = txtCgcCic.Text.Trim();
            if (doc == "") return;
            // cgc_cic must equal the trimmed text exactly. When several holders share the
            // document, ORDER BY record_id makes the lowest id load. The LEFT JOIN keeps holders
            // that are not yet linked to this company.
            DataTable dt = sql_.RetornaDataSet(
                "SELECT d.record_id, d.nome, d.razao, d.cgc_cic, ec.tipo_cadastro FROM diversos d " +
                "LEFT JOIN empresa_clientes ec ON ec.cliente_id = d.record_id AND ec.empresa_id = @empresa " +
                "WHERE d.cgc_cic = @doc ORDER BY d.record_id",
                new Dictionary<string, object> { { "empresa", Empresa }, { "doc", doc } }).Tables[0];
            // For an unknown document, record_id 0 makes the next Salvar insert a new holder. The
            // fields already on screen are not cleared, and they are what Salvar writes.
            if (dt.Rows.Count == 0)
            {
                record_id = 0;
                return;
            }
            Carrega(Convert.ToInt32(dt.Rows[0]["record_id"]));
        }

        /// <summary>Shows the holder with this diversos record_id.</summary>
        public void Carrega(int id)
        {
            // One dictionary serves all three queries; the last two use only id.
            var p = new Dictionary<string, object> { { "empresa", Empresa }, { "id", id } };
            DataTable d = sql_.RetornaDataSet(
                "SELECT d.record_id, d.nome, d.razao, d.cgc_cic, ec.tipo_cadastro FROM diversos d " +
                "LEFT JOIN empresa_clientes ec ON ec.cliente_id = d.record_id AND ec.empresa_id = @empresa WHERE d.record_id = @id", p).Tables[0];
            // An id that is not found changes nothing, not even record_id.
            if (d.Rows.Count == 0) return;
            record_id = id;
            txtCgcCic.Text = d.Rows[0]["cgc_cic"].ToString().Trim();
            txtNome.Text = d.Rows[0]["nome"].ToString().Trim();
            txtRazao.Text = d.Rows[0]["razao"].ToString().Trim();
            // A holder with no link to this company leaves cbVinculo on its current choice, and
            // Salvar then writes that choice as the link.
            if (d.Rows[0]["tipo_cadastro"] != DBNull.Value) cbVinculo.SelectedValue = Convert.ToInt32(d.Rows[0]["tipo_cadastro"]);
            // Only the tipo_endereco 1 row is read. It is matched with empresa_id equal to the
            // holder's id, which is the same key Salvar writes.
            DataTable end = sql_.RetornaDataSet(
                "SELECT endereco, numero_imovel, bairro, cep, cidade, estado FROM diversos_enderecos WHERE empresa_id = @id AND tipo_endereco = 1", p).Tables[0];
            if (end.Rows.Count > 0)
            {
                txtEndereco.Text = end.Rows[0]["endereco"].ToString().Trim();
                txtNumero.Text = end.Rows[0]["numero_imovel"].ToString().Trim();
                txtBairro.Text = end.Rows[0]["bairro"].ToString().Trim();
                txtCep.Text = end.Rows[0]["cep"].ToString().Trim();
                cbEstado.Text = end.Rows[0]["estado"].ToString().Trim();
                cbCidade.Text = end.Rows[0]["cidade"].ToString().Trim();
            }
            // Rows come in record_id order, so if there are several e-mails (tipo 3) or phones
            // (tipo 1), the last one wins. Other types are ignored, and a field with no matching
            // contact keeps its previous text.
            DataTable con = sql_.RetornaDataSet("SELECT tipo, descricao FROM diversos_contatos WHERE empresa_id = @id ORDER BY record_id", p).Tables[0];
            foreach (DataRow r in con.Rows)
            {
                if (Convert.ToInt32(r["tipo"]) == 3) txtEmail.Text = r["descricao"].ToString().Trim();
                else if (Convert.ToInt32(r["tipo"]) == 1) txtFone.Text = r["descricao"].ToString().Trim();
            }
        }

        private void tbrSalvarDados_Click(object sender, EventArgs e)
        {
            // Both fields are checked trimmed, matching the trimmed values that Comando sends.
            if (txtCgcCic.Text.Trim() == "" || txtNome.Text.Trim() == "")
            {
                MessageBox.Show("Preencha o CNPJ/CPF e o nome!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                return;
            }
            try
            {
                Salvar();
                MessageBox.Show("Cadastro salvo com sucesso!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                // Closes only when a calling screen opened the form. Otherwise the form stays open
                // with record_id now set, so a second save updates the same holder.
                if (externo) Close();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>Writes the holder in one transaction: diversos, its main address, its e-mail (contact type
        /// 3) and phone (type 1), and its link to the company.</summary>
        public void Salvar()
        {
            // If any command throws, the transaction is disposed without Commit and everything
            // rolls back. The exception then reaches tbrSalvarDados_Click, which shows it.
            using (NpgsqlConnection con = comandos_sql.AbreConexao())
            using (NpgsqlTransaction tr = con.BeginTransaction())
            {
                // When no link is chosen, the default is 1, which is Cliente in cbVinculo's list.
                int vinculo = cbVinculo.SelectedValue == null ? 1 : Convert.ToInt32(cbVinculo.SelectedValue);
                if (record_id == 0)
                {
                    // Comando reads record_id each time it is called, so this assignment must come
                    // first. This insert runs with id 0, which its SQL does not use, and every
                    // later command gets the returned id.
                    record_id = Convert.ToInt32(Comando(con, tr, "INSERT INTO diversos (nome, razao, cgc_cic) VALUES (@nome, @razao, @doc) RETURNING record_id").ExecuteScalar());
                    Comando(con, tr, "INSERT INTO diversos_enderecos (empresa_id, tipo_endereco, endereco, numero_imovel, bairro, cep, cidade, estado) " +
                                     "VALUES (@id, 1, @endereco, @numero, @bairro, @cep, @cidade, @estado)").ExecuteNonQuery();
                }
                else
                {
                    Comando(con, tr, "UPDATE diversos SET nome = @nome, razao = @razao, cgc_cic = @doc WHERE record_id = @id").ExecuteNonQuery();
                    // If no main address row exists yet, the update affects 0 rows and a new row
                    // is inserted instead.
                    if (Comando(con, tr, "UPDATE diversos_enderecos SET endereco = @endereco, numero_imovel = @numero, bairro = @bairro, cep = @cep, " +
                                         "cidade = @cidade, estado = @estado WHERE empresa_id = @id AND tipo_endereco = 1").ExecuteNonQuery() == 0)
                        Comando(con, tr, "INSERT INTO diversos_enderecos (empresa_id, tipo_endereco, endereco, numero_imovel, bairro, cep, cidade, estado) " +
                                         "VALUES (@id, 1, @endereco, @numero, @bairro, @cep, @cidade, @estado)").ExecuteNonQuery();
                    // Removes e-mail and phone before the inserts below, so a blank field deletes
                    // that contact and a filled field replaces it. A new holder has no contacts to
                    // remove.
                    Comando(con, tr, "DELETE FROM diversos_contatos WHERE empresa_id = @id AND tipo IN (1, 3)").ExecuteNonQuery();
                }
                if (txtEmail.Text.Trim() != "")
                    Comando(con, tr, "INSERT INTO diversos_contatos (empresa_id, tipo, descricao) VALUES (@id, 3, @email)").ExecuteNonQuery();
                if (txtFone.Text.Trim() != "")
                    Comando(con, tr, "INSERT INTO diversos_contatos (empresa_id, tipo, descricao) VALUES (@id, 1, @fone)").ExecuteNonQuery();
                // The link is updated first. Only when no row exists for this company and holder
                // is one inserted, as active (situacao_cliente 1) from today.
                NpgsqlCommand vc = Comando(con, tr, "UPDATE empresa_clientes SET tipo_cadastro = @vinculo WHERE empresa_id = @empresa AND cliente_id = @id");
                // vinculo is added here because Comando does not supply it.
                vc.Parameters.AddWithValue("vinculo", vinculo);
                if (vc.ExecuteNonQuery() == 0)
                {
                    NpgsqlCommand ic = Comando(con, tr, "INSERT INTO empresa_clientes (empresa_id, cliente_id, tipo_cadastro, situacao_cliente, data_implantacao) " +
                                                        "VALUES (@empresa, @id, @vinculo, 1, CURRENT_DATE)");
                    ic.Parameters.AddWithValue("vinculo", vinculo);
                    ic.ExecuteNonQuery();
                }
                tr.Commit();
            }
        }

        /// <summary>
        /// Binds every parameter that any statement here uses, taking the values from the controls
        /// and from record_id at call time; each statement ignores the parameters it does not name.
        /// An empty razão is sent as the name instead.
        /// </summary>
        private NpgsqlCommand Comando(NpgsqlConnection con, NpgsqlTransaction tr, string sql)
        {
            var cmd = new NpgsqlCommand(sql, con, tr);
            cmd.Parameters.AddWithValue("id", record_id);
            cmd.Parameters.AddWithValue("empresa", Empresa);
            cmd.Parameters.AddWithValue("nome", txtNome.Text.Trim());
            cmd.Parameters.AddWithValue("razao", txtRazao.Text.Trim() == "" ? txtNome.Text.Trim() : txtRazao.Text.Trim());
            cmd.Parameters.AddWithValue("doc", txtCgcCic.Text.Trim());
            cmd.Parameters.AddWithValue("endereco", txtEndereco.Text.Trim());
            cmd.Parameters.AddWithValue("numero", txtNumero.Text.Trim());
            cmd.Parameters.AddWithValue("bairro", txtBairro.Text.Trim());
            cmd.Parameters.AddWithValue("cep", txtCep.Text.Trim());
            cmd.Parameters.AddWithValue("cidade", cbCidade.Text.Trim());
            cmd.Parameters.AddWithValue("estado", cbEstado.Text.Trim());
            cmd.Parameters.AddWithValue("email", txtEmail.Text.Trim());
            cmd.Parameters.AddWithValue("fone", txtFone.Text.Trim());
            return cmd;
        }

        private void btnLocalizar_Click(object sender, EventArgs e)
        {
            // Passes this form's Name as the asking program. drRetorno stays null when the dialog
            // is cancelled, and then nothing is loaded.
            using (var f = new Ge_63_00(Name))
            {
                f.ShowDialog();
                if (f.drRetorno != null) Carrega(Convert.ToInt32(f.drRetorno["record_id"]));
            }
        }

        /// <summary>
        /// Places the label at (x, y+3) and the text box at (x+90, y), and returns the box.
        /// </summary>
        private TextBox Campo(string nome, string rotulo, int x, int y, int largura)
        {
            Controls.Add(new Label { Text = rotulo, AutoSize = true, Location = new Point(x, y + 3) });
            var t = new TextBox { Name = nome, Location = new Point(x + 90, y), Width = largura };
            Controls.Add(t);
            return t;
        }

        /// <summary>
        /// Builds the screen in code. The vínculo codes 1, 2, 4 and 10 are the values that Carrega
        /// and Salvar exchange with tipo_cadastro. cbEstado and cbCidade accept free text, so
        /// Salvar can write a state or city that is not in their lists. Only save, search, the
        /// document's Validating and the state choice are wired here, and the other toolbar buttons
        /// start disabled.
        /// </summary>
        private void InitializeComponent()
        {
            label_Controles.Text = "Cadastro de Titulares";
            toolStrip1 = new ToolStrip { Dock = DockStyle.Top };
            tbrSalvarDados = new ToolStripButton("Salvar") { Name = "tbrSalvarDados" };
            btnLocalizar = new ToolStripButton("Localizar") { Name = "btnLocalizar" };
            btnInserirImagem = new ToolStripButton("Inserir Imagem") { Name = "btnInserirImagem", Enabled = false };
            btnExcluirImagem = new ToolStripButton("Excluir Imagem") { Name = "btnExcluirImagem", Enabled = false };
            btnPedidos = new ToolStripButton("Pedidos") { Name = "btnPedidos", Enabled = false };
            btnTOP10 = new ToolStripButton("TOP 10") { Name = "btnTOP10", Enabled = false };
            btnFichaFinanceira = new ToolStripButton("Ficha Financeira") { Name = "btnFichaFinanceira", Enabled = false };
            btnContratos = new ToolStripButton("Contratos") { Name = "btnContratos", Enabled = false };
            toolStrip1.Items.AddRange(new ToolStripItem[] { tbrSalvarDados, btnLocalizar, btnInserirImagem, btnExcluirImagem, btnPedidos, btnTOP10, btnFichaFinanceira, btnContratos });
            tbrSalvarDados.Click += tbrSalvarDados_Click;
            btnLocalizar.Click += btnLocalizar_Click;
            Controls.Add(toolStrip1);
            toolStrip1.BringToFront();
            painelGradiente_Controles.SendToBack();

            txtCgcCic = Campo("txtCgcCic", "CNPJ/CPF:", 12, 80, 160);
            txtCgcCic.Validating += txtCgcCic_Validating;
            Controls.Add(new Label { Text = "Vínculo:", AutoSize = true, Location = new Point(290, 83) });
            cbVinculo = new ComboBox { Name = "cbVinculo", Location = new Point(350, 80), Width = 180, DropDownStyle = ComboBoxStyle.DropDownList };
            var vinculos = new DataTable();
            vinculos.Columns.Add("item", typeof(int));
            vinculos.Columns.Add("descricao", typeof(string));
            vinculos.Rows.Add(1, "Cliente");
            vinculos.Rows.Add(2, "Fornecedor");
            vinculos.Rows.Add(4, "Vendedor");
            vinculos.Rows.Add(10, "Operadora de Cartão");
            cbVinculo.DisplayMember = "descricao";
            cbVinculo.ValueMember = "item";
            cbVinculo.DataSource = vinculos;
            Controls.Add(cbVinculo);
            txtNome = Campo("txtNome", "Nome:", 12, 110, 420);
            txtRazao = Campo("txtRazao", "Razão Social:", 12, 140, 420);
            txtEndereco = Campo("txtEndereco", "Endereço:", 12, 170, 300);
            txtNumero = Campo("txtNumero", "Número:", 410, 170, 60);
            txtBairro = Campo("txtBairro", "Bairro:", 12, 200, 200);
            txtCep = Campo("txtCep", "CEP:", 310, 200, 100);
            Controls.Add(new Label { Text = "Estado:", AutoSize = true, Location = new Point(12, 233) });
            cbEstado = new ComboBox { Name = "cbEstado", Location = new Point(102, 230), Width = 60 };
            cbEstado.SelectionChangeCommitted += cbEstado_SelectionChangeCommitted;
            Controls.Add(cbEstado);
            Controls.Add(new Label { Text = "Cidade:", AutoSize = true, Location = new Point(180, 233) });
            cbCidade = new ComboBox { Name = "cbCidade", Location = new Point(240, 230), Width = 250 };
            Controls.Add(cbCidade);
            txtEmail = Campo("txtEmail", "E-mail:", 12, 260, 300);
            txtFone = Campo("txtFone", "Telefone:", 12, 290, 160);
            Name = "Ge_04_00";
            Text = "Cadastro de Titulares";
            ClientSize = new Size(600, 330);
        }
    }
}
