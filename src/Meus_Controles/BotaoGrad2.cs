// Meus_Controles.BotaoGrad2: a button painted with a gradient; the colours change on hover, focus and click.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace Meus_Controles
{
    /// <summary>
    /// Draws over the standard button. Two flags and Focused pick the gradient's end colour, and
    /// every mouse change repaints.
    /// </summary>
    public class BotaoGrad2 : Button
    {
        /// <summary>
        /// sobre is true between mouse enter and leave, and pressionado between mouse down and up.
        /// Each change calls Invalidate so OnPaint redraws in the new colour.
        /// </summary>
        private bool sobre, pressionado;

        /// <summary>
        /// With Degrade on, a resting button fades from white to LightSteelBlue. CorPadrao is only
        /// used when Degrade is off.
        /// </summary>
        public BotaoGrad2()
        {
            CorInicio = Color.White;
            CorFim = Color.LightSteelBlue;
            CorPadrao = Color.LightSteelBlue;
            CorHover = Color.LightSkyBlue;
            CorFocus = Color.SkyBlue;
            CorClique = Color.SteelBlue;
            Degrade = true;
        }

        public BotaoGrad2(IContainer container) : this()
        {
            // Adds the button to the container so it is disposed along with it. A null container
            // is skipped.
            if (container != null) container.Add(this);
        }

        public Color CorClique { get; set; }
        public Color CorFim { get; set; }
        public Color CorFocus { get; set; }
        public Color CorHover { get; set; }
        public Color CorInicio { get; set; }
        public Color CorPadrao { get; set; }
        public bool Degrade { get; set; }

        protected override void OnMouseEnter(EventArgs e) { sobre = true; Invalidate(); base.OnMouseEnter(e); }
        protected override void OnMouseLeave(EventArgs e) { sobre = false; Invalidate(); base.OnMouseLeave(e); }
        protected override void OnMouseDown(MouseEventArgs e) { pressionado = true; Invalidate(); base.OnMouseDown(e); }
        protected override void OnMouseUp(MouseEventArgs e) { pressionado = false; Invalidate(); base.OnMouseUp(e); }

        protected override void OnPaint(PaintEventArgs e)
        {
            // base.OnPaint runs first, so the gradient, border, image and text below cover the
            // standard drawing.
            base.OnPaint(e);
            // A LinearGradientBrush cannot be built on an empty rectangle, so a zero-size button
            // paints nothing of its own.
            if (Width <= 0 || Height <= 0) return;
            // Pressed beats hover, hover beats focus, and focus beats rest. So a focused button
            // under the mouse uses CorHover.
            Color fim = pressionado ? CorClique : sobre ? CorHover : Focused ? CorFocus : (Degrade ? CorFim : CorPadrao);
            // With Degrade off, both ends are the same colour and the brush paints one flat fill.
            Color inicio = Degrade ? CorInicio : fim;
            using (var brush = new LinearGradientBrush(ClientRectangle, inicio, fim, LinearGradientMode.Vertical))
                e.Graphics.FillRectangle(brush, ClientRectangle);
            ControlPaint.DrawBorder(e.Graphics, ClientRectangle, Color.Gray, ButtonBorderStyle.Solid);
            if (Image != null)
            {
                // The image sits 4 pixels from the left and is centred vertically.
                var p = new Point(4, (Height - Image.Height) / 2);
                e.Graphics.DrawImage(Image, p);
            }
            // Disabled buttons draw their text in GrayText, and WordBreak lets long captions wrap
            // inside the button.
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, Enabled ? ForeColor : SystemColors.GrayText,
                TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.WordBreak);
        }
    }
}
