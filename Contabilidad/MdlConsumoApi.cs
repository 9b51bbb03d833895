using System;
using System.Collections.Generic;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Text;
using System.Threading.Tasks;
using System.Web.Script.Serialization;

namespace Contabilidad
{
    /// <summary>
    /// Cliente del portal de documentos (TUHUELL): pide un token con la cuenta de la empresa (POST token) y consulta
    /// por tipo (alias) y folio los documentos que el portal tiene (GET documentos/alias/folio), con la ubicacion de
    /// su archivo. El portal contesta en JSON, tambien cuando no tiene el documento (sin identification, con su
    /// mensaje y causa). La direccion y la cuenta las deja el inicio desde CONFIG.INI ([PORTAL]).
    /// </summary>
    public static class MdlConsumoApi
    {
        public static string urlPortal = "";
        public static string usuarioPortal = "";
        public static string clavePortal = "";
        private static string _accessToken = "";
        private static DateTime _venceToken = DateTime.MinValue;
        private static readonly HttpClient _cliente = new HttpClient { Timeout = TimeSpan.FromSeconds(30) };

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

        private class RespuestaToken
        {
            public string access_token;
            public int expires_in;
        }

        /// <summary>true con un token vigente; sin el, lo pide al portal.</summary>
        public static bool AccessTokenEsValido()
        {
            return (_accessToken != "" && DateTime.Now < _venceToken) || TuHuell__AddAccesToken();
        }

        /// <summary>Pide al portal un token nuevo con la cuenta de la empresa; false si el portal no lo da.</summary>
        public static bool TuHuell__AddAccesToken()
        {
            try
            {
                var serializador = new JavaScriptSerializer();
                string cuenta = serializador.Serialize(new Dictionary<string, string> { { "username", usuarioPortal }, { "password", clavePortal } });
                HttpResponseMessage respuesta = _cliente.PostAsync(urlPortal.TrimEnd('/') + "/token", new StringContent(cuenta, Encoding.UTF8, "application/json")).Result;
                if (!respuesta.IsSuccessStatusCode)
                    return false;
                RespuestaToken token = serializador.Deserialize<RespuestaToken>(respuesta.Content.ReadAsStringAsync().Result);
                _accessToken = token.access_token ?? "";
                _venceToken = DateTime.Now.AddSeconds(token.expires_in);
                return _accessToken != "";
            }
            catch (Exception ex)
            {
                MdlVariables.Log(MdlVariables.dirdellog, "MdlConsumoApi.TuHuell__AddAccesToken: " + ex.Message);
                return false;
            }
        }

        /// <summary>Los documentos que el portal tiene de ese tipo (alias) y folio, o su mensaje y causa si no tiene.</summary>
        public static async Task<RespuestaPortal> ConsultaPortal(int alias, int folio)
        {
            var pedido = new HttpRequestMessage(HttpMethod.Get, urlPortal.TrimEnd('/') + "/documentos/" + alias + "/" + folio);
            pedido.Headers.Authorization = new AuthenticationHeaderValue("Bearer", _accessToken);
            HttpResponseMessage respuesta = await _cliente.SendAsync(pedido);
            return new JavaScriptSerializer().Deserialize<RespuestaPortal>(await respuesta.Content.ReadAsStringAsync());
        }
    }
}
