using System;
using System.Data;
using System.Data.SqlClient;
using System.Reflection;
using Xunit;

namespace CSharpTests
{
    /// <summary>
    /// Base de datos de las pruebas: Conexion es el catalogo de la empresa de prueba en el servidor SQL local,
    /// Preparar deja esa cadena en BD.ABD (las clases de datos Sent*), y Ejecutar y Leer escriben o leen las filas
    /// que cada prueba necesita. Campo y Llamar alcanzan los controles y manejadores privados de una pantalla.
    /// </summary>
    public static class SentBaseDatos
    {
        public static string Conexion
        {
            get
            {
                string puerto = Environment.GetEnvironmentVariable("SQLSERVER_PORT");
                if (string.IsNullOrEmpty(puerto)) puerto = "14330";
                return "Data Source=127.0.0.1," + puerto + ";Initial Catalog=PELDAREX_760000000;User ID=sa;Password=peldarex";
            }
        }

        public static void Preparar()
        {
            BD.ABD.CadenaConexion = Conexion;
        }

        /// <summary>Ejecuta la sentencia con los valores como @p0, @p1 ... y devuelve el primer valor leido.</summary>
        public static object Ejecutar(string sql, params object[] valores)
        {
            using (var cnn = new SqlConnection(Conexion))
            {
                cnn.Open();
                var cmd = new SqlCommand(sql, cnn);
                for (int i = 0; i < valores.Length; i++) cmd.Parameters.AddWithValue("@p" + i, valores[i]);
                return cmd.ExecuteScalar();
            }
        }

        public static DataTable Leer(string sql)
        {
            var tabla = new DataTable();
            using (var cnn = new SqlConnection(Conexion))
                new SqlDataAdapter(sql, cnn).Fill(tabla);
            return tabla;
        }

        /// <summary>El campo de la pantalla por su nombre, o la propiedad donde el diseñador lo declara asi.</summary>
        public static T Campo<T>(object objeto, string nombre)
        {
            const BindingFlags flags = BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public;
            FieldInfo campo = objeto.GetType().GetField(nombre, flags);
            return (T)(campo != null ? campo.GetValue(objeto) : objeto.GetType().GetProperty(nombre, flags).GetValue(objeto));
        }

        public static object Llamar(object objeto, string metodo, params object[] argumentos)
        {
            return objeto.GetType().GetMethod(metodo, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).Invoke(objeto, argumentos);
        }
    }

    /// <summary>Las pruebas que escriben en la base de datos van una tras otra.</summary>
    [CollectionDefinition("SentBaseDatos", DisableParallelization = true)]
    public class ColeccionBaseDatos { }
}
