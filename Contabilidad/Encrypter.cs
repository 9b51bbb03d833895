namespace SIMPLE_API.Security.Encrypt
{
    /// <summary>
    /// Cifrado de la clave SII de los parametros (ClsParametrosCon). Usa el TripleDES del sistema
    /// (Cls_Utiles): Cifrar con GenerateHashMD5, Descifrar con DecryptTripleDES.
    /// </summary>
    public static class Encrypter
    {
        public static string Cifrar(string texto)
        {
            return new Contabilidad.Cls_Utiles().GenerateHashMD5(texto);
        }

        public static string Descifrar(string texto)
        {
            return new Contabilidad.Cls_Utiles().DecryptTripleDES(texto);
        }
    }
}
