// Stands in for the DevComponents DotNetBar control suite: the texts of its items and buttons may carry
// a small markup (<b>, <i>, <font ...>, <br/>); the stand-in shows the text without the tags.
using System.Text.RegularExpressions;

namespace DevComponents.DotNetBar
{
    internal static class Marcado
    {
        private static readonly Regex Salto = new Regex(@"<br\s*/?>", RegexOptions.IgnoreCase);
        private static readonly Regex Etiqueta = new Regex(@"</?(b|i|u|font|strong|em|div|span|p|a)(\s[^>]*)?/?>", RegexOptions.IgnoreCase);

        /// <summary>The text without its markup tags.</summary>
        public static string Quitar(string texto)
        {
            if (string.IsNullOrEmpty(texto) || texto.IndexOf('<') < 0) return texto;
            return Etiqueta.Replace(Salto.Replace(texto, "\n"), "");
        }

        /// <summary>Whether the whole text is marked bold.</summary>
        public static bool EsNegrita(string texto) =>
            texto != null && texto.TrimStart().StartsWith("<b>", System.StringComparison.OrdinalIgnoreCase);
    }
}
