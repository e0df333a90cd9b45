// padrao.Pa_28_00: the currency-rate form (moedas). Ge_23_23 only creates it while it converts prices by
// the rates, and calls nothing on it, so it holds just its constructor.
using System.Windows.Forms;

namespace padrao
{
    public class Pa_28_00 : Form
    {
        public Pa_28_00()
        {
            Name = "Pa_28_00";
            Text = "Moedas";
        }
    }
}
