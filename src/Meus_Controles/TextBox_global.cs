// Meus_Controles.TextBox_global: a text box that takes Cor_padrao as its back colour and highlights itself
// while it has the focus.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Meus_Controles
{
    public class TextBox_global : TextBox
    {
        private Color corPadrao = Color.White;

        public Color Cor_padrao { get { return corPadrao; } set { corPadrao = value; BackColor = value; } }

        protected override void OnEnter(EventArgs e)
        {
            BackColor = Color.LightYellow;
            base.OnEnter(e);
        }

        protected override void OnLeave(EventArgs e)
        {
            BackColor = corPadrao;
            base.OnLeave(e);
        }
    }
}
