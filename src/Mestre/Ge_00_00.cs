// Mestre.Ge_00_00: the main window (MDI parent). It loads the company, the user and the program list
// (menus_itens), lists the programs and opens the chosen one by its program name: the screen's class of
// that name, found by reflection in the screens' assemblies beside Mestre.exe.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Mestre.classes;

namespace Mestre
{
    public class Ge_00_00 : Form
    {
        /// <summary>The open main window.</summary>
        public static Ge_00_00 mestre;

        /// <summary>The menus_itens rows: the programs this installation offers (column programa).</summary>
        public DataTable dt_menus_itens = new DataTable();

        public int TipoUsuario;
        public string nome_empresa = "";
        public ConfigUsuario configUsuario = new ConfigUsuario();

        public ListBox lista_programas;
        private readonly comandos_sql sql_ = new comandos_sql();

        /// <summary>The assemblies whose classes are the screens (financeiro.dll and the modules).</summary>
        public static readonly string[] AssembliesTelas = { "financeiro", "padrao", "nota", "compras", "financeiro2" };

        public class ConfigUsuario
        {
            /// <summary>The cashier (empresa_senhas.record_id) the user is linked to; 0 when none.</summary>
            public int idCaixa;
        }

        /// <summary>Holder of the file helpers the screens import with "using static".</summary>
        public static class ClasseArquivo
        {
        }

        public Ge_00_00()
        {
            mestre = this;
            Text = "Financeiro";
            IsMdiContainer = true;
            WindowState = FormWindowState.Maximized;
            Size = new Size(1024, 700);
            lista_programas = new ListBox { Dock = DockStyle.Left, Width = 260, Name = "lista_programas", IntegralHeight = false };
            lista_programas.DoubleClick += (s, e) => AbrirSelecionado();
            lista_programas.KeyDown += (s, e) => { if (e.KeyCode == Keys.Enter) AbrirSelecionado(); };
            Controls.Add(lista_programas);
            Load += Ge_00_00_Load;
        }

        private void Ge_00_00_Load(object sender, EventArgs e)
        {
            try
            {
                CarregaDados();
            }
            catch (Exception ex)
            {
                MessageBox.Show("Não foi possível ler o banco de dados.\n\n" + ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            lista_programas.DisplayMember = "descricao_lista";
            lista_programas.DataSource = dt_menus_itens;
        }

        /// <summary>Reads the company's name, the user's type and the menus_itens rows.</summary>
        public void CarregaDados()
        {
            int empresa = Properties.Settings.Default.SettingEmpresa;
            var p = new Dictionary<string, object> { { "empresa", empresa }, { "usuario", Properties.Settings.Default.SettingUsuario ?? "" } };
            DataTable dtEmpresa = sql_.RetornaDataSet("SELECT nome FROM diversos WHERE record_id = @empresa", p).Tables[0];
            if (dtEmpresa.Rows.Count > 0) nome_empresa = dtEmpresa.Rows[0]["nome"].ToString().Trim();
            DataTable dtUsuario = sql_.RetornaDataSet("SELECT tipo_usuario FROM empresa_senhas WHERE empresa_id = @empresa AND usuario = @usuario", p).Tables[0];
            if (dtUsuario.Rows.Count > 0 && dtUsuario.Rows[0]["tipo_usuario"] != DBNull.Value)
                TipoUsuario = Convert.ToInt32(dtUsuario.Rows[0]["tipo_usuario"]);
            dt_menus_itens = sql_.RetornaDataSet("SELECT * FROM menus_itens ORDER BY programa").Tables[0];
            dt_menus_itens.Columns.Add("descricao_lista", typeof(string),
                dt_menus_itens.Columns.Contains("descricao") ? "programa + ' - ' + descricao" : "programa");
        }

        private void AbrirSelecionado()
        {
            var linha = lista_programas.SelectedItem as DataRowView;
            if (linha != null) AbrirPrograma(linha["programa"].ToString());
        }

        /// <summary>Finds the screen class named after the program.</summary>
        public static Type TipoDoPrograma(string programa)
        {
            string pasta = AppDomain.CurrentDomain.BaseDirectory;
            foreach (string nome in AssembliesTelas)
            {
                Assembly asm = AppDomain.CurrentDomain.GetAssemblies().FirstOrDefault(a => a.GetName().Name == nome);
                if (asm == null)
                {
                    string arquivo = Path.Combine(pasta, nome + ".dll");
                    if (!File.Exists(arquivo)) continue;
                    asm = Assembly.LoadFrom(arquivo);
                }
                Type tipo = asm.GetTypes().FirstOrDefault(t => t.Name == programa && typeof(Form).IsAssignableFrom(t));
                if (tipo != null) return tipo;
            }
            return null;
        }

        /// <summary>Opens the screen of the program inside this window; an open one is brought to the front. A
        /// program that can't be opened from here is answered with a message.</summary>
        public Form AbrirPrograma(string programa)
        {
            if (dt_menus_itens.Select("programa = '" + programa.Replace("'", "''") + "'").Length == 0)
            {
                MessageBox.Show("Programa " + programa + " não está liberado.", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return null;
            }
            Form aberto = MdiChildren.FirstOrDefault(f => f.GetType().Name == programa);
            if (aberto != null)
            {
                aberto.Activate();
                return aberto;
            }
            Type tipo = TipoDoPrograma(programa);
            if (tipo == null)
            {
                MessageBox.Show("Programa " + programa + " não encontrado.", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return null;
            }
            if (tipo.GetConstructor(Type.EmptyTypes) == null)
            {
                MessageBox.Show("Programa " + programa + " é aberto por outra tela, que lhe passa os dados.", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return null;
            }
            Form form = null;
            try
            {
                form = (Form)Activator.CreateInstance(tipo);
                form.MdiParent = this;
                form.Show();
                return form;
            }
            catch (Exception ex)
            {
                if (ex is TargetInvocationException && ex.InnerException != null) ex = ex.InnerException;
                if (form != null) form.Dispose();
                MessageBox.Show("Não foi possível abrir o programa " + programa + ".\n\n" + ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return null;
            }
        }
    }
}
