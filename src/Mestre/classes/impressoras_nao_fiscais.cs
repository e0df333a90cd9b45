// Mestre.classes.impressoras_nao_fiscais: the non-fiscal printers of a screen. The sales order Ge_23_23
// only keeps an instance of it (Impressoras_nao_fiscais) and calls no member.
namespace Mestre.classes
{
    public class impressoras_nao_fiscais
    {
    }
}
