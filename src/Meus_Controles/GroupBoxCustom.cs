// Meus_Controles.GroupBoxCustom: a group box drawn by hand: rounded corners, border, optional shadow, a
// background fading from BackgroundColor to BackgroundGradientColor and a title with an optional image.
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace Meus_Controles
{
    /// <summary>
    /// Paints the whole box in OnPaint without calling the base, so the standard frame and caption
    /// are not drawn.
    /// </summary>
    public class GroupBoxCustom : GroupBox
    {
        /// <summary>
        /// Apart from None, the values match LinearGradientMode's (Horizontal 0, Vertical 1,
        /// ForwardDiagonal 2, BackwardDiagonal 3), which lets OnPaint cast between them.
        /// </summary>
        public enum GroupBoxGradientMode { None = 4, BackwardDiagonal = 3, ForwardDiagonal = 2, Horizontal = 0, Vertical = 1 }

        public GroupBoxCustom()
        {
            DoubleBuffered = true;
            // ResizeRedraw repaints the whole box on every resize, because its shape depends on
            // the size.
            ResizeRedraw = true;
            BackgroundColor = Color.White;
            BackgroundGradientColor = Color.White;
            BackgroundGradientMode = GroupBoxGradientMode.None;
            BorderColor = Color.Black;
            BorderThickness = 1F;
            CustomGroupBoxColor = Color.White;
            ShadowColor = Color.DarkGray;
            ShadowThickness = 3;
            RoundCorners = 10;
            // By default there is a flat white fill, a black 1-pixel border and 10-pixel corners.
            // The shadow is off until ShadowControl is set.
            PaintGroupBox = false;
        }

        public Color BackgroundColor { get; set; }
        public Color BackgroundGradientColor { get; set; }
        public GroupBoxGradientMode BackgroundGradientMode { get; set; }
        public Color BorderColor { get; set; }
        public float BorderThickness { get; set; }
        public Color CustomGroupBoxColor { get; set; }
        public Image GroupImage { get; set; }
        /// <summary>
        /// GroupTitle just reads and writes Text.
        /// </summary>
        public string GroupTitle { get { return Text; } set { Text = value; } }
        public bool PaintGroupBox { get; set; }
        public int RoundCorners { get; set; }
        public Color ShadowColor { get; set; }
        public bool ShadowControl { get; set; }
        public int ShadowThickness { get; set; }

        protected override void OnPaint(PaintEventArgs e)
        {
            int sombra = ShadowControl ? ShadowThickness : 0;
            // The box starts half a font height down so the title sits across its top edge. It
            // shrinks by the shadow width plus 1. For example, 200×100 with font height 14 and
            // shadow 3 gives (0, 7, 196, 89).
            var caixa = new Rectangle(0, Font.Height / 2, Width - 1 - sombra, Height - 1 - Font.Height / 2 - sombra);
            // When the box would be empty, nothing at all is painted.
            if (caixa.Width <= 0 || caixa.Height <= 0) return;
            var g = e.Graphics;
            g.SmoothingMode = SmoothingMode.AntiAlias;
            // The shadow is the same rounded shape shifted down and right by sombra, and it is
            // filled first so the box covers all but its edge.
            if (sombra > 0)
                using (var p = painel_com_bordas.Caminho(new Rectangle(caixa.X + sombra, caixa.Y + sombra, caixa.Width, caixa.Height), RoundCorners))
                using (var b = new SolidBrush(ShadowColor)) g.FillPath(b, p);
            using (var path = painel_com_bordas.Caminho(caixa, RoundCorners))
            {
                // None fills one flat colour; any other mode blends from BackgroundColor to
                // BackgroundGradientColor across the box.
                Brush fundo = BackgroundGradientMode == GroupBoxGradientMode.None
                    ? (Brush)new SolidBrush(BackgroundColor)
                    : new LinearGradientBrush(caixa, BackgroundColor, BackgroundGradientColor, (LinearGradientMode)(int)BackgroundGradientMode);
                // The using statement disposes whichever brush was made.
                using (fundo) g.FillPath(fundo, path);
                using (var pen = new Pen(BorderColor, BorderThickness)) g.DrawPath(pen, path);
            }
            // The title starts 10 pixels in. An image is drawn at 16×16 on the top edge and pushes
            // the text 18 pixels right.
            int x = 10;
            if (GroupImage != null) { g.DrawImage(GroupImage, x, 0, 16, 16); x += 18; }
            if (!string.IsNullOrEmpty(Text))
            {
                var tam = TextRenderer.MeasureText(Text, Font);
                // PaintGroupBox fills a CustomGroupBoxColor block the size of the text, hiding the
                // border line behind the title.
                if (PaintGroupBox)
                    using (var b = new SolidBrush(CustomGroupBoxColor)) g.FillRectangle(b, x, 0, tam.Width, tam.Height);
                TextRenderer.DrawText(g, Text, Font, new Point(x, 0), ForeColor);
            }
        }
    }
}
