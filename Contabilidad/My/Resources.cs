// Los recursos de imagen del proyecto (My.Resources). Las imagenes originales no estan en el
// repositorio: cada una es un mapa de bits en blanco del tamano que indica su nombre (32 si no lo indica).
using System.Drawing;

namespace Contabilidad.My.Resources
{
    internal static class Resources
    {
        private static Bitmap EnBlanco(int lado)
        {
            return new Bitmap(lado, lado);
        }

        internal static Bitmap FolderClosed { get { return EnBlanco(32); } }
        internal static Bitmap Invoice24 { get { return EnBlanco(24); } }
        internal static Bitmap Search10 { get { return EnBlanco(10); } }
        internal static Bitmap Search16 { get { return EnBlanco(16); } }
        internal static Bitmap _Error { get { return EnBlanco(32); } }
        internal static Bitmap activo_fijo { get { return EnBlanco(32); } }
        internal static Bitmap casas { get { return EnBlanco(32); } }
        internal static Bitmap cuenta { get { return EnBlanco(32); } }
        internal static Bitmap descargar { get { return EnBlanco(32); } }
        internal static Bitmap doc_nuevo { get { return EnBlanco(32); } }
        internal static Bitmap eliminar1 { get { return EnBlanco(32); } }
        internal static Bitmap eliminar_producto { get { return EnBlanco(32); } }
        internal static Bitmap guardar { get { return EnBlanco(32); } }
        internal static Bitmap impresora { get { return EnBlanco(32); } }
        internal static Bitmap impresora_portatil { get { return EnBlanco(32); } }
        internal static Bitmap limp { get { return EnBlanco(32); } }
        internal static Bitmap mantenimiento { get { return EnBlanco(32); } }
        internal static Bitmap sin_dinero { get { return EnBlanco(32); } }
        internal static Bitmap sobresalir { get { return EnBlanco(32); } }
    }
}
