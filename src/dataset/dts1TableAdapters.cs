// dataset.dts1TableAdapters: the table adapter of dts1.caixa_movimento that Fi_23_00 declares; the screens
// fill their tables through Mestre.classes.comandos_sql, so it holds nothing.
namespace dataset.dts1TableAdapters
{
    public class caixa_movimentoTableAdapter : System.ComponentModel.Component
    {
    }
}
