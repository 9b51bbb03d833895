/*
 * Keeps the PRECIOPrioridad rows, each tied to a company (CODEMPRESA) and holding a place in that
 * company's ORDEN sequence. Insertar and Modificar work inside one ReadCommitted transaction: they
 * first shift the ORDEN of neighbouring rows to open or close a slot, then write the row and
 * commit, or roll back and report failure on any exception. Every method opens its connection
 * through ser.Abrir() and closes it before leaving. All methods reuse the same connection,
 * command, reader and transaction fields, so one instance should not serve two calls at once.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using Microsoft.VisualBasic;
using Funcion;
namespace SentPrecioPrioridad
{
    public class PrecioPrioridad
    {
        public PrecioPrioridad()
        {
            ser = new BD.ABD();
            max = new Funcion.Funcion();
        }
            private string sql;
            private BD.ABD ser;
            private Funcion.Funcion max;
            private SqlCommand cmd;
            private DataSet ds;
            private SqlDataReader dr;
            private SqlDataAdapter da;
            private SqlConnection cnn;
            private SqlTransaction myTrans;
            private string strFecha;            
            private DateTime fecha, b;


        /// <summary>
        /// Returns the new CODPrioridad, or 0 if the transaction fails. The codPrioridad argument
        /// is overwritten, so the caller's value never reaches the table.
        /// </summary>
        public int Insertar(int codPrioridad, int codUsuario, string codEmpresa, string numPrioridad, string desPrioridad, int orden, int ordenant)
        {
            cnn = new SqlConnection();
            cnn = ser.Abrir();
            int x;
            SqlCommand comandotrans = cnn.CreateCommand();
            // The checked cast throws OverflowException to the caller if the value does not fit in
            // int. This happens before the transaction starts. A result of 0 becomes 1.
            codPrioridad = checked((int)max.MaximoMas1("CODPrioridad", "PRECIOPrioridad", cnn));
            if (codPrioridad == 0)
                codPrioridad = 1;
            b = DateAndTime.Now;
            // The "s" format gives a yyyy-MM-ddTHH:mm:ss string, which is spliced into the INSERT
            // as the FECGRA literal.
            strFecha = b.ToString("s");
            myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "PrecioPrioridadInsertar");
            comandotrans.Connection = cnn;
            comandotrans.Transaction = myTrans;
            try
            {
                //se modifican el orden de los registros superiores
                if (ordenant > 0)
                {
                    sql = "";
                    sql = "UPDATE PRECIOPrioridad SET ORDEN = ORDEN+1 WHERE ORDEN >= " + orden + " and ORDEN < " + ordenant + " AND CODEMPRESA = @codEmpresaOrden ";
                    // This parameter stays in the command's collection during the INSERT below.
                    // The INSERT does not reference it.
                    comandotrans.Parameters.AddWithValue("@codEmpresaOrden", codEmpresa ?? "");
                    comandotrans.CommandText = sql;
                    comandotrans.ExecuteNonQuery();
                }
            
            sql = "";
            sql = "INSERT INTO PRECIOPrioridad(CODPrioridad, CODUSUARIO, CODEMPRESA, NUMPrioridad, DESPrioridad, ORDEN, FECGRA) VALUES( '" + codPrioridad + "', '" + codUsuario + "', @codEmpresa, @numPrioridad, @desPrioridad," + orden + ",'" + strFecha + "')";
            comandotrans.CommandText = sql;
            // Parameters may be added after CommandText is set. They only need to be present when
            // ExecuteNonQuery runs.
            comandotrans.Parameters.AddWithValue("@codEmpresa", codEmpresa ?? "");
            comandotrans.Parameters.AddWithValue("@numPrioridad", numPrioridad ?? "");
            comandotrans.Parameters.AddWithValue("@desPrioridad", desPrioridad ?? "");
            comandotrans.ExecuteNonQuery();            
            myTrans.Commit();
            x = codPrioridad;

            }
            catch (Exception ex)
            {
                try
                {
                    myTrans.Rollback("PrecioPrioridadInsertar");
                }
                catch (SqlException sqlex)
                {
                    // The method returns 0 whether or not the rollback succeeds.
                    if (myTrans.Connection != null)
                    {
                        x = 0;
                        return 0;
                    }
                }
                x = 0;
            }
            finally
            {
                cnn.Close();
            }
            return x;
        }
                
        /// <summary>
        /// Returns true even when no row matched the trimmed key. Returns false on any exception.
        /// The ORDEN values of the remaining rows are left as they were, so the sequence can have a
        /// gap.
        /// </summary>
        public bool Eliminar(string valor_de_la_clave_primaria)
        {            
            cnn = ser.Abrir();
            sql = "";
            try
            {
                sql = "DELETE FROM PRECIOPrioridad WHERE CODPrioridad = @codPrioridad";
                cmd = new SqlCommand(sql, cnn);
                cmd.Parameters.AddWithValue("@codPrioridad", valor_de_la_clave_primaria.Trim());
                cmd.ExecuteNonQuery();
            }
            catch (System.Exception ex)
            {
                return false;
            }
            finally
            {
                cnn.Close();
            }
            return true;
        }

        /// <summary>
        /// Moves a row from position ordenant to orden. The company comes from the row's own
        /// CODEMPRESA, found through a subquery. Returns false after a rollback.
        /// </summary>
        public bool Modificar(int codPrioridad, int codUsuario, string numPrioridad, string desPrioridad, int orden, int ordenant)
        {
            cnn = new SqlConnection();
            cnn = ser.Abrir();
            SqlCommand comandotrans = cnn.CreateCommand();
            b = DateAndTime.Now;
            strFecha = b.ToString("s");
            myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "PrecioPrioridadModificar");
            comandotrans.Connection = cnn;
            comandotrans.Transaction = myTrans;
            try
            {
                //se modifican el orden de los registros superiores
                if ((ordenant != orden))
                {
                    // Moving down, for example ordenant=2 and orden=5: rows 3,4,5 become 2,3,4.
                    // The moved row itself is at 2, so it falls outside the range and is not
                    // shifted.
                    if (ordenant < orden)
                    {
                        sql = "";
                        sql = "UPDATE PRECIOPrioridad SET ORDEN = ORDEN-1 WHERE ORDEN > " + ordenant + " and ORDEN <= " + orden + " AND CODEMPRESA = (SELECT CODEMPRESA FROM PRECIOPrioridad WHERE CODPrioridad = " + codPrioridad + ") ";
                        comandotrans.CommandText = sql;
                        comandotrans.ExecuteNonQuery();
                    }
                    else
                    {
                        sql = "";
                        // Moving up, for example ordenant=5 and orden=2: rows 2,3,4 become 3,4,5.
                        // The row at 5 is excluded by the < bound.
                        sql = "UPDATE PRECIOPrioridad SET ORDEN = ORDEN+1 WHERE ORDEN >= " + orden + " and ORDEN < " + ordenant + " AND CODEMPRESA = (SELECT CODEMPRESA FROM PRECIOPrioridad WHERE CODPrioridad = " + codPrioridad + ") ";
                        comandotrans.CommandText = sql;
                        comandotrans.ExecuteNonQuery();
                    }
                }

                sql = "";
                // Writes the final ORDEN after the shift, so the moved row lands in the freed
                // slot. CODEMPRESA is left unchanged.
                sql = "UPDATE PRECIOPrioridad SET CODUSUARIO = '" + codUsuario + "', DESPrioridad = @desPrioridad, FECGRA = '" + strFecha + "', ORDEN = " + orden + " WHERE CODPrioridad = '" + codPrioridad + "'";
                comandotrans.CommandText = sql;
                comandotrans.Parameters.AddWithValue("@desPrioridad", desPrioridad ?? "");
                comandotrans.ExecuteNonQuery();
                myTrans.Commit();
                return true;
            }
            catch (Exception ex)
            {
                try
                {
                    myTrans.Rollback("PrecioPrioridadModificar");
                }
                catch (SqlException sqlex)
                {
                    if (myTrans.Connection != null)
                        return false;
                }
                return false;
            }
            finally
            {
                cnn.Close();
            }
        }

        /// <summary>
        /// Returns a DataSet with one table of the CODPrioridad values for the company. The table
        /// is empty when the company has no rows.
        /// </summary>
        public DataSet DsRecorrerCodigo(long cod_empresa)
        {
            cnn = new System.Data.SqlClient.SqlConnection();
            cnn = ser.Abrir();
            da = new System.Data.SqlClient.SqlDataAdapter();
            da = new System.Data.SqlClient.SqlDataAdapter("SELECT CODPrioridad FROM PRECIOPrioridad WHERE CODEMPRESA = " + cod_empresa.ToString() + "", cnn);
            ds = new DataSet();
            da.Fill(ds);
            cnn.Close();
            return ds;
        }

        public DataSet DsRecorrerDescripcion(long codigo_de_busqueda,long cod_empresa)
        {
            cnn = new System.Data.SqlClient.SqlConnection();
            cnn = ser.Abrir();
            da = new System.Data.SqlClient.SqlDataAdapter();
            // RTRIM removes trailing blanks from the description and number. The table is empty
            // when the code/company pair does not exist.
            da = new System.Data.SqlClient.SqlDataAdapter("SELECT RTRIM(V.DESPrioridad) AS DESPrioridad, RTRIM(V.NUMPrioridad) AS NUMPrioridad, V.ORDEN " + " " +
                                                          "FROM PrecioPrioridad V WHERE V.CODPrioridad = "  + codigo_de_busqueda + " AND V.CODEMPRESA = " +
                                                          "" + cod_empresa + " " + " ", cnn);
           
            ds = new DataSet();
            da.Fill(ds);
            cnn.Close();
            return ds;

        }

        /// <summary>
        /// Suggests the next ORDEN for a company as MAX(ORDEN)+1. For example, a maximum of 7 gives
        /// 8. This method replaces the shared ser field with a new BD.ABD before opening.
        /// </summary>
        public long NuevoRegistro(long codigo_empresa)
        {
            ser = new BD.ABD();
            cnn = ser.Abrir();
            sql = "SELECT MAX(ORDEN) AS maximo FROM PRECIOPRIORIDAD WHERE CODEMPRESA = " + codigo_empresa + "" ?? "";
            long respuesta = 1;

            try
            {
                cmd = new System.Data.SqlClient.SqlCommand(sql, cnn);
                dr = cmd.ExecuteReader();
                try
                {
                    dr.Read();
                    // If the company has no rows, MAX returns NULL. Convert.ToInt64 on DBNull then
                    // throws, and the catch below returns the default of 1.
                    respuesta = Convert.ToInt64(dr["maximo"]) + 1;
                    return respuesta;
                }
                catch (Exception ex)
                {
                    return respuesta;
                }
                finally
                {
                    // The reader is closed before the outer finally closes the connection. This
                    // order holds even on the early returns.
                    dr.Close();
                }
            }
            finally
            {
                cnn.Close();
            }
        }
    }
}
