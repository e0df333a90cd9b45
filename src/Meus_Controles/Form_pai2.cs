// Meus_Controles.Form_pai2: the base form of the screens: a gradient title panel (painelGradiente_Controles)
// holding the title (label_Controles), a help picture and a check box, on a background that fades to Color2.
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace Meus_Controles
{
    /// <summary>
    /// Base form that builds its title panel in code. Derived screens reach the title, help picture
    /// and check box through the public fields.
    /// </summary>
    public class Form_pai2 : Form
    {
        /// <summary>
        /// These are public so derived forms and their designers can set the title and show the
        /// extras.
        /// </summary>
        public PainelGradiente painelGradiente_Controles;
        public Label label_Controles;
        public CheckBox checkBox_controles;
        public PictureBox pictureBox_helpControles;
        /// <summary>
        /// End colour of the background gradient; BackColor is its start colour.
        /// </summary>
        private Color color2 = Color.White;

        public Form_pai2()
        {
            painelGradiente_Controles = new PainelGradiente();
            label_Controles = new Label();
            checkBox_controles = new CheckBox();
            pictureBox_helpControles = new PictureBox();
            // Layout is suspended while the children are configured and added, then resumed once,
            // so there is no layout pass per property.
            painelGradiente_Controles.SuspendLayout();
            SuspendLayout();
            // Docked to the top, 38 pixels high; docking overrides the 400 width.
            painelGradiente_Controles.Dock = DockStyle.Top;
            painelGradiente_Controles.Size = new Size(400, 38);
            painelGradiente_Controles.Name = "painelGradiente_Controles";
            label_Controles.AutoSize = true;
            label_Controles.BackColor = Color.Transparent;
            label_Controles.Font = new Font(FontFamily.GenericSansSerif, 11F, FontStyle.Bold);
            label_Controles.Location = new Point(8, 9);
            label_Controles.Name = "label_Controles";
            checkBox_controles.BackColor = Color.Transparent;
            checkBox_controles.Name = "checkBox_controles";
            // The check box and help picture start hidden, and a screen shows them when it uses
            // them.
            checkBox_controles.Visible = false;
            pictureBox_helpControles.BackColor = Color.Transparent;
            pictureBox_helpControles.Size = new Size(32, 32);
            pictureBox_helpControles.Name = "pictureBox_helpControles";
            pictureBox_helpControles.Visible = false;
            painelGradiente_Controles.Controls.Add(label_Controles);
            painelGradiente_Controles.Controls.Add(checkBox_controles);
            painelGradiente_Controles.Controls.Add(pictureBox_helpControles);
            Controls.Add(painelGradiente_Controles);
            painelGradiente_Controles.ResumeLayout(false);
            painelGradiente_Controles.PerformLayout();
            ResumeLayout(false);
        }

        protected override void OnCreateControl()
        {
            // The binding adjustments run on this form's BindingSource fields and controls before
            // base.OnCreateControl continues.
            ListasDeDataSet.AjustaForm(this);
            base.OnCreateControl();
        }

        /// <summary>
        /// Setting Color2 repaints the form with the new fade.
        /// </summary>
        public Color Color2 { get { return color2; } set { color2 = value; Invalidate(); } }

        protected override void OnPaintBackground(PaintEventArgs e)
        {
            // An empty client area falls back to the plain background, because the gradient brush
            // needs a non-empty rectangle.
            if (ClientRectangle.Width <= 0 || ClientRectangle.Height <= 0) { base.OnPaintBackground(e); return; }
            // base.OnPaintBackground is not called here, so the vertical fade from BackColor to
            // Color2 is the whole background.
            using (var brush = new LinearGradientBrush(ClientRectangle, BackColor, color2, LinearGradientMode.Vertical))
                e.Graphics.FillRectangle(brush, ClientRectangle);
        }
    }
}
