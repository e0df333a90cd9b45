// financeiro.Ge_40_00: the cost-centre screen whose open instance (Centrocusto) Ge_40_10 reads for its
// listing: the company's centres and their movements in the period (dts1), the planned values of the period
// (dtPrevisto), the centres that have movements (auxiliares_centro) and the options. In its plainest form it
// only loads these for the chosen period and opens Ge_40_10.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Mestre.classes;

namespace financeiro
{
    public class Ge_40_00 : Meus_Controles.Form_pai2
    {
        /// <summary>The open instance, set when the screen is created.</summary>
        public static Ge_40_00 Centrocusto;

        /// <summary>
        /// The company is read from the settings once, when the screen is created.
        /// </summary>
        public int Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;
        public dataset.dts1 dts1 = new dataset.dts1();
        /// <summary>
        /// Carregar replaces this table on each call instead of merging into it.
        /// </summary>
        public DataTable dtPrevisto = new DataTable();
        /// <summary>
        /// This holds the distinct auxiliar values found in the loaded movements.
        /// </summary>
        public List<long> auxiliares_centro = new List<long>();
        public DateTimePicker dtInicio;
        public DateTimePicker dtFim;
        public CheckBox ckExibirLancamentos;
        public CheckBox ckMostrarTitular;
        public CheckBox ckMostrarTitulos;
        public Button btnRelatorio;

        public Ge_40_00()
        {
            InitializeComponent();
            // The static field is set after the controls exist, so a reader of Centrocusto finds
            // the pickers and check boxes in place.
            Centrocusto = this;
        }

        /// <summary>Loads the centres, the period's movements (tipo 2 credit, 3 debit, 8, 9) and its planned
        /// values (tipo 4, 5).</summary>
        public void Carregar()
        {
            // The dates go in without their time part, and BETWEEN includes both ends.
            var p = new Dictionary<string, object> { { "empresa", Empresa }, { "inicio", dtInicio.Value.Date }, { "fim", dtFim.Value.Date } };
            var sql = new comandos_sql();
            // Both tables are cleared first so that rows from an earlier period do not stay after
            // the Merge. Merge with MissingSchemaAction.Add adds any query column the typed table
            // lacks.
            dts1.centro_custo.Clear();
            dts1.centro_custo_m.Clear();
            ((DataTable)dts1.centro_custo).Merge(sql.RetornaDataSet(
                "SELECT * FROM centro_custo WHERE empresa_id = @empresa ORDER BY grupo, record_id", p).Tables[0], true, MissingSchemaAction.Add);
            ((DataTable)dts1.centro_custo_m).Merge(sql.RetornaDataSet(
                "SELECT * FROM centro_custo_m WHERE empresa_id = @empresa AND tipo IN (2, 3, 8, 9) AND data BETWEEN @inicio AND @fim", p).Tables[0], true, MissingSchemaAction.Add);
            dtPrevisto = sql.RetornaDataSet(
                "SELECT auxiliar, tipo, valor FROM centro_custo_m WHERE empresa_id = @empresa AND tipo IN (4, 5) AND data BETWEEN @inicio AND @fim", p).Tables[0];
            // Convert.ToInt64 requires every loaded movement to have a non-null auxiliar.
            auxiliares_centro = dts1.centro_custo_m.AsEnumerable().Select(r => Convert.ToInt64(r["auxiliar"])).Distinct().ToList();
        }

        private void btnRelatorio_Click(object sender, EventArgs e)
        {
            // The data is reloaded on every click, so a changed period takes effect.
            Carregar();
            // All is true on an empty table, so the message also appears when no centre is loaded,
            // not only when every centre has auxiliar 0.
            if (dts1.centro_custo.AsEnumerable().All(r => Convert.ToInt64(r["auxiliar"]) == 0))
            {
                MessageBox.Show("Nenhum centro de custo cadastrado!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                return;
            }
            // This is set again so that Ge_40_10 reads this instance, even if another Ge_40_00 was
            // created since.
            Centrocusto = this;
            // The dialog is modal and is disposed once it closes.
            using (var f = new Ge_40_10())
                f.ShowDialog(this);
        }

        /// <summary>
        /// dtInicio starts on the first day of the current month, and dtFim keeps the picker's
        /// default of the current date.
        /// </summary>
        private void InitializeComponent()
        {
            label_Controles.Text = "Centro de Custo";
            var lbl = new Label { Text = "Período:", AutoSize = true, Location = new Point(12, 60) };
            dtInicio = new DateTimePicker { Name = "dtInicio", Format = DateTimePickerFormat.Short, Location = new Point(80, 56), Width = 110, Value = new DateTime(DateTime.Today.Year, DateTime.Today.Month, 1) };
            dtFim = new DateTimePicker { Name = "dtFim", Format = DateTimePickerFormat.Short, Location = new Point(200, 56), Width = 110 };
            ckExibirLancamentos = new CheckBox { Name = "ckExibirLancamentos", Text = "Exibir lançamentos", AutoSize = true, Location = new Point(12, 90) };
            ckMostrarTitular = new CheckBox { Name = "ckMostrarTitular", Text = "Mostrar titular", AutoSize = true, Location = new Point(12, 115) };
            ckMostrarTitulos = new CheckBox { Name = "ckMostrarTitulos", Text = "Mostrar títulos", AutoSize = true, Location = new Point(12, 140) };
            btnRelatorio = new Button { Name = "btnRelatorio", Text = "Relatório", Location = new Point(12, 172), Width = 100 };
            btnRelatorio.Click += btnRelatorio_Click;
            Controls.AddRange(new Control[] { lbl, dtInicio, dtFim, ckExibirLancamentos, ckMostrarTitular, ckMostrarTitulos, btnRelatorio });
            Name = "Ge_40_00";
            Text = "Centro de Custo";
            ClientSize = new Size(340, 210);
        }
    }
}
