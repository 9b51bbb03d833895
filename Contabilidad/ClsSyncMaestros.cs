using System;
using System.Data;
using System.Data.SqlClient;
using System.Net;
using System.Net.Http;
using System.Threading;

namespace Contabilidad
{
    /// <summary>
    /// Notificador de sincronización de maestros hacia SIMPLE Sync.
    ///
    /// Se invoca tras guardar o borrar un maestro y realiza un `POST` con el JSON ya
    /// construido por el ABM. Un error de Sync nunca se propaga al llamador.
    ///
    /// Rol del nodo: se determina leyendo `PriSyncConfig` (`EsMaestro`) y se cachea en
    /// memoria del proceso tras la primera lectura. Solo la base Maestra publica.
    /// </summary>
    public class ClsSyncMaestros
    {
        /// <summary>
        /// With 3 attempts and 500 ms base, waits are 500 ms then 1000 ms, so a fully failing
        /// notification blocks about 1.5 s plus up to three 15 s timeouts.
        /// </summary>
        private const int MAX_REINTENTOS = 3;
        private const int ESPERA_BASE_MS = 500;
        private const int TIMEOUT_SEG = 15;

        private const int ROL_SIN_CONFIGURAR = 0; // tabla vacía o sin valor
        private const int ROL_MAESTRO = 1;        // publica hacia SIMPLE Sync
        private const int ROL_CAJA = 2;           // espejo: no publica
        private const int ROL_SIN_TABLA = 3;      // PriSyncConfig inexistente o ilegible

        // HttpClient y cache de rol compartidos por toda la sesión.
        private static readonly HttpClient _httpClient = CrearHttpClient();
        /// <summary>
        /// Cached for the life of the process; changing EsMaestro in the table has no effect until
        /// restart. A read failure is logged and not cached, so the next call reads again.
        /// </summary>
        private static int _rolCache = -1;          // -1 = sin leer todavía
        private static readonly object _candadoRol = new object();

        private static HttpClient CrearHttpClient()
        {
            // Sets the protocol for the whole process, not just this client, and runs once when
            // the static field is initialized.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;
            HttpClient cliente = new HttpClient();
            cliente.Timeout = TimeSpan.FromSeconds(TIMEOUT_SEG);
            return cliente;
        }

        /// <summary>Indica si la base es Maestra según PriSyncConfig (valor cacheado por proceso).</summary>
        public static bool EsMaestro()
        {
            return ObtenerRol() == ROL_MAESTRO;
        }

        private static int ObtenerRol()
        {
            // Double-checked read: the first test skips the lock once cached, the second avoids
            // two threads querying the database.
            if (_rolCache >= 0) return _rolCache;
            lock (_candadoRol)
            {
                if (_rolCache >= 0) return _rolCache;
                // Starts as ROL_SIN_TABLA so a missing connection string ends in the same role as
                // an unreadable table.
                int rol = ROL_SIN_TABLA;
                try
                {
                    if (!String.IsNullOrEmpty(MdlVariables.StrCon))
                    {
                        using (SqlConnection cnn = new SqlConnection(MdlVariables.StrCon))
                        {
                            cnn.Open();
                            // OBJECT_ID returns NULL when the table does not exist, which lets the
                            // missing-table case be told apart from an empty one.
                            using (SqlCommand existe = new SqlCommand(
                                "SELECT OBJECT_ID('dbo.PriSyncConfig', 'U')", cnn))
                            {
                                existe.CommandTimeout = 10;
                                object valor = existe.ExecuteScalar();
                                if (valor == null || Convert.IsDBNull(valor))
                                {
                                    rol = ROL_SIN_TABLA;
                                }
                                else
                                {
                                    using (SqlCommand leer = new SqlCommand(
                                        "SELECT TOP 1 EsMaestro FROM dbo.PriSyncConfig ORDER BY Id", cnn))
                                    {
                                        leer.CommandTimeout = 10;
                                        object resultado = leer.ExecuteScalar();
                                        // An empty table or NULL EsMaestro counts as unconfigured;
                                        // any value other than 1 counts as caja.
                                        if (resultado == null || Convert.IsDBNull(resultado))
                                            rol = ROL_SIN_CONFIGURAR;
                                        else if (Convert.ToInt32(resultado) == 1)
                                            rol = ROL_MAESTRO;
                                        else
                                            rol = ROL_CAJA;
                                    }
                                }
                            }
                        }
                    }
                }
                catch (Exception ex)
                {
                    try
                    {
                        MdlVariables.Log(MdlVariables.dirdellog, "[SYNC] No se pudo leer PriSyncConfig: " + ex.Message);
                    }
                    catch { }
                    return ROL_SIN_TABLA;
                }
                _rolCache = rol;
                return _rolCache;
            }
        }

        /// <summary>
        /// Notifica un upsert o delete de maestro a SIMPLE Sync con reintentos.
        /// Si la base no es Maestra, no publica. Nunca lanza excepción al llamador.
        /// </summary>
        /// <param name="entidad">Nombre corto de la entidad, usado en la ruta.</param>
        /// <param name="cuerpoJson">JSON con los campos del maestro + operation='upsert'|'delete'.</param>
        public static bool Notificar(string entidad, string cuerpoJson)
        {
            try
            {
                int rol = ObtenerRol();
                if (rol != ROL_MAESTRO)
                {
                    // ROL_SIN_TABLA is deliberately silent here, so databases without the table
                    // produce no log noise.
                    switch (rol)
                    {
                        case ROL_SIN_CONFIGURAR:
                            MdlVariables.Log(MdlVariables.dirdellog, "[SYNC] Rol sin configurar en PriSyncConfig; no se publica " + entidad + ". Si esta es la base central, marca EsMaestro=1.");
                            break;
                        case ROL_CAJA:
                            MdlVariables.Log(MdlVariables.dirdellog, "[SYNC] Esta base es caja (esclavo); se omite la notificacion de " + entidad);
                            break;
                    }
                    return false;
                }

                if (String.IsNullOrEmpty(MdlVariables.urlApiSync) || String.IsNullOrEmpty(MdlVariables.token))
                {
                    MdlVariables.Log(MdlVariables.dirdellog, "[SYNC] URL o token no configurados; se omite la notificacion de " + entidad);
                    return false;
                }

                string url = MdlVariables.urlApiSync.TrimEnd(new char[] { '/' }) + "/peldarex/sync/maestros/" + entidad;
                // One key for all attempts, so the server can recognise retries of the same change
                // and apply it once.
                string idempotencyKey = Guid.NewGuid().ToString();

                for (int intento = 1; intento <= MAX_REINTENTOS; intento += 1)
                {
                    try
                    {
                        bool ok = EnviarPost(url, cuerpoJson, idempotencyKey);
                        if (ok) return true;
                        // Any non-exception result ends the loop; only exceptions from EnviarPost,
                        // including timeouts and network errors, are retried.
                        return false; // 4xx no recuperable: ya logueado dentro, no tiene sentido insistir
                    }
                    catch (Exception ex)
                    {
                        if (intento < MAX_REINTENTOS)
                        {
                            // Linear backoff: 500 ms after the first failure, 1000 ms after the
                            // second; no wait after the last.
                            Thread.Sleep(ESPERA_BASE_MS * intento);
                        }
                        else
                        {
                            MdlVariables.Log(MdlVariables.dirdellog, "[SYNC] " + entidad + " no se pudo notificar tras " + Convert.ToString(MAX_REINTENTOS) + " intentos: " + ex.Message);
                        }
                    }
                }
                return false;
            }
            catch (Exception ex)
            {
                // Logging itself may fail, and this method must never throw to the caller.
                try
                {
                    MdlVariables.Log(MdlVariables.dirdellog, "[SYNC] Error notificando " + entidad + ": " + ex.Message);
                }
                catch { }
                return false;
            }
        }

        /// <summary>
        /// Envía el POST. Devuelve true en 2xx, false en 4xx (no reintenta), lanza excepción
        /// en 5xx, 408 o 429 (el caller decide reintentar).
        /// </summary>
        private static bool EnviarPost(string url, string cuerpoJson, string idempotencyKey)
        {
            using (HttpRequestMessage req = new HttpRequestMessage(HttpMethod.Post, url))
            {
                string bearer = MdlVariables.token;
                // Accepts the token with or without the Bearer prefix, so the header never carries
                // it twice. A null token is excluded earlier by Notificar.
                if (bearer.StartsWith("Bearer ", StringComparison.OrdinalIgnoreCase))
                    bearer = bearer.Substring("Bearer ".Length);
                req.Headers.Add("Authorization", "Bearer " + bearer);
                req.Headers.Add("Idempotency-Key", idempotencyKey);
                req.Content = new StringContent(cuerpoJson, System.Text.Encoding.UTF8, "application/json");

                // Blocks the calling thread, including the UI thread, until the response or the 15
                // s timeout.
                var resp = _httpClient.SendAsync(req).GetAwaiter().GetResult();
                if (resp.IsSuccessStatusCode) return true;

                int sc = (int)resp.StatusCode;
                // Server errors, 408 and 429 are treated as transient and thrown so the caller
                // retries; other non-2xx codes, including 3xx, fall through as rejections.
                if (sc >= 500 || sc == 408 || sc == 429) throw new Exception("HTTP " + Convert.ToString(sc) + " transitorio");

                string cuerpo = resp.Content.ReadAsStringAsync().GetAwaiter().GetResult();
                MdlVariables.Log(MdlVariables.dirdellog, "[SYNC] Rechazo HTTP " + Convert.ToString(sc) + " en " + url + ": " + cuerpo);
                return false; // 4xx no recuperable
            }
        }

        /// <summary>Escapa un valor para embeber en JSON. Usar en los ABM cuando construyan el cuerpo.</summary>
        public static string EscaparJson(string valor)
        {
            if (valor == null) return "";
            System.Text.StringBuilder sb = new System.Text.StringBuilder(valor.Length + 8);
            foreach (char c in valor)
            {
                switch (c)
                {
                    case '\\': sb.Append("\\\\"); break;
                    case '"': sb.Append("\\\""); break;
                    case '\n': sb.Append("\\n"); break;
                    case '\r': sb.Append("\\r"); break;
                    case '\t': sb.Append("\\t"); break;
                    case '\b': sb.Append("\\b"); break;
                    case '\f': sb.Append("\\f"); break;
                    default:
                        if (c < 0x20) sb.Append("\\u" + ((int)c).ToString("x4"));
                        else sb.Append(c);
                        break;
                }
            }
            return sb.ToString();
        }

        /// <summary>Devuelve el valor en formato numérico JSON si es numérico; si no, "0".</summary>
        public static string NumeroJson(string valor)
        {
            if (String.IsNullOrWhiteSpace(valor)) return "0";
            double d;
            // Parsing uses the current culture; the result is written with the invariant culture
            // so it is always a valid JSON number.
            if (double.TryParse(valor, out d)) return d.ToString("R", System.Globalization.CultureInfo.InvariantCulture);
            return "0";
        }
    }
}
