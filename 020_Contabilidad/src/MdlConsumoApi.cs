using System.Threading.Tasks;

namespace Contabilidad
{
    /// <summary>
    /// Consulta al portal de documentos (TUHUELL). El repositorio no trae la direccion ni la
    /// cuenta del portal: sin token de acceso la consulta no se hace (AccessTokenEsValido es false
    /// y TuHuell__AddAccesToken no puede crear uno).
    /// </summary>
    public static class MdlConsumoApi
    {
        private static string _accessToken = "";

        public class DocumentoPortal
        {
            public string generalFileLocation;
        }

        public class RespuestaPortal
        {
            public string identification;
            public string message;
            public string cause;
            public DocumentoPortal[] document = new DocumentoPortal[0];
        }

        public static bool AccessTokenEsValido()
        {
            return !string.IsNullOrEmpty(_accessToken);
        }

        public static bool TuHuell__AddAccesToken()
        {
            return AccessTokenEsValido();
        }

        public static Task<RespuestaPortal> ConsultaPortal(int alias, int folio)
        {
            return Task.FromResult(new RespuestaPortal { message = "Sin conexión con el portal", cause = "Documento " + alias + " folio " + folio });
        }
    }
}
