using System.Globalization;

namespace PrixusUtiles
{
    /// <summary>Formatos de valores para armar sentencias SQL.</summary>
    public static class DefaultValuesExtensions
    {
        /// <summary>El monto con dos decimales y punto decimal (como lo toma SQL Server).</summary>
        public static string F2_FormattedValue(this decimal valor)
        {
            return valor.ToString("F2", CultureInfo.InvariantCulture);
        }
    }
}
