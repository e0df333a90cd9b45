// Meus_Controles.PainelGradiente: a panel painted with a vertical gradient from CorInicio to CorFim.
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace Meus_Controles
{
    public class PainelGradiente : Panel
    {
        private Color corInicio = Color.White;
        private Color corFim = Color.SteelBlue;

        public PainelGradiente()
        {
            DoubleBuffered = true;
            ResizeRedraw = true;
        }

        public PainelGradiente(IContainer container) : this()
        {
            if (container != null) container.Add(this);
        }

        public Color CorInicio { get { return corInicio; } set { corInicio = value; Invalidate(); } }

        public Color CorFim { get { return corFim; } set { corFim = value; Invalidate(); } }

        protected override void OnPaintBackground(PaintEventArgs e)
        {
            if (Width <= 0 || Height <= 0) { base.OnPaintBackground(e); return; }
            using (var brush = new LinearGradientBrush(ClientRectangle, corInicio, corFim, LinearGradientMode.Vertical))
                e.Graphics.FillRectangle(brush, ClientRectangle);
            if (BackgroundImage != null)
                e.Graphics.DrawImage(BackgroundImage, ClientRectangle);
        }
    }
}
