// Namespaces the sales order's files (Ge_23_23.Pesquisa.cs, .Consultas.cs) import with "using" but from which
// they use nothing: each is declared here, empty, so that the imports resolve.
namespace ProjetoNFe.classes_de_apoio { }
namespace Fiscal { }
namespace funcoesPAF_AC { }
namespace Duplo { }
namespace Utils { }
