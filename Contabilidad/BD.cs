using System;
using System.Data;
using System.Data.SqlClient;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Acceso a la base de datos de las clases: una conexion por instancia, abierta al pedir datos
    /// y cerrada con CerrarBD.
    /// </summary>
    public class BD
    {
        private readonly string _strCon;
        private SqlConnection _cnn;
        private string _sentencia = "";
        /// <summary>True cuando la ultima grabacion de un registro nuevo choco con una llave ya existente.</summary>
        public bool pkregistro;

        public BD(string strCon)
        {
            _strCon = strCon;
        }

        private SqlConnection Conexion()
        {
            if (_cnn == null)
                _cnn = new SqlConnection(_strCon);
            if (_cnn.State == ConnectionState.Broken)
                _cnn.Close();
            if (_cnn.State == ConnectionState.Closed)
                _cnn.Open();
            return _cnn;
        }

        /// <summary>Ejecuta la consulta y devuelve su lector (Nothing si falla).</summary>
        public SqlDataReader obtenerDatos(string sql)
        {
            return obtenerDatos(sql, 30);
        }

        public SqlDataReader obtenerDatos(string sql, int tiempoEspera)
        {
            try
            {
                SqlCommand cmd = new SqlCommand(sql, Conexion());
                cmd.CommandTimeout = tiempoEspera;
                return cmd.ExecuteReader();
            }
            catch (Exception ex)
            {
                MdlVariables.Log(MdlVariables.dirdellog, "BD.obtenerDatos: " + ex.Message, sql);
                return null;
            }
        }

        public bool EjecutarSQL(string sql)
        {
            return EjecutarSQL(sql, false, true);
        }

        public bool EjecutarSQL(string sql, bool nuevo)
        {
            return EjecutarSQL(sql, nuevo, true);
        }

        /// <summary>
        /// Ejecuta la instruccion. nuevo: es el alta de un registro (una llave repetida marca
        /// pkregistro); mostrarError: avisa el error al usuario.
        /// </summary>
        public bool EjecutarSQL(string sql, bool nuevo, bool mostrarError)
        {
            pkregistro = false;
            try
            {
                SqlCommand cmd = new SqlCommand(sql, Conexion());
                cmd.ExecuteNonQuery();
                return true;
            }
            catch (SqlException ex)
            {
                if (nuevo && (ex.Number == 2627 || ex.Number == 2601))
                    pkregistro = true;
                MdlVariables.Log(MdlVariables.dirdellog, "BD.EjecutarSQL: " + ex.Message, sql);
                if (mostrarError)
                    MdlVariables.Alerta_Msgbox(ex.Message, "Error");
                return false;
            }
            catch (Exception ex)
            {
                MdlVariables.Log(MdlVariables.dirdellog, "BD.EjecutarSQL: " + ex.Message, sql);
                if (mostrarError)
                    MdlVariables.Alerta_Msgbox(ex.Message, "Error");
                return false;
            }
        }

        public void SetSentencia(string sql)
        {
            _sentencia = sql;
        }

        /// <summary>Llena un DataSet con la sentencia fijada por SetSentencia.</summary>
        public DataSet ObtenerDataset()
        {
            DataSet ds = new DataSet();
            try
            {
                SqlDataAdapter da = new SqlDataAdapter(_sentencia, Conexion());
                da.Fill(ds);
            }
            catch (Exception ex)
            {
                MdlVariables.Log(MdlVariables.dirdellog, "BD.ObtenerDataset: " + ex.Message, _sentencia);
            }
            return ds;
        }

        public void CerrarBD()
        {
            if (_cnn != null && _cnn.State != ConnectionState.Closed)
                _cnn.Close();
        }
    }
}
