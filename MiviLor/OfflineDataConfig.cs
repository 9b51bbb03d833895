/*
 * Settings object loaded from a JSON file by OfflineDataHandler.
 */
using Newtonsoft.Json;

namespace MiviLor
{
    public class OfflineDataConfig
    {
        public string RutEmpresa { get; set; }
        public string ConexionMaestra { get; set; }
    }
}
