// Meus_Controles.Form_pai3: the base form of the small dialogs: a title panel (panel1) with label_Controles
// and an information picture (pic_info).
using System.Drawing;
using System.Windows.Forms;

namespace Meus_Controles
{
    /// <summary>
    /// Dialog base with a flat SteelBlue title bar and a white bold title, built in code like
    /// Form_pai2 but with no gradient.
    /// </summary>
    public class Form_pai3 : Form
    {
        public Panel panel1;
        public Label label_Controles;
        public PictureBox pic_info;

        public Form_pai3()
        {
            panel1 = new Panel();
            label_Controles = new Label();
            pic_info = new PictureBox();
            panel1.SuspendLayout();
            SuspendLayout();
            // The bar is docked to the top and is 45 pixels high.
            panel1.Dock = DockStyle.Top;
            panel1.Size = new Size(400, 45);
            panel1.BackColor = Color.SteelBlue;
            panel1.Name = "panel1";
            label_Controles.AutoSize = true;
            label_Controles.ForeColor = Color.White;
            label_Controles.Font = new Font(FontFamily.GenericSansSerif, 11F, FontStyle.Bold);
            label_Controles.Location = new Point(8, 12);
            label_Controles.Name = "label_Controles";
            pic_info.Size = new Size(24, 24);
            pic_info.Name = "pic_info";
            panel1.Controls.Add(label_Controles);
            Controls.Add(panel1);
            // pic_info is added to the form itself, not to the title panel, and gets no location
            // here.
            Controls.Add(pic_info);
            panel1.ResumeLayout(false);
            panel1.PerformLayout();
            ResumeLayout(false);
        }

        protected override void OnCreateControl()
        {
            // The same binding adjustments as Form_pai2, made before base.OnCreateControl.
            ListasDeDataSet.AjustaForm(this);
            base.OnCreateControl();
        }
    }
}
