// Namespaces that Fi_04_00.2.cs and Fi_23_00.cs name in their using lines but take nothing from (the
// modules nota, compras, financeiro2 and estoque, and Mestre.classes.access). A using of a namespace that
// exists nowhere does not compile; these declarations add no type.
namespace nota { }
namespace compras { }
namespace financeiro2.Telas { }
namespace estoque { }
namespace Mestre.classes.access { }
