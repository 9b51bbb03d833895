using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Data.SqlClient;
using System.Data;
using System.IO;

namespace SentEmpresa
{
    public class Empresa
    {
        /// <summary>
        /// Supplies every connection; methods run commands on what Abrir returns without calling
        /// Open, so Abrir must hand back an open connection.
        /// </summary>
        BD.ABD ser;
        /// <summary>
        /// Used only by Insertar, to compute the key of the new row.
        /// </summary>
        Funcion.Funcion sentFuncion;
        string sql;

        SqlCommand cmd;
        DataSet ds;
        SqlDataReader dr;
        SqlDataAdapter da;
        SqlConnection cnn;

        /// <summary>
        /// b and strFecha hold the moment of the write that Insertar and Modificar store in FECGRA.
        /// </summary>
        string strFecha;
        DateTime fecha;
        DateTime b;

        /// <summary>
        /// Each stream/buffer pair serves one image column in Modificar: file with MEMBRETE, file2
        /// with MEMBRETE2, and so on up to file8 with MEMBRETE8; being fields lets the catch blocks
        /// close them.
        /// </summary>
        FileStream file;
        Byte[] datos;

        FileStream file2;
        Byte[] datos2;

        FileStream file3;
        Byte[] datos3;

        FileStream file4;
        Byte[] datos4;

        FileStream file5;
        Byte[] datos5;

        FileStream file6;
        Byte[] datos6;

        FileStream file8;
        Byte[] datos8;

        public  Empresa()
        {
            ser = new BD.ABD();
            sentFuncion = new Funcion.Funcion();
        }


        /// <summary>
        /// Returns the generated CODEMPRESA on success and 0 when the INSERT throws, so callers
        /// must treat 0 as failure; the codEmpresa argument is overwritten before use.
        /// </summary>
        public int Insertar(int codEmpresa, string usugra, string nomfantasia,
            string nomcontribuyente, string ruccontribuyente, string nomrepresentante, 
            string rucrepresentante, string desempresa, string direccion, 
            string telefono, string email, string numregpatronal, int retentor,
            string direccionImagen = "", string direccionImagen2 = "",
            string direccionImagen3 = "", string direccionImagen4 = "", string direccionImagen5 = "",
            string direccionImagen6 = "", string direccionImagen8 = "")
        {
            cnn = new SqlConnection();
            // The connection must stay open until the finally block below closes it.
            cnn = ser.Abrir();

            // This call sits outside the try, so an exception from it reaches the caller instead
            // of becoming a 0 result, and the finally that closes cnn does not run.
            codEmpresa = (int)(sentFuncion.MaximoMas1("CODEMPRESA", "EMPRESA", cnn));
           
            try
            {
                // strFecha is placed as a quoted literal in the statement, in the sortable ISO
                // form, which SQL Server reads the same whatever the culture.
                b = DateAndTime.Now;
                strFecha = b.ToString("s");

                sql = "";
                // The key, retentor and timestamp go into the statement text; every other column
                // is bound through a parameter.
                sql = "INSERT INTO Empresa(CODEMPRESA, USUGRA, NOMFANTASIA, " +
                    " NOMCONTRIBUYENTE, RUCCONTRIBUYENTE, NOMREPRESENTANTE, RUCREPRESENTANTE, " +
                    "  DESEMPRESA, DIRECCION, TELEFONO, EMAIL, NUMREGPATRONAL, RETENTOR, FECGRA) " +
                    " VALUES (" + codEmpresa + ", @USUGRA, @NOMFANTASIA, " +
                    "  @NOMCONTRIBUYENTE, @RUCCONTRIBUYENTE, " +
                    " @NOMREPRESENTANTE, @RUCREPRESENTANTE, " +
                    " @DESEMPRESA, @DIRECCION, @TELEFONO, " +
                    " @EMAIL, @NUMREGPATRONAL, " +
                    " '" + (retentor) + "','" + strFecha + "' )";

                cmd = new SqlCommand(sql, cnn);
                // usugra is passed as given, while most other strings get a null fallback.
                cmd.Parameters.AddWithValue("@USUGRA", usugra);
                cmd.Parameters.AddWithValue("@NOMFANTASIA", nomfantasia ?? "");
                // Appending a space turns null into " " and "Ana" into "Ana ";
                // DsRecorrerDescripcion trims it back off with RTRIM.
                cmd.Parameters.AddWithValue("@NOMCONTRIBUYENTE", nomcontribuyente + " ");
                cmd.Parameters.AddWithValue("@RUCCONTRIBUYENTE", ruccontribuyente + " ");
                cmd.Parameters.AddWithValue("@NOMREPRESENTANTE", nomrepresentante + " ");
                cmd.Parameters.AddWithValue("@RUCREPRESENTANTE", rucrepresentante + " ");
                cmd.Parameters.AddWithValue("@DESEMPRESA", desempresa ?? "");
                cmd.Parameters.AddWithValue("@DIRECCION", direccion ?? "");
                cmd.Parameters.AddWithValue("@TELEFONO", telefono ?? "");
                cmd.Parameters.AddWithValue("@EMAIL", email ?? "");
                cmd.Parameters.AddWithValue("@NUMREGPATRONAL", numregpatronal ?? "");
                // The affected-row count is not checked; success means only that no exception was
                // thrown.
                cmd.ExecuteNonQuery();
                return codEmpresa;
            }
            catch (Exception e1)
            {
                return 0;
            }
            finally
            {
                // Runs on both the success and the failure return, so the connection is closed
                // either way.
                cnn.Close();
            }
        }

        /// <summary>
        /// Deletes by key and reports only whether the DELETE threw: a key that matches no row
        /// still returns true.
        /// </summary>
        public bool Eliminar(string valor_de_la_clave_primaria)
        {
            cnn = ser.Abrir();
            sql = "";

            try
            {
                sql = "DELETE FROM EMPRESA WHERE codempresa = @CODEMPRESA";

                cmd = new SqlCommand(sql, cnn);
                // The key is trimmed and sent as a string, so " 12 " is compared as "12".
                cmd.Parameters.AddWithValue("@CODEMPRESA", valor_de_la_clave_primaria.Trim());
                cmd.ExecuteNonQuery();
            }
            catch (Exception ex)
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
        /// Unlike Insertar, usugra is an int here; returns false after showing a message box when
        /// the text update or the first image fails, and true otherwise, even if no row has that
        /// key.
        /// </summary>
        public bool Modificar(int codEmpresa, int usugra, string nomfantasia,
            string nomcontribuyente, string ruccontribuyente, string nomrepresentante,
            string rucrepresentante, string desempresa, string direccion, 
            string telefono, string email, string numregpatronal, int retentor,string direccionImagen="", 
            string direccionImagen2 = "", string direccionImagen3 = "",
            string direccionImagen4 = "", string direccionImagen5 = "", string direccionImagen6 = "", string direccionImagen8 = "")
        {
            cnn = new SqlConnection();
            cnn = ser.Abrir();
            try
            {
                b = DateAndTime.Now;
                strFecha = b.ToString("s");
                sql = "";

                // USUGRA, RETENTOR, FECGRA and the key in the WHERE clause are inserted as quoted
                // text; the other columns use parameters, as in Insertar.
                sql = "UPDATE Empresa SET USUGRA='" + usugra + "', " +
                    " NOMFANTASIA = @NOMFANTASIA, NOMCONTRIBUYENTE = @NOMCONTRIBUYENTE, " +
                    " RUCCONTRIBUYENTE = @RUCCONTRIBUYENTE, " +
                    " NOMREPRESENTANTE = @NOMREPRESENTANTE, " +
                    " RUCREPRESENTANTE = @RUCREPRESENTANTE, " +
                    " DESEMPRESA = @DESEMPRESA, DIRECCION = @DIRECCION, " +
                    " TELEFONO = @TELEFONO, EMAIL = @EMAIL, " +
                    " NUMREGPATRONAL = @NUMREGPATRONAL, RETENTOR = '" + (retentor) + "', " +
                    " FECGRA = '" + strFecha + "' " +
                    " WHERE CODEMPRESA='" + (codEmpresa) + "'";

                cmd = new SqlCommand(sql, cnn);
                cmd.Parameters.AddWithValue("@NOMFANTASIA", nomfantasia ?? "");
                // Same trailing-space rule as Insertar, so a stored value read back through
                // DsRecorrerDescripcion comes out trimmed.
                cmd.Parameters.AddWithValue("@NOMCONTRIBUYENTE", nomcontribuyente + " ");
                cmd.Parameters.AddWithValue("@RUCCONTRIBUYENTE", ruccontribuyente + " ");
                cmd.Parameters.AddWithValue("@NOMREPRESENTANTE", nomrepresentante + " ");
                cmd.Parameters.AddWithValue("@RUCREPRESENTANTE", rucrepresentante + " ");
                cmd.Parameters.AddWithValue("@DESEMPRESA", desempresa ?? "");
                cmd.Parameters.AddWithValue("@DIRECCION", direccion ?? "");
                cmd.Parameters.AddWithValue("@TELEFONO", telefono ?? "");
                cmd.Parameters.AddWithValue("@EMAIL", email ?? "");
                cmd.Parameters.AddWithValue("@NUMREGPATRONAL", numregpatronal ?? "");
                // The text columns are committed here, before any file is opened; there is no
                // transaction, so a later image failure leaves this update in place.
                cmd.ExecuteNonQuery();

                // This first image block has no inner try, so a missing or locked file jumps to
                // the outer catch, which skips images 2 to 8 and returns false.
                if (!string.IsNullOrEmpty(direccionImagen))
                {
                    file = new FileStream(direccionImagen, FileMode.Open);
                    datos = new Byte[file.Length + 1];
                    // Conversions.ToInteger throws OverflowException for a file longer than
                    // int.MaxValue bytes, and the whole file is requested in a single Read call.
                    file.Read(datos, 0, Conversions.ToInteger(file.Length));

                    sql = "";
                    sql = "UPDATE EMPRESA SET MEMBRETE = @IMAGEN WHERE CODEMPRESA = '" + codEmpresa + "'\r\n";
                    // The same command is reused: its text is replaced, but the parameters from
                    // the first UPDATE stay in the collection and @IMAGEN is added to them.
                    cmd.CommandText = sql;
                    cmd.Parameters.Add("@IMAGEN", SqlDbType.Image);
                    cmd.Parameters["@IMAGEN"].Value = datos;

                    cmd.ExecuteNonQuery();
                    file.Close();
                }

                try
                {
                    if (!string.IsNullOrEmpty(direccionImagen) && !cmd.Parameters.Contains("@IMAGEN"))
                    {
                        file = new FileStream(direccionImagen, FileMode.Open);
                        datos = new Byte[file.Length + 1];
                        file.Read(datos, 0, Conversions.ToInteger(file.Length));



                        sql = "";
                        sql = "UPDATE EMPRESA SET MEMBRETE = @IMAGEN WHERE CODEMPRESA = '" + codEmpresa + "'\r\n";
                        cmd.CommandText = sql;
                        cmd.Parameters["@IMAGEN"].Value = datos;

                        cmd.ExecuteNonQuery();
                        file.Close();
                    }
                }
                catch (Exception e2)
                {
                    if (file != null) file.Close();
                    
                }

                try
                {
                    // Each of images 2 to 8 has its own try: if one fails, its stream is closed,
                    // the later images are still processed, and the method can still return true.
                    if (!string.IsNullOrEmpty(direccionImagen2))
                    {
                        file2 = new FileStream(direccionImagen2, FileMode.Open);
                        datos2 = new Byte[file2.Length + 1];
                        file2.Read(datos2, 0, Conversions.ToInteger(file2.Length));

                        sql = "";
                        sql = "UPDATE EMPRESA SET MEMBRETE2 = @IMAGEN2 WHERE CODEMPRESA = '" + codEmpresa + "'\r\n";
                        cmd.CommandText = sql;
                        // Every image gets a distinct parameter name because all of them
                        // accumulate on the one reused command.
                        cmd.Parameters.Add("@IMAGEN2", SqlDbType.Image);
                        cmd.Parameters["@IMAGEN2"].Value = datos2;

                        cmd.ExecuteNonQuery();
                        file2.Close();
                    }
                }
                catch (Exception e2)
                {
                    if (file2 != null) file2.Close();
                    
                }


                try
                {
                    if (!string.IsNullOrEmpty(direccionImagen3))
                    {
                        file3 = new FileStream(direccionImagen3, FileMode.Open);
                        datos3 = new Byte[file3.Length + 1];
                        file3.Read(datos3, 0, Conversions.ToInteger(file3.Length));

                        sql = "";
                        sql = "UPDATE EMPRESA SET MEMBRETE3 = @IMAGEN3 WHERE CODEMPRESA = '" + codEmpresa + "'\r\n";
                        cmd.CommandText = sql;
                        cmd.Parameters.Add("@IMAGEN3", SqlDbType.Image);
                        cmd.Parameters["@IMAGEN3"].Value = datos3;

                        cmd.ExecuteNonQuery();
                        file3.Close();
                    }
                }
                catch (Exception e2)
                {
                    if (file3 != null) file3.Close();
                    
                }

                try
                {
                    if (!string.IsNullOrEmpty(direccionImagen4))
                    {
                        file4 = new FileStream(direccionImagen4, FileMode.Open);
                        datos4 = new Byte[file4.Length + 1];
                        file4.Read(datos4, 0, Conversions.ToInteger(file4.Length));

                        sql = "";
                        sql = "UPDATE EMPRESA SET MEMBRETE4 = @IMAGEN4 WHERE CODEMPRESA = '" + codEmpresa + "'\r\n";
                        cmd.CommandText = sql;
                        cmd.Parameters.Add("@IMAGEN4", SqlDbType.Image);
                        cmd.Parameters["@IMAGEN4"].Value = datos4;

                        cmd.ExecuteNonQuery();
                        file4.Close();
                    }
                }
                catch (Exception e2)
                {
                    if (file4 != null) file4.Close();
                 
                }

                try
                {
                    if (!string.IsNullOrEmpty(direccionImagen5))
                    {
                        file5 = new FileStream(direccionImagen5, FileMode.Open);
                        datos5 = new Byte[file5.Length + 1];
                        file5.Read(datos5, 0, Conversions.ToInteger(file5.Length));

                        sql = "";
                        sql = "UPDATE EMPRESA SET MEMBRETE5 = @IMAGEN5 WHERE CODEMPRESA = '" + codEmpresa + "'\r\n";
                        cmd.CommandText = sql;
                        cmd.Parameters.Add("@IMAGEN5", SqlDbType.Image);
                        cmd.Parameters["@IMAGEN5"].Value = datos5;

                        cmd.ExecuteNonQuery();
                        file5.Close();
                    }
                }
                catch (Exception e2)
                {
                    if (file5 != null) file5.Close();
                  
                }
                try
                {
                    if (!string.IsNullOrEmpty(direccionImagen6))
                    {
                        file6 = new FileStream(direccionImagen6, FileMode.Open);
                        datos6 = new Byte[file6.Length + 1];
                        file6.Read(datos6, 0, Conversions.ToInteger(file6.Length));

                        sql = "";
                        sql = "UPDATE EMPRESA SET MEMBRETE6 = @IMAGEN6 WHERE CODEMPRESA = '" + codEmpresa + "'\r\n";
                        cmd.CommandText = sql;
                        cmd.Parameters.Add("@IMAGEN6", SqlDbType.Image);
                        cmd.Parameters["@IMAGEN6"].Value = datos6;

                        cmd.ExecuteNonQuery();
                        file6.Close();
                    }
                }
                catch (Exception e2)
                {
                    if (file6 != null) file6.Close();
                
                }

                try
                {
                    if (!string.IsNullOrEmpty(direccionImagen8))
                    {
                        file8 = new FileStream(direccionImagen8, FileMode.Open);
                        datos8 = new Byte[file8.Length + 1];
                        file8.Read(datos8, 0, Conversions.ToInteger(file8.Length));

                        sql = "";
                        sql = "UPDATE EMPRESA SET MEMBRETE8 = @IMAGEN8 WHERE CODEMPRESA = '" + codEmpresa + "'\r\n";
                        cmd.CommandText = sql;
                        cmd.Parameters.Add("@IMAGEN8", SqlDbType.Image);
                        cmd.Parameters["@IMAGEN8"].Value = datos8;

                        cmd.ExecuteNonQuery();
                        file8.Close();
                    }
                }
                catch (Exception e2)
                {
                    if (file8 != null) file8.Close();
               
                }
            }
            catch (Exception e1)
            {
                // Only the first image stream is closed here; the other streams are closed by
                // their own catch blocks.
                if (file != null) file.Close();
                // Shows the full exception text, stack trace included, in a modal box before
                // returning false.
                Interaction.MsgBox("" + e1.ToString(), MsgBoxStyle.OkOnly, null);
                return false;
            }
            finally
            {
                cnn.Close();
            }
            return true;
        }


        /// <summary>
        /// Returns one table holding every CODEMPRESA, in no set order because the query has no
        /// ORDER BY.
        /// </summary>
        public DataSet DsRecorrerCodigo()
        {
            cnn = new SqlConnection();
            cnn = ser.Abrir();
            da = new SqlDataAdapter();
            da = new SqlDataAdapter("SELECT CODEMPRESA FROM EMPRESA", cnn);

            ds = new DataSet();
            da.Fill(ds);
            // If Fill throws, this line is skipped and the connection is not closed by this
            // method.
            cnn.Close();
            return ds;
        }


        /// <summary>
        /// Returns a DataSet whose table has one row for a matching code and no rows when the code
        /// is not found.
        /// </summary>
        public DataSet DsRecorrerDescripcion(long codigo_de_busqueda)
        {
            cnn = new SqlConnection();
            cnn = ser.Abrir();
            da = new SqlDataAdapter();
            // RTRIM strips the trailing spaces that Insertar and Modificar add. ISNULL puts an
            // empty value in place of a NULL image, so readers of IMAGEN to IMAGEN8 do not get
            // DBNull. The numeric code is added to the statement as text.
            da = new SqlDataAdapter("SELECT USUGRA, RTRIM(NOMFANTASIA) as NOMFANTASIA, " +
                " RTRIM(NOMCONTRIBUYENTE) AS NOMCONTRIBUYENTE, " +
                " RTRIM(RUCCONTRIBUYENTE) AS RUCCONTRIBUYENTE, " +
                " RTRIM(NOMREPRESENTANTE) AS NOMREPRESENTANTE, " +
                " RTRIM(RUCREPRESENTANTE) AS RUCREPRESENTANTE, " +
                " RTRIM(DESEMPRESA) AS DESEMPRESA, RTRIM(DIRECCION) AS DIRECCION, " +
                " RTRIM(TELEFONO) AS TELEFONO, RTRIM(EMAIL) AS EMAIL, " +
                " RTRIM(NUMREGPATRONAL) AS NUMREGPATRONAL, " +
                " RETENTOR, FECGRA, ISNULL(MEMBRETE,'') AS IMAGEN, ISNULL(MEMBRETE2,'') AS IMAGEN2, " +
                " ISNULL(MEMBRETE3,'') AS IMAGEN3, ISNULL(MEMBRETE4,'') AS IMAGEN4, ISNULL(MEMBRETE5,'') AS IMAGEN5, " +
                " ISNULL(MEMBRETE6,'') AS IMAGEN6,ISNULL(MEMBRETE8,'') AS IMAGEN8 " +
                " FROM EMPRESA WHERE CODEMPRESA = " + Conversions.ToString(codigo_de_busqueda) + "" + "", cnn);

            ds = new DataSet();
            da.Fill(ds);
            cnn.Close();
            return ds;
        }

        /// <summary>
        /// Returns an open SqlDataReader of code and trimmed trade name, sorted by trade name. The
        /// connection is not closed here. The caller must close the reader, and closing it also
        /// closes the connection, because the command uses
        /// CommandBehavior.CloseConnection.
        /// </summary>
        public SqlDataReader TodosLasEmpresas()
        {
            // Replaces the helper created in the constructor, so later calls on this instance use
            // this new one.
            ser = new BD.ABD();
            cnn = ser.Abrir();
            sql = "";

            sql = "SELECT CODEMPRESA AS Codigo, rtrim(NOMFANTASIA) AS Descripcion FROM EMPRESA ORDER BY NOMFANTASIA";

            try
            {
                cmd = new SqlCommand(sql, cnn);
                dr = cmd.ExecuteReader(CommandBehavior.CloseConnection);

                // The reader is positioned before its first row; the caller advances it with Read.
                return dr;
            }
            finally
            {
            }
        }
    }
}
