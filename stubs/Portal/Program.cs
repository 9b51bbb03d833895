// stubs/Portal — stand-in for the document portal (TUHUELL) that the program's MdlConsumoApi consults: an HTTP server on
// 127.0.0.1 that gives its account a token (POST /token) and answers, by document type (alias) and folio, the documents
// it holds (GET /documentos/{alias}/{folio}, with the token); they are the files <alias>/<folio>.<ext> of its folder,
// served under /archivos/{alias}/{file}. With none it answers 404 and its "no documents are registered" message.
// Usage: Portal --port 18330 --documentos .run/portal --user contabilidad --password peldarex
using System.Collections.Concurrent;
using System.Net;
using System.Text;
using System.Text.Json;

int puerto = 18330;
string carpeta = "documentos", usuario = "", clave = "";
for (int i = 0; i < args.Length - 1; i++)
{
    switch (args[i])
    {
        case "--port": puerto = int.Parse(args[++i]); break;
        case "--documentos": carpeta = args[++i]; break;
        case "--user": usuario = args[++i]; break;
        case "--password": clave = args[++i]; break;
    }
}
carpeta = Path.GetFullPath(carpeta);
Directory.CreateDirectory(carpeta);
var tokens = new ConcurrentDictionary<string, DateTime>();
var oyente = new HttpListener();
oyente.Prefixes.Add("http://127.0.0.1:" + puerto + "/");
oyente.Start();
Console.WriteLine("portal en http://127.0.0.1:" + puerto + "/, documentos en " + carpeta);
while (true)
{
    var contexto = oyente.GetContext();
    _ = Task.Run(() => Atender(contexto));
}

void Atender(HttpListenerContext contexto)
{
    var pedido = contexto.Request;
    string[] partes = pedido.Url.AbsolutePath.Trim('/').Split('/');
    try
    {
        if (pedido.HttpMethod == "POST" && partes.Length == 1 && partes[0] == "token")
            Token(contexto);
        else if (pedido.HttpMethod == "GET" && partes.Length == 3 && partes[0] == "documentos")
            Documentos(contexto, partes[1], partes[2]);
        else if (pedido.HttpMethod == "GET" && partes.Length == 3 && partes[0] == "archivos")
            Archivo(contexto, Path.GetFileName(partes[1]), Path.GetFileName(partes[2]));
        else
            Responder(contexto, 404, new { message = "Not Found", cause = "no such resource: " + pedido.Url.AbsolutePath });
    }
    catch (Exception ex)
    {
        Console.WriteLine(pedido.HttpMethod + " " + pedido.Url + ": " + ex);
        Responder(contexto, 500, new { message = "Internal Server Error", cause = ex.Message });
    }
}

// The account's token, valid for an hour.
void Token(HttpListenerContext contexto)
{
    using var lector = new StreamReader(contexto.Request.InputStream, Encoding.UTF8);
    var cuenta = JsonSerializer.Deserialize<Dictionary<string, string>>(lector.ReadToEnd());
    if (cuenta == null || cuenta.GetValueOrDefault("username") != usuario || cuenta.GetValueOrDefault("password") != clave)
    {
        Responder(contexto, 401, new { message = "Unauthorized", cause = "wrong username or password" });
        return;
    }
    string token = Guid.NewGuid().ToString("N");
    tokens[token] = DateTime.UtcNow.AddHours(1);
    Responder(contexto, 200, new { access_token = token, token_type = "Bearer", expires_in = 3600 });
}

// The documents of that type and folio: every file of <carpeta>/<alias> named <folio>.<ext>.
void Documentos(HttpListenerContext contexto, string alias, string folio)
{
    string autorizacion = contexto.Request.Headers["Authorization"] ?? "";
    string token = autorizacion.StartsWith("Bearer ") ? autorizacion.Substring(7) : "";
    if (!tokens.TryGetValue(token, out DateTime vence) || vence < DateTime.UtcNow)
    {
        Responder(contexto, 401, new { message = "Unauthorized", cause = "the token is missing or has expired" });
        return;
    }
    string dirAlias = Path.Combine(carpeta, Path.GetFileName(alias));
    string[] archivos = Directory.Exists(dirAlias)
        ? Directory.GetFiles(dirAlias).Where(a => Path.GetFileNameWithoutExtension(a) == folio).OrderBy(a => a).ToArray()
        : new string[0];
    if (archivos.Length == 0)
    {
        Responder(contexto, 404, new { identification = (string)null, message = "Documents not found",
            cause = "no documents are registered for alias " + alias + " and folio " + folio });
        return;
    }
    string baseUrl = contexto.Request.Url.GetLeftPart(UriPartial.Authority);
    Responder(contexto, 200, new
    {
        identification = alias + "-" + folio,
        message = "OK",
        cause = "",
        document = archivos.Select(a => new { generalFileLocation = baseUrl + "/archivos/" + Uri.EscapeDataString(alias) + "/" + Uri.EscapeDataString(Path.GetFileName(a)) }).ToArray()
    });
}

void Archivo(HttpListenerContext contexto, string alias, string nombre)
{
    string ruta = Path.Combine(carpeta, alias, nombre);
    if (!File.Exists(ruta))
    {
        Responder(contexto, 404, new { message = "Not Found", cause = "no file " + alias + "/" + nombre });
        return;
    }
    byte[] datos = File.ReadAllBytes(ruta);
    string extension = Path.GetExtension(ruta).ToLowerInvariant();
    contexto.Response.ContentType = extension == ".pdf" ? "application/pdf" : extension == ".xml" ? "application/xml" : "application/octet-stream";
    contexto.Response.ContentLength64 = datos.Length;
    contexto.Response.OutputStream.Write(datos, 0, datos.Length);
    contexto.Response.Close();
}

void Responder(HttpListenerContext contexto, int estado, object cuerpo)
{
    byte[] datos = Encoding.UTF8.GetBytes(JsonSerializer.Serialize(cuerpo));
    contexto.Response.StatusCode = estado;
    contexto.Response.ContentType = "application/json; charset=utf-8";
    contexto.Response.ContentLength64 = datos.Length;
    contexto.Response.OutputStream.Write(datos, 0, datos.Length);
    contexto.Response.Close();
}
