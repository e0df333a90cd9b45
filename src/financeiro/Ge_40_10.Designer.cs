using Meus_Controles;

namespace financeiro
{
    partial class Ge_40_10
    {
        /// <summary>
        /// Variável de designer necessária.
        /// </summary>
        private System.Windows.Forms.BindingSource centro_custo_mBindingSource;
        private System.ComponentModel.IContainer components = null;
        private CrystalDecisions.Windows.Forms.CrystalReportViewer report_centro;
        private dataset.dts1 dts1;
        private System.Windows.Forms.BindingSource empresa_senhasBindingSource;
        private dataset.dts3 dts3;
        private dataset.dts2 dts2;
        private System.Windows.Forms.BindingSource diversosBindingSource;
        private System.Windows.Forms.BindingSource centro_custoBindingSource;
        
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Código gerado pelo Windows Form Designer

        /// <summary>
        /// Método necessário para suporte ao Designer - não modifique 
        /// o conteúdo deste método com o editor de código.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.report_centro = new CrystalDecisions.Windows.Forms.CrystalReportViewer();
            this.centro_custo_mBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.dts1 = new dataset.dts1();
            this.empresa_senhasBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.dts3 = new dataset.dts3();
            this.diversosBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.dts2 = new dataset.dts2();
            this.centro_custoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.painelGradiente_Controles.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox_helpControles)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.centro_custo_mBindingSource)).BeginInit();
            this.dts1.BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.empresa_senhasBindingSource)).BeginInit();
            this.dts3.BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.diversosBindingSource)).BeginInit();
            this.dts2.BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.centro_custoBindingSource)).BeginInit();
            this.SuspendLayout();
            // 
            // report_centro
            // 
            this.report_centro.ActiveViewIndex = -1;
            this.report_centro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.report_centro.CachedPageNumberPerDoc = 10;
            this.report_centro.Cursor = System.Windows.Forms.Cursors.Default;
            this.report_centro.Dock = System.Windows.Forms.DockStyle.Fill;
            this.report_centro.Location = new System.Drawing.Point(0, 0);
            this.report_centro.Name = "report_centro";
            this.report_centro.SelectionFormula = "";
            this.report_centro.Size = new System.Drawing.Size(1328, 741);
            this.report_centro.TabIndex = 108;
            this.report_centro.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None;
            this.report_centro.ViewTimeSelectionFormula = "";
            // 
            // centro_custo_mBindingSource
            // 
            this.centro_custo_mBindingSource.DataMember = "centro_custo_m";
            this.centro_custo_mBindingSource.DataSource = this.dts1;
            // 
            // dts1
            // 
            this.dts1.DataSetName = "dts1";
            this.dts1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // empresa_senhasBindingSource
            // 
            this.empresa_senhasBindingSource.DataMember = "empresa_senhas";
            this.empresa_senhasBindingSource.DataSource = this.dts3;
            // 
            // dts3
            // 
            this.dts3.DataSetName = "dts3";
            this.dts3.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // diversosBindingSource
            // 
            this.diversosBindingSource.DataMember = "diversos";
            this.diversosBindingSource.DataSource = this.dts2;
            // 
            // dts2
            // 
            this.dts2.DataSetName = "dts2";
            this.dts2.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // centro_custoBindingSource
            // 
            this.centro_custoBindingSource.DataMember = "centro_custo";
            this.centro_custoBindingSource.DataSource = this.dts1;
            // 
            // Ge_40_10
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScroll = true;
            this.ClientSize = new System.Drawing.Size(1328, 741);
            this.Controls.Add(this.report_centro);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable;
            this.Name = "Ge_40_10";
            this.Text = "LISTAGEM CENTRO CUSTO";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Shown += new System.EventHandler(this.Ge_40_10_Shown);
            this.Controls.SetChildIndex(this.painelGradiente_Controles, 0);
            this.Controls.SetChildIndex(this.report_centro, 0);
            this.painelGradiente_Controles.ResumeLayout(false);
            this.painelGradiente_Controles.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox_helpControles)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.centro_custo_mBindingSource)).EndInit();
            this.dts1.EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.empresa_senhasBindingSource)).EndInit();
            this.dts3.EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.diversosBindingSource)).EndInit();
            this.dts2.EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.centro_custoBindingSource)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion
    }
}
