using System;
using System.Data;
using Microsoft.VisualBasic;

namespace Contabilidad
{
    /// <summary>
    /// Column lookups by name that tolerate absent or null columns instead of throwing.
    /// </summary>
    internal static class DataRecordExtensions
    {
        /// <summary>
        /// Verifica si el IDataRecord tiene un campo determinado y si es no null
        /// </summary>
        /// <param name="dr">The IDataRecord origen</param>
        /// <param name="columnName">Nombre del campo</param>
        /// <returns>True si el campo existe y no es null</returns>
        public static bool HasColumn(this IDataRecord dr, string columnName)
        {
            for (int i = 0; i <= dr.FieldCount - 1; i++)
            {
                // The name comparison ignores case, so the first column whose name matches in any
                // casing wins.
                if (dr.GetName(i).Equals(columnName, StringComparison.InvariantCultureIgnoreCase))
                {
                    // match found 
                    if (Information.IsDBNull(dr[i]))
                        Interaction.MsgBox("El campo " + dr.GetName(i) + " tiene valor nulo en base de datos. Esto puede causar que el sistema no funcione bien. Por favor, contacte al administrador.");
                    else
                        return true;
                }
            }

            //no match found
            return false;
        }

        /// <summary>
        /// Returns "" both when the column is missing and when it is null, so callers cannot tell
        /// the two apart.
        /// </summary>
        public static string TryGetValueToString(this IDataRecord dr, string columnName)
        {
            for (int i = 0; i <= dr.FieldCount - 1; i++)
            {
                if (dr.GetName(i).Equals(columnName, StringComparison.InvariantCultureIgnoreCase))
                {
                    // match found 
                    if (!Information.IsDBNull(dr[i]))
                        return dr[i].ToString();
                }
            }
            //no match found
            return "";
        }

        /// <summary>
        /// Returns defaultValue when the column is missing or null. A present non-null value always
        /// wins, even if it is an empty string.
        /// </summary>
        public static string TryGetValueToString(this IDataRecord dr, string columnName, string defaultValue)
        {
            for (int i = 0; i <= dr.FieldCount - 1; i++)
            {
                if (dr.GetName(i).Equals(columnName, StringComparison.InvariantCultureIgnoreCase))
                {
                    // match found 
                    if (!Information.IsDBNull(dr[i]))
                        return dr[i].ToString();
                }
            }
            //no match found
            return defaultValue;
        }
    }
}
