// Espacios de nombres que los archivos importan (using) y de los que no usan nada: existen
// aqui vacios para que esas directivas resuelvan.
namespace Core.ComprasVentas { }
namespace Core.FactoringExport { }
namespace Peldarex.BandejaEntrada { }
namespace Peldarex.Contabilidad.Informes.Excel.Excel { }
namespace PeldarexContabilidadConexionLib { }
namespace LannoRia.SAU { }
namespace CifraSol { }
namespace SIMPLE_API { }
namespace Servicio_de_integracion_con__TUHUELL { }
namespace PeldarexUtiles { }
namespace PeldarexUtilesCSharp { }
namespace PeldarexUtilesModulos.ayudantes { }
namespace PeldarexUtilesModulos.ayudantes.implementaciones { }
namespace Peldarex_Dos.Globales { }
namespace Prixusutiles { }
namespace Contabilidad.Properties { }
