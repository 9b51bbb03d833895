/*
 * Shared constants for offline processing: working folders, the configuration file name, a server
 * name, command strings and the service endpoint. Values are compile-time constants, so assemblies
 * using them keep the old values until rebuilt.
 */
namespace MiviLor
{
    public static class OfflineDteConstantes
    {
        public const string PathRaiz = @"C:\PeldarexDTE\Offline";
        /// <summary>
        /// Each folder path repeats the root as a literal, so changing PathRaiz does not move the
        /// subfolders; the numeric prefixes order them in a name-sorted listing.
        /// </summary>
        public const string PathPendiente = @"C:\PeldarexDTE\Offline\0_Pendientes";
        public const string PathEnProcesoEnvio = @"C:\PeldarexDTE\Offline\1_EnProceso";
        public const string PathAlmacen = @"C:\PeldarexDTE\Offline\5_JsonAlmacen";
        public const string PathAlmacenErrores = @"C:\PeldarexDTE\Offline\6_JsonAlmacenErrores";
        public const string PathAlmacenJsonPendientes = @"C:\PeldarexDTE\Offline\4_Json";
        public const string PathLog = @"C:\PeldarexDTE\Offline\Log";
        public const string PathStatus = @"C:\PeldarexDTE\Offline\Estado";
        public const string NombreArchivoConfiguracion = "config.peldarex";
        public const string NameServer = "PeldarexDteOfflineServer";
        public const string ComandoEstado = "ESTADO";
        public const string ComandoReporte = "REPORTE";
        public const string ComandoIniciar = "INICIAR";
        public const string ComandoDetener = "DETENER";
        public const string ComandoDteEnProcesoSinEnviar = "ESTADO_DTE_EN_PROCESO";
        public const string ComandoDteEncolado24hSinEnviar = "ESTADO_DTE_ENCOLADO_24H";
        public const string ComandoDteEncolado48hSinEnviar = "ESTADO_DTE_ENCOLADO_48H";
        public const string ComandoLimpiarLogCnxMaestras = "REINICIAR_LOG_CONEXIONES_MAESTRAS";
        public const string ApiUrl = "https://api.dte-service.example/peldarex/facturacion/dteoffline/emitir";
        /// <summary>
        /// These three folders continue the numbering after 6_ and likewise repeat the root
        /// literally instead of using PathRaiz.
        /// </summary>
        public const string PathAlmacenCajasErrores = @"C:\PeldarexDTE\Offline\8_JsonCajasAlmacenErrores";
        public const string PathAlmacenJsonCajasPendientes = @"C:\PeldarexDTE\Offline\7_Cajas";
        public const string PathAlmacenJsonCajasOk = @"C:\PeldarexDTE\Offline\9_JsonCajasAlmacenOk";
    }
}
