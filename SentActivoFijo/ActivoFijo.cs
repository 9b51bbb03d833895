/*
 * Reads and writes fixed-asset records in a SQL Server database. Insertar, Modificar and Eliminar
 * each open a connection through BD.ABD, run one command inside their own named transaction, and
 * close the connection in finally. Callers pass most values as text. A blank or zero account or
 * voucher code is first turned into the marker "NULL", and ValorNumerico and ValorFecha then send
 * that marker as DBNull, while integer codes are written straight into the SQL text. Errors are
 * caught and reported as 0 or false instead of being thrown. Two query methods fill DataSets: one
 * lists a company's asset codes, and the other returns one asset with the names of its related
 * records.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Globalization;
using BD;
using System.Diagnostics;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SentActivoFijo
{

		public class ActivoFijo
		{
			
			
			 /// <summary>
			 /// Builds the helper objects and the es-PY culture, with user overrides allowed. Only
			 /// Eliminar reads the culture, when it parses the current time.
			 /// </summary>
			 public ActivoFijo ()
			{
				
				// Creando una Instancia de las Funciones.
				sentFuncion = new Funcion.Funcion();
				Sentfuncion2 = new Funcion.Cadenas();
				
				// Creamos el formato para la fecha.
				formato = new CultureInfo ( "es-PY" , true);
			
			}
			
			//VALORES RETORNADOS: codigo del activo insertado. 0 = No inserto.
			public int Insertar(int usugra, int codempresa, int codsucursal,
			                    string numactivo, string desactivo, string fecadquisicion, int codmoneda,
			                    string cotizacion1, string cotizacion2, string cuentaactivo, string cuentadeprecia,
			                    string cuentadepreciaacumulada, int codvidautil, string costo, string cohefiactual,
			                    int codproveedor, string codcomprobante, string numcomprobante, int codcentro, string FECHAVENTA, int nodepre, string porcentajeValorResidual)
			{
				
				// The connection opened here is stored in the shared cnn field, so each call
				// replaces the connection left by the previous call.
				cnn = new SqlConnection();
				ABD abD = new BD.ABD();
				cnn = abD.Abrir();
				SqlCommand cmd = cnn.CreateCommand();
				
				// The new asset code comes from sentFuncion.MaximoMas1 on the same connection,
				// before BeginTransaction, so this read is not part of the insert's transaction.
				codactivo = sentFuncion.MaximoMas1("codactivo", "ActivoFijo", cnn);
				
				if (codactivo == 0) {
					codactivo = Conversions.ToLong ("NULL");
				}
				
				// Val returns 0 for empty text, "0" or text without leading digits, so "", "0" and
				// "abc" all become the "NULL" marker, while "12" is kept.
				if (Conversion.Val(codcomprobante) == 0) {
					codcomprobante = "NULL";
				}
				
				if (Conversion.Val(cuentaactivo) == 0) {
					cuentaactivo = "NULL";
				}
				
				if (Conversion.Val(cuentadeprecia) == 0) {
					cuentadeprecia = "NULL";
				}
				
				if (Conversion.Val(cuentadepreciaacumulada) == 0)
				{
					cuentadepreciaacumulada = "NULL";
				}
				// An empty sale date becomes the marker " NULL ". Any other value is wrapped as "
				// 'value' ", and ValorFecha later removes the spaces and quotes again.
				if (FECHAVENTA == "")
				{
					FECHAVENTA= " NULL ";
				} else {
					FECHAVENTA = " '" + FECHAVENTA +"' ";
				}
				
				double cost = Conversion.Val(costo);
				double porrv = Conversion.Val(porcentajeValorResidual);
				
				//Abrimos una nueva transaccion
				myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ActivoFijoInsertar");
				
				//Cremos y asociamos un comando para SQL
				cmd.Connection = cnn;
				cmd.Transaction = myTrans;
				
				// Everything from building the SQL to the commit runs in this try, so any failure
				// on the way leads to rollback and a return value of 0.
				try
				{
					
					sql = "";
					sql =
						"INSERT INTO ActivoFijo(codusuario, codempresa, codsucursal, codActivo, \r\n"
					+ "codmoneda, cotizacion1, cotizacion2, cuentaactivo, cuentadeprecia, cuentadepreciaacumulada, codvidautil, \r\n"
					+ "numactivo, desactivo, fecadquisicion, costo, cohefiactual, codproveedor, \r\n" 
					+ "codcomprobante, numcomprobante, codcentro, fecgra, fechaventa,NODEPRECIAR, porcentajevalorresidual) \r\n"
					+ " VALUES (" + Conversion.Int(usugra) + "," + Conversion.Int(codempresa) + "," + Conversion.Int(codsucursal) + "," + Conversion.Int(codactivo) + ", \r\n"
					+ Conversion.Int(codmoneda) + ",\r\n"
					+ "@cotizacion1, \r\n"
					+ "@cotizacion2, \r\n"
					+ "@cuentaactivo, @cuentadeprecia, @cuentadepreciaacumulada, "+ Conversion.Int(codvidautil) + ", \r\n"
					+ "@numactivo, @desactivo, @fecadquisicion, \r\n"
					+ "@costo, @cohefiactual, " + Conversion.Int(codproveedor) + ", "
					+ "@codcomprobante, \r\n"
					+ "@numcomprobante, " + Conversion.Int(codcentro) + ", \r\n GETDATE() ,  @fechaventa, " + Conversion.Int(nodepre) +" , @porcentajevalorresidual )";

					// Integer codes are concatenated into the SQL text, while every text value
					// goes through one of these parameters, with the NULL marker sent as DBNull.
					cmd.Parameters.AddWithValue("@cotizacion1", ValorNumerico(cotizacion1));
					cmd.Parameters.AddWithValue("@cotizacion2", ValorNumerico(cotizacion2));
					cmd.Parameters.AddWithValue("@cuentaactivo", ValorNumerico(cuentaactivo));
					cmd.Parameters.AddWithValue("@cuentadeprecia", ValorNumerico(cuentadeprecia));
					cmd.Parameters.AddWithValue("@cuentadepreciaacumulada", ValorNumerico(cuentadepreciaacumulada));
					// Null text is replaced by an empty string because SqlClient does not send a
					// parameter whose value is a null reference.
					cmd.Parameters.AddWithValue("@numactivo", numactivo ?? "");
					cmd.Parameters.AddWithValue("@desactivo", desactivo ?? "");
					cmd.Parameters.AddWithValue("@fecadquisicion", fecadquisicion ?? "");
					cmd.Parameters.AddWithValue("@costo", ValorNumerico(costo));
					cmd.Parameters.AddWithValue("@cohefiactual", ValorNumerico(cohefiactual));
					cmd.Parameters.AddWithValue("@codcomprobante", ValorNumerico(codcomprobante));
					cmd.Parameters.AddWithValue("@numcomprobante", numcomprobante ?? "");
					// The sale date reaches this point either as the NULL marker or as a quoted
					// value, and ValorFecha turns it into DBNull or the bare text.
					cmd.Parameters.AddWithValue("@fechaventa", ValorFecha(FECHAVENTA));
					// A decimal comma becomes a point, so "2,5" is sent as "2.5" for the server to
					// convert.
					cmd.Parameters.AddWithValue("@porcentajevalorresidual", ValorNumerico(porcentajeValorResidual.Replace(",", ".")));

				    cmd.CommandText = sql;
				    cmd.ExecuteNonQuery ();

				    myTrans.Commit ();
				    // The return value is the code computed before the transaction, narrowed from
				    // long to int.
				    return  Convert.ToInt32(codactivo);
					
					
					
				}
				catch (Exception ex)
				{
					
					// The rollback names the same transaction that BeginTransaction used. Whether
					// the rollback succeeds or throws a SqlException, the method still returns 0.
					try
					{
						myTrans.Rollback("ActivoFijoInsertar");
					}
					catch (SqlException exc)
					{
						
						if (myTrans.Connection != null)
						{
							return 0;
						}
						
					}
					
					return 0;
					
				}
				finally
				{
					
					// Runs on every path after commit or rollback, so the connection in cnn is
					// closed before the caller sees the result.
					cnn.Close();
					
				}
				
			}


			/// <summary>
			/// Returns true only when both deletions are committed. Any exception yields false.
			/// </summary>
			public bool Eliminar( string valor_de_la_clave_primaria, int codigo_empresa )
			{

				cnn = new SqlConnection();
				ABD abD = new BD.ABD();
				cnn = abD.Abrir();
				SqlCommand cmd = cnn.CreateCommand();
				
				b = DateTime.Parse (Conversions.ToString(DateAndTime.Now), formato);
				strFecha = Conversions.ToString (b);
				
				//Abrimos una nueva transaccion
				myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ActivoFijoEliminar");
				
				//Cremos y asociamos un comando para SQL
				cmd.Connection = cnn;
				cmd.Transaction = myTrans;
				
				try
				{
					
					// The batch removes the asset's REVALUO rows first and then the ActivoFijo
					// row, both limited to the given company. They share one transaction, so
					// either both deletions stand or neither does.
					sql = "";
					sql =
						"DELETE FROM REVALUO WHERE codActivo = @codactivo and  codempresa = " + Conversions.ToString (codigo_empresa)
						+ "\r\n"+ "DELETE FROM ActivoFijo WHERE codActivo = @codactivo"
							+ " and  codempresa = " + Conversions.ToString (codigo_empresa) + "";
					
					// The key is trimmed and sent once as @codactivo, and both DELETE statements
					// in the batch reuse it.
					cmd.Parameters.AddWithValue("@codactivo", valor_de_la_clave_primaria.Trim());
					
					cmd.CommandText = sql;
					cmd.ExecuteNonQuery();
					
					myTrans.Commit();
					return true;
					
				}
				catch (Exception ex)
				{
					
					try
					{
						// As in Insertar, a failed rollback also ends in false.
						myTrans.Rollback("ActivoFijoEliminar");
					}
					catch (SqlException exc)
					{
						
						if (myTrans.Connection != null)
						{
							return false;
						}
						
					}
					
					return false;
					
				}
				finally
				{
					
					cnn.Close();
					
				}
				
				
			}
			
			
			/// <summary>
			/// The parameter order differs from Insertar: here FECHAVENTA comes before codcentro,
			/// so positional callers must follow this signature.
			/// </summary>
			public bool Modificar (int usugra, int codempresa, int codsucursal, int codActivo,
			                       string numactivo, string desactivo, string fecadquisicion,
			                       int codmoneda, string cotizacion1, string cotizacion2, string cuentaactivo, string cuentadeprecia,
			                       string cuentadepreciaacumulada, int codvidautil, string costo, string cohefiactual,
			                       int codproveedor, string codcomprobante, string numcomprobante, string FECHAVENTA, int codcentro, int nodepre, string porcentajeValorResidual)
			{
				cnn = new SqlConnection();
				ABD abD = new BD.ABD();
				cnn = abD.Abrir();
				SqlCommand cmd = cnn.CreateCommand();
				
				if (Conversion.Val (cuentaactivo) == 0) {
				cuentaactivo = "NULL";
				}
				
				if (Conversion.Val (cuentadeprecia) == 0) {
				cuentadeprecia = "NULL";
				}
				
				if (Conversion.Val (cuentadepreciaacumulada) == 0) {
				cuentadepreciaacumulada = "NULL";
				}
				
				// The marker here has no surrounding spaces, which does not matter because
				// ValorFecha trims its input before comparing.
				if (FECHAVENTA == "") {
					FECHAVENTA= "NULL";
				} else {
					FECHAVENTA = " '" + FECHAVENTA +"' ";
				}
				
				double cost = Conversion.Val(costo);
				double porrv = Conversion.Val(porcentajeValorResidual);
				//Abrimos una nueva transaccion
				myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ActivoFijoModificar");

				//Cremos y asociamos un comando para SQL
				cmd.Connection = cnn;
				cmd.Transaction = myTrans;

				// As on insert, Val yields 0 for empty text, so an empty or zero voucher code
				// is stored as NULL.
				if (Conversion.Val(codcomprobante) == 0)
				{
					codcomprobante = "NULL";
				}
				
				try
				{
					sql = "";
					// The row is picked by CODActivo alone, while CODEMPRESA and every other
					// listed column are overwritten and FECGRA is reset to the server time.
					sql =
						"UPDATE ActivoFijo SET CODUSUARIO=" + Conversions.ToString (usugra) + ", CODEMPRESA=" + Conversions.ToString (codempresa)
							+ ", \r\nCODMONEDA = " + Conversions.ToString (codmoneda)+ " , \r\n COTIZACION1 = @cotizacion1, \r\n COTIZACION2 = @cotizacion2, \r\n COSTO = @costo, \r\n COHEFIACTUAL = @cohefiactual, \r\n CUENTAACTIVO = @cuentaactivo, CUENTADEPRECIA = @cuentadeprecia, \r\n CUENTADEPRECIAACUMULADA = @cuentadepreciaacumulada, \r\n CODVIDAUTIL = " + Conversions.ToString (codvidautil)+ ", \r\n NUMACTIVO = @numactivo, DESACTIVO = @desactivo, \r\n FECADQUISICION = @fecadquisicion " + ", \r\n CODPROVEEDOR = " + Conversions.ToString (codproveedor)+ ", \r\n CODCOMPROBANTE = @codcomprobante, \r\n NUMCOMPROBANTE = @numcomprobante, \r\n CODCENTRO = " + Conversions.ToString (codcentro) + ", \r\n CODSUCURSAL = " + Conversions.ToString(codsucursal) + ", \r\n FECHAVENTA =  @fechaventa, \r\n PORCENTAJEVALORRESIDUAL = @porcentajevalorresidual, \r\nNODEPRECIAR = " + Conversions.ToString (nodepre) + ", \r\n FECGRA = GETDATE() WHERE CODActivo = " + Conversions.ToString(codActivo) + " ";

					cmd.Parameters.AddWithValue("@cotizacion1", ValorNumerico(cotizacion1));
					cmd.Parameters.AddWithValue("@cotizacion2", ValorNumerico(cotizacion2));
					cmd.Parameters.AddWithValue("@costo", ValorNumerico(costo));
					cmd.Parameters.AddWithValue("@cohefiactual", ValorNumerico(cohefiactual));
					cmd.Parameters.AddWithValue("@cuentaactivo", ValorNumerico(cuentaactivo));
					cmd.Parameters.AddWithValue("@cuentadeprecia", ValorNumerico(cuentadeprecia));
					cmd.Parameters.AddWithValue("@cuentadepreciaacumulada", ValorNumerico(cuentadepreciaacumulada));
					cmd.Parameters.AddWithValue("@numactivo", numactivo ?? "");
					cmd.Parameters.AddWithValue("@desactivo", desactivo ?? "");
					cmd.Parameters.AddWithValue("@fecadquisicion", fecadquisicion ?? "");
					cmd.Parameters.AddWithValue("@codcomprobante", ValorNumerico(codcomprobante));
					cmd.Parameters.AddWithValue("@numcomprobante", numcomprobante ?? "");
					// Sale date, voucher code and account codes follow the same marker-to-DBNull
					// path as in Insertar.
					cmd.Parameters.AddWithValue("@fechaventa", ValorFecha(FECHAVENTA));
					cmd.Parameters.AddWithValue("@porcentajevalorresidual", ValorNumerico(porcentajeValorResidual.Replace(",", ".")));

					cmd.CommandText = sql;
					cmd.ExecuteNonQuery ();

					myTrans.Commit ();
					return true;
					
				}
				catch (Exception ex)
				{
					// Before the rollback, a modal box shows the sale date, the acquisition date,
					// the SQL text, the error message and the stack trace. The transaction stays
					// open until the user closes the box.
					Interaction.MsgBox("<" + FECHAVENTA + ">" + "\r\n"+ "<" +fecadquisicion + ">" +"\r\n"+ "<" +sql + ">" + "\r\n"+ex.Message+ "\r\n"+ ex.StackTrace, MsgBoxStyle.OkOnly, null);
					// As in Insertar, the method returns false whether or not the rollback itself
					// throws.
					try
					{
						myTrans.Rollback("ActivoFijoModificar");
					}
					catch (SqlException exc)
					{
						
						if (myTrans.Connection != null)
						{
							return false;
						}
						
					}
					
					return false;
					
				}
				finally
				{
					
					cnn.Close();
					
				}
				
			}


			/// <summary>
			/// Returns a DataSet whose single table holds the CODActivo values of one company.
			/// </summary>
			public DataSet DsRecorrerCodigo (long cod_empresa)
			{
				
				//Metodo que devuelve un DataSet con los datos
				
				
				cnn = new SqlConnection();
				ABD abD = new BD.ABD();
				cnn = abD.Abrir();
				
				da = new SqlDataAdapter();
				
				// The company code is written into the SELECT text, and Fill runs on the already
				// open connection, which is closed right after.
				da = new SqlDataAdapter("SELECT CODActivo FROM ActivoFijo WHERE CODEMPRESA = " + Conversions.ToString (cod_empresa) + " ", cnn);
				ds = new DataSet();
				da.Fill (ds);
				
				cnn.Close();
				
				return ds;
				
			}


			/// <summary>
			/// Returns the full record of one asset of one company, with a code and a description
			/// for each related record.
			/// </summary>
			public DataSet DsRecorrerDescripcion (long codigo_de_busqueda, long codigo_empresa)
			{
				
				
				//Metodo que devuelve un DataSet con los datos
				
				
				cnn = new SqlConnection();
				ABD abD = new BD.ABD();
				cnn = abD.Abrir();
				
				da = new SqlDataAdapter();
				
				// @Empre is declared inside the batch so every lookup subquery filters by the same
				// company. Each lookup falls back to '' when nothing matches and is cut to
				// varchar(40). CENTROCOSTO and SUCURSAL are joined in the WHERE clause, so an
				// asset with no matching cost center or branch returns no row.
				da =
						new SqlDataAdapter("declare @Empre numeric(9) set @Empre = " + Conversions.ToString (codigo_empresa) + " \r\n" + "select A.CODUSUARIO, A.CODEMPRESA, isnull(A.codActivo, 0) as codActivo, \r\n"
 							+ "RTRIM(A.NUMACTIVO) AS NUMACTIVO, RTRIM(A.DESACTIVO) AS DESACTIVO, \r\n"
							+ "isnull(A.cuentaactivo, 0) as cuentaactivo, \r\n"
							+ "isnull(A.cuentadeprecia, 0) as cuentadeprecia, \r\n"
							+ "isnull(A.cuentadepreciaacumulada, 0) as cuentadepreciaacumulada, \r\n"
							+ "isnull(rtrim(cast((SELECT PL.numplancuenta \r\n       FROM plancuentas PL where PL.codempresa = @Empre \r\n       and A.cuentaActivo = PL.codplancuenta) as varchar(40))),'')  as NUMCUENTAACTIVO, \r\n"
							+ "isnull(rtrim(cast((SELECT PL.desplancuenta \r\n       FROM plancuentas PL where PL.codempresa = @Empre \r\n       and A.cuentaActivo = PL.codplancuenta) as varchar(40))),'')  as DESCUENTAACTIVO, \r\n"
							+ "isnull(rtrim(cast((SELECT PL.numplancuenta \r\n       FROM plancuentas PL where PL.codempresa = @Empre \r\n       and A.cuentadeprecia = PL.codplancuenta) as varchar(40))),'')  as NUMCUENTADEPRECIA, \r\n"
							+ "isnull(rtrim(cast((SELECT PL.desplancuenta \r\n       FROM plancuentas PL where PL.codempresa = @Empre \r\n       and A.cuentadeprecia = PL.codplancuenta) as varchar(40))),'')  as DESCUENTADEPRECIA, \r\n"
							+ "isnull(rtrim(cast((SELECT PL.numplancuenta \r\n       FROM plancuentas PL where PL.codempresa = @Empre \r\n       and A.cuentadepreciaacumulada = PL.codplancuenta) as varchar(40))),'')  as NUMCUENTADEPRECIAACUMULADA, \r\n"
							+ "isnull(rtrim(cast((SELECT PL.desplancuenta \r\n       FROM plancuentas PL where PL.codempresa = @Empre \r\n       and A.cuentadepreciaacumulada = PL.codplancuenta) as varchar(40))),'')  as DESCUENTADEPRECIAACUMULADA, \r\n"
							+ "isnull(A.codmoneda, 0) as codmoneda, \r\n"
							+ "isnull(rtrim(cast((SELECT M.nummoneda \r\n                   FROM moneda M where M.codempresa = @Empre \r\n                   and A.CODMONEDA = M.CODMONEDA) as varchar(40))),'')  as NUMMONEDA, \r\n"
							+ "isnull(rtrim(cast((SELECT M.desmoneda \r\n                   FROM moneda M where M.codempresa = @Empre \r\n                   and A.CODMONEDA = M.CODMONEDA) as varchar(40))),'')  as DESMONEDA, \r\n"
						 	+ "A.COTIZACION1, A.COTIZACION2, \r\n"
							+ "isnull(A.codvidautil, 0) as codvidautil, \r\n"
							+ "isnull(rtrim(cast((SELECT V.desvidautil \r\n                   FROM vidautil V where V.codempresa = @Empre \r\n                   and A.CODVIDAUTIL = V.CODVIDAUTIL) as varchar(40))),'')  as DESVIDAUTIL, \r\n"
							+ "isnull(rtrim(cast((SELECT V.CANTIDADANHO \r\n                   FROM vidautil V where V.codempresa = @Empre \r\n                   and A.CODVIDAUTIL = V.CODVIDAUTIL) as varchar(40))),'')  as CANTIDADANHO, \r\n"
							+ "isnull(A.codproveedor, 0) as codproveedor, \r\n"
							+ "isnull(rtrim(cast((SELECT P.NUMPROVEEDOR \r\n                   FROM PROVEEDOR P where P.codempresa = @Empre \r\n                   and A.CODPROVEEDOR = P.CODPROVEEDOR) as varchar(40))),'')  as NUMPROVEEDOR, \r\n"
							+ "isnull(rtrim(cast((SELECT RTRIM(P.APELLIDO)+', '+ RTRIM(P.NOMBRE) AS NOMBRE \r\n                   FROM PROVEEDOR P where P.CODEMPRESA = @Empre \r\n                   and A.CODPROVEEDOR = P.CODPROVEEDOR) as varchar(40))),'')  as DESPROVEEDOR, \r\n"
							+ "isnull(A.CODCOMPROBANTE, 0) as codcomprobante, \r\n"
							+ "isnull(rtrim(cast((SELECT T.numtipocompro \r\n                   FROM tipocomprobante T where T.codempresa = @Empre \r\n                   and A.CODCOMPROBANTE = T.CODCOMPROBANTE) as varchar(40))),'')  as NUMTIPOCOMPRO, \r\n"
							+ "isnull(rtrim(cast((SELECT T.descomprobante \r\n                   FROM tipocomprobante T where T.codempresa = @Empre \r\n                   and A.CODCOMPROBANTE = T.CODCOMPROBANTE) as varchar(40))),'')  as DESCOMPROBANTE, \r\n"
							+ "CC.CODCENTRO, RTRIM(CC.NUMCENTRO) AS NUMCENTRO, RTRIM(CC.DESCENTRO) AS DESCENTRO, \r\n"
							+ "S.CODSUCURSAL, RTRIM(S.NUMSUCURSAL) AS NUMSUCURSAL, RTRIM(S.DESSUCURSAL) AS DESSUCURSAL, \r\n"
							+ "RTRIM(A.NUMCOMPROBANTE) AS NUMCOMPROBANTE, A.FECADQUISICION, A.COSTO, A.COHEFIACTUAL, A.FECGRA, FECHAVENTA, ISNULL(A.PORCENTAJEVALORRESIDUAL, 0) AS PORCENTAJEVALORRESIDUAL, ISNULL(VALORRESIDUAL,0) AS VALORRESIDUAL, \r\n"
							+ "ISNULL(A.NODEPRECIAR, 0) AS NODEPRECIAR \r\n"
							+ "FROM ActivoFijo A, CENTROCOSTO CC, SUCURSAL S \r\n"
							+ "WHERE A.CODCENTRO = CC.CODCENTRO \r\n"
							+ " AND A.CODSUCURSAL = S.CODSUCURSAL \r\n"
							+ " AND A.CODActivo = " + Conversions.ToString (codigo_de_busqueda) + " \r\n"
							+ " AND A.CODEMPRESA = @Empre ", cnn);
				// The DataSet gets one table, which is empty when no asset matches the code and
				// company.
				ds = new DataSet();
				da.Fill(ds);
				
				cnn.Close();
				
				return ds;
				
			}


			//Valor de un parametro numerico; el texto NULL se envia como nulo.
			private static object ValorNumerico(string valor)
			{
				// A null value and the marker, with or without surrounding spaces, such as " NULL
				// ", both become DBNull.
				if (valor == null || valor.Trim() == "NULL")
				{
					return DBNull.Value;
				}
				// Any other text is sent trimmed as a string, and the server converts it to the
				// column's type.
				return valor.Trim();
			}


			//Valor de un parametro de fecha armado como 'fecha' o NULL.
			private static object ValorFecha(string valor)
			{
				// A null input is treated as the marker, so it also becomes DBNull.
				string texto = valor == null ? "NULL" : valor.Trim();
				if (texto == "NULL")
				{
					return DBNull.Value;
				}
				// Removes the first and last characters of the trimmed text. For " 'x' ", the
				// trimmed text is "'x'", of length 3, and Substring(1, 1) returns "x".
				return texto.Substring(1, texto.Length - 2);
			}



		
		//Variables
		private string sql;
		/// <summary>
		/// Helper created in the constructor that Insertar uses to get the next asset code.
		/// </summary>
		private Funcion.Funcion sentFuncion;
		private SqlCommand cmd;
		private DataSet ds;
		private SqlDataReader dr;
		private SqlDataAdapter da;
		/// <summary>
		/// Shared by every method, so one instance should serve one call at a time.
		/// </summary>
		private SqlConnection cnn;
		/// <summary>
		/// Holds the transaction of the current Insertar, Eliminar or Modificar call, so the catch
		/// blocks can roll it back.
		/// </summary>
		private SqlTransaction myTrans;
		private Funcion.Cadenas Sentfuncion2;
		private long codactivo;
		private string strFecha;
		private string FECHAVENTA;
		/// <summary>
		/// es-PY culture that Eliminar uses to parse the current date and time.
		/// </summary>
		private CultureInfo formato;
		private DateTime fecha;
		private DateTime b;

		}
		
}
