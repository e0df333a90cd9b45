// Meus_Controles.combo_help: a combo box (comboBox_help) with a help picture beside it (pic_help).
using System.Drawing;
using System.Windows.Forms;

namespace Meus_Controles
{
    public class combo_help : UserControl
    {
        public ComboBox comboBox_help;
        public PictureBox pic_help;

        public combo_help()
        {
            comboBox_help = new ComboBox { Dock = DockStyle.Fill, Name = "comboBox_help" };
            pic_help = new PictureBox { Dock = DockStyle.Right, Width = 20, Name = "pic_help", Cursor = Cursors.Hand };
            Controls.Add(comboBox_help);
            Controls.Add(pic_help);
            Size = new Size(250, 21);
        }
    }
}
