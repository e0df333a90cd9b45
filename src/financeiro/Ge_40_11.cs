/*
 * Typed wrapper for a Crystal report embedded as a resource of the assembly; Ge_40_10 uses it to
 * print the cost-centre listing. ReportClass loads the layout through the resource-name overrides.
 * The remaining properties hand out the report's sections and parameter fields by position within
 * the loaded definition.
 */
namespace  financeiro {

    /// <summary>
    /// Takes no arguments; the layout comes from the embedded resource named by the overrides
    /// below, not from the caller.
    /// </summary>
    public class Ge_40_11 : CrystalDecisions.CrystalReports.Engine.ReportClass
    {
        public Ge_40_11()
        {
        }
        
        #region Overrides
            
        /// <summary>
        /// The setters of these overrides ignore their value, so the resource names and
        /// NewGenerator stay fixed whatever a caller assigns.
        /// </summary>
        public override string ResourceName
        {
            get
            {
                return "Ge_40_11.rpt";
            }
            set
            {
                // Do nothing
            }
        }
            
        public override bool NewGenerator
        {
            get
            {
                return true;
            }
            set
            {
                // Do nothing
            }
        }

        /// <summary>
        /// Full manifest name, made of the namespace plus the file name; it must match the embedded
        /// .rpt resource, or the report cannot be loaded.
        /// </summary>
        public override string FullResourceName
        {
            get
            {
                return "financeiro.Ge_40_11.rpt";
            }
            set
            {
                // Do nothing
            }
        }
        #endregion

        /// <summary>
        /// Browsable(false) hides these properties from the property grid, and Hidden keeps the
        /// designer from writing them into generated code.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section1
        {
            get
            {
                // Sections are returned by index in the report's own order, with the group header
                // at 2 and the group footer at 4; changing the layout's sections shifts what each
                // property returns.
                return this.ReportDefinition.Sections[0];
            }
        }

        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section2
        {
            get
            {
                return this.ReportDefinition.Sections[1];
            }
        }

        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section GroupHeaderSection1
        {
            get
            {
                return this.ReportDefinition.Sections[2];
            }
        }

        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section3
        {
            get
            {
                return this.ReportDefinition.Sections[3];
            }
        }

        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section GroupFooterSection1
        {
            get
            {
                return this.ReportDefinition.Sections[4];
            }
        }

        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section4
        {
            get
            {
                return this.ReportDefinition.Sections[5];
            }
        }

        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.CrystalReports.Engine.Section Section5
        {
            get
            {
                return this.ReportDefinition.Sections[6];
            }
        }

        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.Shared.IParameterField Parameter_usuario
        {
            // The parameter accessors depend on the parameter order stored in the .rpt file;
            // Ge_40_10 sets the same four parameters by name, so it does not rely on these
            // positions.
            get
            {
                return this.DataDefinition.ParameterFields[0];
            }
        }

        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.Shared.IParameterField Parameter_nome_empresa
        {
            get
            {
                return this.DataDefinition.ParameterFields[1];
            }
        }

        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.Shared.IParameterField Parameter_data_final
        {
            get
            {
                // Index 2 holds data_final and index 3 holds data_inicial, the reverse of the
                // order in which Ge_40_10 sets them.
                return this.DataDefinition.ParameterFields[2];
            }
        }

        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public CrystalDecisions.Shared.IParameterField Parameter_data_inicial
        {
            get
            {
                return this.DataDefinition.ParameterFields[3];
            }
        }
    }
}
