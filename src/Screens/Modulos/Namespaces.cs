// Namespaces the screens' files import with "using" but from which they use nothing (Fi_04_00.Estorno.cs,
// Fi_23_00.cs, Fa_10_11, Fi_26_00): a using of a namespace that exists nowhere does not compile, so each is
// declared here, empty; these declarations add no type.
namespace estoque { }
namespace financeiro2.Telas { }
namespace Mestre.classes.access { }
namespace Cobranca_classes { }
namespace Mestre.Pix.brasil { }
namespace Mestre.classes.qrcode { }
namespace Meus_Controles.botoes { }
namespace Meus_Controles.texto { }
namespace Meus_Controles.classes { }
namespace nota.calculos { }
