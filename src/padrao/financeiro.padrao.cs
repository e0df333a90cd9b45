// financeiro.padrao: the same classes under the name that code inside namespace financeiro writes as
// financeiro.padrao.X (Ge_23_23.Cliente.cs). Once this namespace exists, every "padrao.X" written inside namespace
// financeiro binds here too, while "using padrao;" and Assembly.CreateInstance("padrao.Ge_04_00") find the
// classes of namespace padrao. Each class here only derives from the one real class in namespace padrao
// and passes its constructors on, so both names reach the same code (utilitarios' statics through
// inheritance).
namespace financeiro.padrao
{
    public class utilitarios : global::padrao.utilitarios
    {
    }

    public class Ge_04_00 : global::padrao.Ge_04_00
    {
    }

    public class Ge_61_00 : global::padrao.Ge_61_00
    {
        public Ge_61_00(string programa) : base(programa) { }
        public Ge_61_00(string titulo, string conteudo, string assunto) : base(titulo, conteudo, assunto) { }
    }

    public class Ge_63_00 : global::padrao.Ge_63_00
    {
        public Ge_63_00(string programa) : base(programa) { }
    }

    public class Pa_20_00 : global::padrao.Pa_20_00
    {
    }
}
