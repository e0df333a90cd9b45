// Namespaces the screens' files import with "using" but from which they use nothing (Fa_10_11, Fi_26_00):
// each is declared here, empty, so that the imports resolve.
namespace estoque { }
namespace Cobranca_classes { }
namespace Mestre.Pix.brasil { }
namespace Mestre.classes.qrcode { }
namespace Meus_Controles.botoes { }
namespace Meus_Controles.texto { }
namespace Meus_Controles.classes { }
namespace nota.calculos { }
