// Meus_Controles.TextBox_help: a text box (textbox_help) with a help picture beside it (pic_help), the text
// counterpart of combo_help.
using System.Drawing;
using System.Windows.Forms;

namespace Meus_Controles
{
    public class TextBox_help : UserControl
    {
        public TextBox textbox_help;
        public PictureBox pic_help;

        public TextBox_help()
        {
            textbox_help = new TextBox { Dock = DockStyle.Fill, Name = "textbox_help" };
            pic_help = new PictureBox { Dock = DockStyle.Right, Width = 20, Name = "pic_help", Cursor = Cursors.Hand };
            Controls.Add(textbox_help);
            Controls.Add(pic_help);
            Size = new Size(150, 21);
        }
    }
}
