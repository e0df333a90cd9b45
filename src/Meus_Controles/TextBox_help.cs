// Meus_Controles.TextBox_help: a text box (textbox_help) inside a user control, the text counterpart of
// combo_help.
using System.Drawing;
using System.Windows.Forms;

namespace Meus_Controles
{
    public class TextBox_help : UserControl
    {
        public TextBox textbox_help;

        public TextBox_help()
        {
            textbox_help = new TextBox { Dock = DockStyle.Fill, Name = "textbox_help" };
            Controls.Add(textbox_help);
            Size = new Size(150, 21);
        }
    }
}
