namespace EncDec
{
    /// <summary>
    /// Descifra la clave guardada en CONFIG.INI. Usa el TripleDES del sistema (Cls_Utiles), con el
    /// que se cifra la clave al escribir el archivo.
    /// </summary>
    public class Clase_EncDec
    {
        public string DecryptText(string texto)
        {
            if (string.IsNullOrEmpty(texto))
                return "";
            return new Contabilidad.Cls_Utiles().DecryptTripleDES(texto);
        }
    }
}
