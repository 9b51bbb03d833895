using System;
using System.Data.SqlClient;
using Xunit;

namespace CSharpTests
{
    /// <summary>
    /// Base de datos de las pruebas de las clases de datos (Sent*): la cadena de conexion de BD.ABD
    /// apunta al catalogo de la empresa de prueba en el servidor SQL local, y Ejecutar escribe o lee
    /// las filas que cada prueba necesita.
    /// </summary>
    public static class SentBaseDatos
    {
        public static void Preparar()
        {
            string puerto = Environment.GetEnvironmentVariable("SQLSERVER_PORT");
            if (string.IsNullOrEmpty(puerto)) puerto = "14330";
            BD.ABD.CadenaConexion = "Data Source=127.0.0.1," + puerto + ";Initial Catalog=PELDAREX_760000000;User ID=sa;Password=peldarex";
        }

        /// <summary>Ejecuta la sentencia con los valores como @p0, @p1 ... y devuelve el primer valor leido.</summary>
        public static object Ejecutar(string sql, params object[] valores)
        {
            using (var cnn = new SqlConnection(BD.ABD.CadenaConexion))
            {
                cnn.Open();
                var cmd = new SqlCommand(sql, cnn);
                for (int i = 0; i < valores.Length; i++) cmd.Parameters.AddWithValue("@p" + i, valores[i]);
                return cmd.ExecuteScalar();
            }
        }
    }

    /// <summary>Las pruebas que escriben en la base de datos van una tras otra.</summary>
    [CollectionDefinition("SentBaseDatos", DisableParallelization = true)]
    public class ColeccionBaseDatos { }
}
