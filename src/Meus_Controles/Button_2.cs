// Meus_Controles.Button_2: a button that can be shown pressed (PressedButton); AdjustImageLocation keeps the
// image offset the designer set.
using System.Drawing;
using System.Windows.Forms;

namespace Meus_Controles
{
    public class Button_2 : Button
    {
        private bool pressed;

        public Point AdjustImageLocation { get; set; }

        public bool PressedButton { get { return pressed; } set { pressed = value; Invalidate(); } }

        protected override void OnPaint(PaintEventArgs pevent)
        {
            base.OnPaint(pevent);
            if (pressed)
                ControlPaint.DrawBorder3D(pevent.Graphics, ClientRectangle, Border3DStyle.Sunken);
        }
    }
}
