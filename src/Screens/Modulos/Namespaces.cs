// Namespaces that Fi_04_00.2.cs and Fi_23_00.cs name in their using lines but take nothing from (the
// modules nota, compras, financeiro2 and estoque, and Mestre.classes.access). A using of a namespace that
// exists nowhere does not compile; these declarations add no type.
namespace nota { }
namespace compras { }
namespace financeiro2.Telas { }
namespace estoque { }
namespace Mestre.classes.access { }
// Namespaces the screens' files import with "using" but from which they use nothing (Fa_10_11, Fi_26_00):
// each is declared here, empty, so that the imports resolve.
namespace Cobranca_classes { }
namespace Mestre.Pix.brasil { }
namespace Mestre.classes.qrcode { }
namespace Meus_Controles.botoes { }
namespace Meus_Controles.texto { }
namespace Meus_Controles.classes { }
namespace nota.calculos { }
