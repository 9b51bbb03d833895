/*
 * Stores and reads department rows of the DEPARTAMENTOEMPRESA table in SQL Server. Each public
 * method takes an open connection from BD.ABD.Abrir, runs one INSERT, UPDATE, DELETE or SELECT,
 * and closes the connection before returning. The three write methods turn any exception into a
 * false result. The two read methods return a filled DataSet. The connection, command, SQL text
 * and timestamp are instance fields that every call overwrites.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Globalization;
using Funcion;

namespace SentDepartamentoEmpresa
{
    public class DepartamentoEmpresa
    {
        private Funcion.Funcion funcion;
        /// <summary>
        /// Supplies the open connection that each method uses through Abrir.
        /// </summary>
        private BD.ABD ser;

        private SqlConnection sqlc;
        private SqlCommand cmd;
        private SqlTransaction myTrans;
        private string sql;
        private SqlConnection cnn;
        private Funcion.Funcion max;

        private System.Int64 codDepartamento;

        private DataSet ds;
        private DataTable dtCodigo;
        private DataTable dtDescripcion;

        private SqlDataReader dr;
        private SqlDataAdapter da;
        private DateTime fecha;
        private DateTime b;

        public DepartamentoEmpresa()
        {
            funcion = new Funcion.Funcion();
            ser = new BD.ABD();
            max = new Funcion.Funcion();
        }

        public bool Insertar
        (
            string codigo,
            string descripcion,
            long codUsuario,
            long codEmpresa
        )
        {
            cnn = new SqlConnection();
            cnn = ser.Abrir();

            // The new key is whatever MaximoMas1 returns for CODDEPARTAMENTO in this table. A
            // result of 0 becomes 1, so the stored key is never 0.
            codDepartamento = max.MaximoMas1("CODDEPARTAMENTO", "DEPARTAMENTOEMPRESA", cnn);
            if (codDepartamento == 0)
                codDepartamento = 1;

            // Takes the current time directly. FECGRA receives it as a typed date parameter.
            b = DateAndTime.Now;

            try
            {
                sql = "";
                // The key and the user and company codes are written into the SQL text. Codigo,
                // descripcion and the timestamp go in as parameters, and a null codigo or
                // descripcion is stored as DBNull.
                sql = "INSERT INTO DEPARTAMENTOEMPRESA(" +
                "CODDEPARTAMENTO, " +
                "CODUSUARIO, " +
                "CODEMPRESA, " +
                "NUMDEPARTAMENTO, " +
                "DESDEPARTAMENTO, " +
                "FECGRA" +
                ") VALUES(" +
                " " + Conversions.ToString(codDepartamento) + ", " +
                "'" + Conversions.ToString(codUsuario) + "', " +
                "'" + Conversions.ToString(codEmpresa) + "', " +
                "@codigo," +
                "@descripcion," +
                "@fecgra)";

                cmd = new SqlCommand(sql, cnn);
                cmd.Parameters.AddWithValue("@codigo", (object)codigo ?? DBNull.Value);
                cmd.Parameters.AddWithValue("@descripcion", (object)descripcion ?? DBNull.Value);
                cmd.Parameters.AddWithValue("@fecgra", b);
                cmd.ExecuteNonQuery();

                // codDepartamento was moved away from 0 above, so reaching this line after
                // ExecuteNonQuery gives true.
                return codDepartamento != 0;
            }
            catch
            {
                // Any failure, including one from ExecuteNonQuery, gives false. The finally block
                // still closes the connection.
                return false;
            }
            finally
            {
                cnn.Close();
            }
        }

        public bool Modificar
        (
            int coddepartamento,
            int codUsuario,
            string codEmpresa,
            string numdepartamento,
            string desdepartamento
        )
        {
            cnn = new SqlConnection();
            cnn = ser.Abrir();

            b = DateAndTime.Now;
            try
            {
                sql = "";
                // Only CODUSUARIO, DESDEPARTAMENTO and FECGRA change, and the row is matched by
                // CODDEPARTAMENTO alone. FECGRA is reset to the time taken just above.
                sql = "UPDATE DEPARTAMENTOEMPRESA " +
                "SET CODUSUARIO = '" + Conversions.ToString(codUsuario) + "', " +
                "DESDEPARTAMENTO = @desdepartamento, " +
                "FECGRA = @fecgra " +
                "WHERE CODDEPARTAMENTO ='" + Conversions.ToString(coddepartamento) + "'";

                cmd = new SqlCommand(sql, cnn);
                cmd.Parameters.AddWithValue("@desdepartamento", (object)desdepartamento ?? DBNull.Value);
                cmd.Parameters.AddWithValue("@fecgra", b);
                cmd.ExecuteNonQuery();

                // True means the statement ran, even when no row matched the key.
                return true;
            }
            catch
            {
                return false;
            }
            finally
            {
                cnn.Close();
            }
        }

        public bool Eliminar(string valor_de_la_clave_primaria)
        {
            cnn = ser.Abrir();
            sql = "";
            try
            {
                sql = "DELETE FROM DEPARTAMENTOEMPRESA WHERE CODDEPARTAMENTO = @clave";
                cmd = new SqlCommand(sql, cnn);
                // The key is trimmed and passed as a parameter, so " 12 " matches the row whose
                // CODDEPARTAMENTO is 12. A null key makes Trim throw inside the try, so the method
                // returns false instead of throwing.
                cmd.Parameters.AddWithValue("@clave", valor_de_la_clave_primaria.Trim() ?? "");
                cmd.ExecuteNonQuery();
                // True is returned whether or not a row was deleted.
                return true;
            }
            catch
            {
                return false;
            }
            finally
            {
                cnn.Close();
            }
        }

        public DataSet DsRecorrerCodigo(System.Int64 cod_empresa)
        {
            cnn = new SqlConnection();
            cnn = ser.Abrir();

            da = new SqlDataAdapter();
            // Lists every department key of one company. The DataSet gets a single table with one
            // CODDEPARTAMENTO column.
            da = new SqlDataAdapter("SELECT " +
            "CODDEPARTAMENTO " +
            "FROM DEPARTAMENTOEMPRESA " +
            "WHERE CODEMPRESA = " + Conversions.ToString(cod_empresa) + "" + "", cnn);

            ds = new DataSet();
            da.Fill(ds);

            // Fill leaves an already open connection open, so it is closed here. The DataSet stays
            // usable after the close because it holds its own copy of the rows.
            cnn.Close();

            return ds;
        }

        public DataSet DsRecorrerDescripcion(System.Int64 codigo_de_busqueda, System.Int64 cod_empresa)
        {
            cnn = new SqlConnection();
            cnn = ser.Abrir();

            da = new SqlDataAdapter();
            // Fetches one department of one company by key. RTRIM strips trailing spaces, and the
            // aliases keep the original column names for callers.
            da = new SqlDataAdapter("SELECT " +
            "CODUSUARIO, RTRIM(DESDEPARTAMENTO) AS DESDEPARTAMENTO, RTRIM(NUMDEPARTAMENTO) AS NUMDEPARTAMENTO, FECGRA " +
            "FROM DEPARTAMENTOEMPRESA " +
            "WHERE CODDEPARTAMENTO = " + Conversions.ToString(codigo_de_busqueda) + " " +
            "AND CODEMPRESA = " + Conversions.ToString(cod_empresa) + "" + "", cnn);

            ds = new DataSet();
            da.Fill(ds);

            cnn.Close();

            return ds;
        }
    }
}
