/*
 * Reads and writes PC, branch, active-range, commission-history and supplier rows in a SQL Server
 * database through one shared connection and one shared command. Insertar, Modificar and Eliminar
 * each run a single parameterized statement on PC inside a named transaction and report success as
 * a bool. Every read clears and refills one of two shared DataTables and returns that same object,
 * so the next read into the same table replaces the rows a caller still holds. Each method opens
 * sqlc through ser.Abrir at the start and calls ser.Cerrar in its finally block. Two calls on one
 * instance at the same time would overwrite each other's parameters and rows.
 */
using System;

namespace SentRangoComprobante
{
    public class RangoComprobante
{
Funcion.Funcion funcion;
/// <summary>
/// Opens and closes sqlc for every method. Abrir must leave the connection open, because Insertar
/// starts a transaction on it right after the call.
/// </summary>
BD.ABD ser;
System.Data.SqlClient.SqlConnection sqlc;
/// <summary>
/// Reused by every method. Each call clears Parameters and sets CommandText and Connection again,
/// so no parameter from an earlier call carries over.
/// </summary>
System.Data.SqlClient.SqlCommand cmd;
/// <summary>
/// Holds the transaction of the latest write. The catch blocks roll it back by the name given when
/// it was begun.
/// </summary>
System.Data.SqlClient.SqlTransaction myTrans;
string sql;
/// <summary>
/// Returned by reference from the code-list reads. Rows.Clear keeps the columns, so columns from an
/// earlier query stay in the schema and hold null in later rows.
/// </summary>
System.Data.DataTable dtCodigo;
/// <summary>
/// Shared in the same way by the detail reads and PANTALLA_RANGOS.
/// </summary>
System.Data.DataTable dtDescripcion;
System.Data.SqlClient.SqlDataReader dr;
System.Data.SqlClient.SqlDataAdapter da;
System.Data.DataSet ds;
System.Data.DataTable dt;

/// <summary>
/// Creates the connection without a connection string. ser.Abrir receives it by ref on every call.
/// </summary>
public RangoComprobante()
{
    funcion = new Funcion.Funcion();
    ser = new BD.ABD();
    dtCodigo = new System.Data.DataTable("CODIGO");
    dtDescripcion = new System.Data.DataTable("DESCRIPCION");
    dt = new System.Data.DataTable();

    cmd = new System.Data.SqlClient.SqlCommand();
    sqlc = new System.Data.SqlClient.SqlConnection();
}

/// <summary>
/// Adds one PC row and returns true once it is committed. Any exception rolls back and returns
/// false, so callers never see the error itself.
/// </summary>
public bool Insertar(string Codigo_Ip, string Descripcion_Pc, string Nombre_Pc, long Codigo_De_Usuario, long Codigo_De_Empresa, long Codigo_Sucursal)
{
    ser.Abrir(ref sqlc);
    // The name passed here must match the one passed to Rollback below.
    myTrans = sqlc.BeginTransaction(System.Data.IsolationLevel.ReadCommitted, "InsertarPc");
    cmd.Connection = sqlc;
    cmd.Transaction = myTrans;

    try
    {
        sql = "";

        // FECGRA takes the server's time from GETDATE(), not the client's clock.
        sql = "INSERT INTO PC(CODUSUARIO, CODEMPRESA,CODSUCURSAL, IP, NOMBRE, DESCRIPCION, FECGRA) VALUES (@codUsuario, @codEmpresa, @codSucursal, @ip, @nombre, @descripcion, GETDATE())";

        cmd.Parameters.Clear();
        cmd.Parameters.AddWithValue("@codUsuario", Codigo_De_Usuario);
        cmd.Parameters.AddWithValue("@codEmpresa", Codigo_De_Empresa);
        cmd.Parameters.AddWithValue("@codSucursal", Codigo_Sucursal);
        // A null string is sent as an empty string. A parameter whose Value is C# null counts as
        // not supplied and makes the statement fail.
        cmd.Parameters.AddWithValue("@ip", Codigo_Ip ?? "");
        cmd.Parameters.AddWithValue("@nombre", Nombre_Pc ?? "");
        cmd.Parameters.AddWithValue("@descripcion", Descripcion_Pc ?? "");
        cmd.CommandText = sql;
        cmd.ExecuteNonQuery();
        myTrans.Commit();
        return true;
    }
    catch (Exception ex)
    {
        try 
        {
            // Failing to roll back also ends in false, so a false result doesn't say whether the
            // rollback happened.
            myTrans.Rollback("InsertarPc");
        }
        catch (System.Data.SqlClient.SqlException sqlex )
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
        // Runs on every path, after the return value is already fixed, so the connection is handed
        // back to ser.Cerrar even on success.
        ser.Cerrar(ref sqlc);
    }
}

/// <summary>
/// Deletes the PC rows whose IP equals Codigo_De_Pc within one company. The affected row count is
/// not checked, so an IP that matches nothing still commits and returns true.
/// </summary>
public bool Eliminar(string Codigo_De_Pc, long Codigo_de_Empresa)
{
    ser.Abrir(ref sqlc);
    myTrans = sqlc.BeginTransaction(System.Data.IsolationLevel.ReadCommitted, "EliminarPc");
    cmd.Connection = sqlc;
    cmd.Transaction = myTrans;

    try
    {
        sql = "";

        // The match uses IP together with CODEMPRESA, so a PC with the same IP under another
        // company is left alone.
        sql = "DELETE FROM PC WHERE IP = @ip AND CODEMPRESA = @codEmpresa";

        cmd.Parameters.Clear();
        cmd.Parameters.AddWithValue("@ip", Codigo_De_Pc ?? "");
        cmd.Parameters.AddWithValue("@codEmpresa", Codigo_de_Empresa);
        cmd.CommandText = sql;
        cmd.ExecuteNonQuery();
        myTrans.Commit();
        return true;
    }
    catch (Exception ex)
    {
               try {
    myTrans.Rollback("EliminarPc");
        }
        catch (System.Data.SqlClient.SqlException sqlex )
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
        ser.Cerrar(ref sqlc);
    }
}

/// <summary>
/// Rewrites the name, description, user, branch and FECGRA of the PC found by IP and company. IP
/// itself is never changed, and zero matched rows still return true.
/// </summary>
public bool Modificar(string Codigo_De_Pc, string Nombre_De_Pc, string Descripcion_De_Pc, long Codigo_De_Usuario, long Codigo_De_Empresa, long Codigo_Sucursal)
{
    ser.Abrir(ref sqlc);
    myTrans = sqlc.BeginTransaction(System.Data.IsolationLevel.ReadCommitted, "ModificarPc");
    cmd.Connection = sqlc;
    cmd.Transaction = myTrans;

    try
    {
        sql = "";
        sql = "UPDATE PC SET DESCRIPCION = @descripcion, NOMBRE = @nombre"
            + ", CODUSUARIO = @codUsuario, CODSUCURSAL = @codSucursal, FECGRA = GETDATE () WHERE IP = @ip and CodEmpresa = @codEmpresa ";

        cmd.Parameters.Clear();
        cmd.Parameters.AddWithValue("@descripcion", Descripcion_De_Pc ?? "");
        cmd.Parameters.AddWithValue("@nombre", Nombre_De_Pc ?? "");
        cmd.Parameters.AddWithValue("@codUsuario", Codigo_De_Usuario);
        cmd.Parameters.AddWithValue("@codSucursal", Codigo_Sucursal);
        cmd.Parameters.AddWithValue("@ip", Codigo_De_Pc ?? "");
        cmd.Parameters.AddWithValue("@codEmpresa", Codigo_De_Empresa);
        cmd.CommandText = sql;
        cmd.ExecuteNonQuery();
        myTrans.Commit();
        return true;
    }
    catch (Exception ex)
    {
        try {
    myTrans.Rollback("ModificarPc");
        }
        catch (System.Data.SqlClient.SqlException sqlex )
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
        ser.Cerrar(ref sqlc);
    }
}

/// <summary>
/// Lists the PCs of one company as trimmed IP, branch and company. Rows are ordered first by
/// branch, then by IP.
/// </summary>
public System.Data.DataTable DsRecorrerCodigo(long Codigo_De_Empresa)
{
    dtCodigo.Rows.Clear();

    ser.Abrir(ref sqlc);
    sql = "";

    sql = "SELECT RTRIM(IP) AS IP, CODSUCURSAL, CODEMPRESA" +
          " FROM PC WHERE CODEMPRESA = @codEmpresa ORDER BY CODSUCURSAL, IP";

    // Any failure from here on is caught and dropped, so the caller gets whatever rows were read,
    // often none. An empty table does not prove that no rows exist.
    try
    {
        cmd.Parameters.Clear();
        cmd.Parameters.AddWithValue("@codEmpresa", Codigo_De_Empresa);
        cmd.CommandText = sql;
        cmd.Connection = sqlc;
        da = new System.Data.SqlClient.SqlDataAdapter(cmd);
        da.Fill(dtCodigo);
    }
    catch (Exception ex)
    {
        
    }
    finally
    {
        ser.Cerrar(ref sqlc);
    }
    return dtCodigo;
}

/// <summary>
/// Fills the shared code table with the company's branch codes from SUCURSAL, in ascending order.
/// </summary>
public System.Data.DataTable DsRecorrerCodigoRANGOSACTIVOS(long Codigo_De_Empresa)
{
    dtCodigo.Rows.Clear();

    ser.Abrir(ref sqlc);
    sql = "";

    sql = "SELECT CODSUCURSAL" +
          " FROM SUCURSAL WHERE CODEMPRESA = @codEmpresa ORDER BY CODSUCURSAL";

    try
    {
        cmd.Parameters.Clear();
        cmd.Parameters.AddWithValue("@codEmpresa", Codigo_De_Empresa);
        cmd.CommandText = sql;
        cmd.Connection = sqlc;
        da = new System.Data.SqlClient.SqlDataAdapter(cmd);
        da.Fill(dtCodigo);
    }
    catch (Exception ex)
    {

    }
    finally
    {
        ser.Cerrar(ref sqlc);
    }
    return dtCodigo;
}

/// <summary>
/// Same shape as the branch list, but it reads RANGOSACTIVOS. A branch with several ranges
/// therefore appears once for each range.
/// </summary>
public System.Data.DataTable recorrer_RANGOSACTIVOS(long Codigo_De_Empresa)
{
    dtCodigo.Rows.Clear();
    ser.Abrir(ref sqlc);
    sql = "";

    sql = "SELECT CODSUCURSAL" +
          " FROM RANGOSACTIVOS WHERE /*CODRANGO= (SELECT MIN(CODRANGO) FROM RANGOSACTIVOS)AND*/ CODEMPRESA = @codEmpresa ORDER BY CODSUCURSAL";
    try
    {
        cmd.Parameters.Clear();
        cmd.Parameters.AddWithValue("@codEmpresa", Codigo_De_Empresa);
        cmd.CommandText = sql;
        cmd.Connection = sqlc;
        da = new System.Data.SqlClient.SqlDataAdapter(cmd);
        da.Fill(dtCodigo);
    }
    catch (Exception ex)
    {

    }
    finally
    {
        ser.Cerrar(ref sqlc);
    }
    return dtCodigo;
}


/// <summary>
/// Returns the detail of one PC, found by IP, company and branch, with its branch's description and
/// number. PC and SUCURSAL are joined in the WHERE clause, so a PC whose branch has no SUCURSAL row
/// comes back empty.
/// </summary>
public System.Data.DataTable DsRecorrerDescripcion(long codSucursal, string Codigo_De_Pc, long Codigo_De_Empresa)
{
    dtDescripcion.Rows.Clear();
    ser.Abrir(ref sqlc);
    sql = "";

    sql = "SELECT RTRIM(P.IP) AS IP, RTRIM(P.NOMBRE) AS NOMBRE, RTRIM(P.DESCRIPCION) AS DESCRIPCION," +
          " ISNULL(P.CODSUCURSAL,0) AS CODSUCURSAL, RTRIM(S.DESSUCURSAL) AS DESSUCURSAL, RTRIM(S.NUMSUCURSAL) AS NUMSUCURSAL" +
          " FROM PC P, SUCURSAL S WHERE P.IP = @ip AND P.CODEMPRESA = @codEmpresa" +
          " AND P.CODSUCURSAL = S.CODSUCURSAL AND P.CODSUCURSAL = @codSucursal ";

    try
    {
        cmd.Parameters.Clear();
        cmd.Parameters.AddWithValue("@ip", Codigo_De_Pc ?? "");
        cmd.Parameters.AddWithValue("@codEmpresa", Codigo_De_Empresa);
        cmd.Parameters.AddWithValue("@codSucursal", codSucursal);
        cmd.Connection = sqlc;
        cmd.CommandText = sql;
        da = new System.Data.SqlClient.SqlDataAdapter(cmd);
        da.Fill(dtDescripcion);
    }
    catch (Exception ex)
    {

    }
    finally
    {
        ser.Cerrar(ref sqlc);
    }
    return dtDescripcion;
}

/// <summary>
/// Returns the branch code, description and number for each active range of one branch. The inner
/// join drops ranges whose branch is missing from SUCURSAL.
/// </summary>
public System.Data.DataTable DsRecorrerDescripcionRANGOSACTIVOS(long codSucursal,  long Codigo_De_Empresa)
{
    dtDescripcion.Rows.Clear();
    ser.Abrir(ref sqlc);
    sql = "";

    sql = "SELECT ISNULL(RA.CODSUCURSAL,0) AS CODSUCURSAL, RTRIM(S.DESSUCURSAL) AS DESSUCURSAL, RTRIM(S.NUMSUCURSAL) AS NUMSUCURSAL" +
          " FROM SUCURSAL S INNER JOIN RANGOSACTIVOS RA ON S.CODSUCURSAL=RA.CODSUCURSAL " +
          " WHERE RA.CODEMPRESA = @codEmpresa" + 
          "  AND RA.CODSUCURSAL = @codSucursal";

    try
    {
        cmd.Parameters.Clear();
        cmd.Parameters.AddWithValue("@codEmpresa", Codigo_De_Empresa);
        cmd.Parameters.AddWithValue("@codSucursal", codSucursal);
        cmd.Connection = sqlc;
        cmd.CommandText = sql;
        da = new System.Data.SqlClient.SqlDataAdapter(cmd);
        da.Fill(dtDescripcion);
    }
    catch (Exception ex)
    {

    }
    finally
    {
        ser.Cerrar(ref sqlc);
    }
    return dtDescripcion;
}

/// <summary>
/// Builds the grid of ranges for one branch: voucher type, printer, RANGO1, RANGO2, ULTIMO, IP,
/// expedition point, stamp number, expiry date, active flag and CODRANGO.
/// </summary>
public System.Data.DataTable PANTALLA_RANGOS(long codSucursal, long Codigo_De_Empresa)
{
    dtDescripcion.Rows.Clear();
    ser.Abrir(ref sqlc);
    sql = "";

    // The branch description and number come from scalar subqueries, so a CODSUCURSAL repeated in
    // SUCURSAL makes the query fail and the table return empty. ACTIVO 1 shows as SI, and any
    // other value, null included, shows as NO. FechaValidez uses style 103, day/month/year, with
    // an empty string when it is null.
    sql = "SELECT ISNULL(RA.CODCOMPROBANTE,0) AS CODCOMPROBANTE, RTRIM(T.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, RTRIM(T.DESCOMPROBANTE) AS DESCOMPROBANTE, " +
          " ISNULL(RTRIM(RA.IMPRESORA),'') AS IMPRESORA, RA.RANGO1, RA.RANGO2, RA.ULTIMO, (SELECT DESSUCURSAL FROM SUCURSAL WHERE CODSUCURSAL = RA.CODSUCURSAL) " +
          "  AS DESCSUCURSAL,RA.CODSUCURSAL,(SELECT NUMSUCURSAL FROM SUCURSAL WHERE CODSUCURSAL = RA.CODSUCURSAL) AS NUMSUCURSAL, RA.IP, ISNULL(RTRIM(RA.PUNTOEXPEDICION),'') AS PUNTOEXPEDICION ," +
          " ISNULL(RTRIM(RA.NroTimbrado),'') AS NROTIMBRADO , ISNULL(CONVERT(VARCHAR(10), RA.FechaValidez, 103),'') AS FECHAVALIDEZ, " +
          "CASE RA.ACTIVO WHEN 1 THEN 'SI' ELSE 'NO' END AS ACTIVO,RA.CODRANGO " +
          " FROM RANGOSACTIVOS RA INNER JOIN TIPOCOMPROBANTE T ON RA.CODCOMPROBANTE = T.CODCOMPROBANTE " +
          " WHERE RA.CODEMPRESA = @codEmpresa" + 
          " AND RA.CODSUCURSAL = @codSucursal";

    try
    {
        cmd.Parameters.Clear();
        cmd.Parameters.AddWithValue("@codEmpresa", Codigo_De_Empresa);
        cmd.Parameters.AddWithValue("@codSucursal", codSucursal);
        cmd.Connection = sqlc;
        cmd.CommandText = sql;
        da = new System.Data.SqlClient.SqlDataAdapter(cmd);
        da.Fill(dtDescripcion);
    }
    catch (Exception ex)
    {

    }
    finally
    {
        ser.Cerrar(ref sqlc);
    }
    return dtDescripcion;
}


/// <summary>
/// Like the branch lookup above, but keyed by one CODRANGO instead of a branch. It yields one row
/// per matching range.
/// </summary>
public System.Data.DataTable DsRecorrerDescripcionRANGOSACTIVOS_BUSCAR(long codRango, long Codigo_De_Empresa)
{
    dtDescripcion.Rows.Clear();
    ser.Abrir(ref sqlc);
    sql = "";

    sql = "SELECT ISNULL(RA.CODSUCURSAL,0) AS CODSUCURSAL, RTRIM(S.DESSUCURSAL) AS DESSUCURSAL, RTRIM(S.NUMSUCURSAL) AS NUMSUCURSAL" +
          " FROM SUCURSAL S INNER JOIN RANGOSACTIVOS RA ON S.CODSUCURSAL=RA.CODSUCURSAL " +
          " WHERE RA.CODEMPRESA = @codEmpresa" +
          "  AND RA.CODRANGO = @codRango";

    try
    {
        cmd.Parameters.Clear();
        cmd.Parameters.AddWithValue("@codEmpresa", Codigo_De_Empresa);
        cmd.Parameters.AddWithValue("@codRango", codRango);
        cmd.Connection = sqlc;
        cmd.CommandText = sql;
        da = new System.Data.SqlClient.SqlDataAdapter(cmd);
        da.Fill(dtDescripcion);
    }
    catch (Exception ex)
    {

    }
    finally
    {
        ser.Cerrar(ref sqlc);
    }
    return dtDescripcion;
}


/// <summary>
/// Returns the company's commission history into the detail table, ordered by start date.
/// </summary>
public System.Data.DataTable DsRecorrerDescripcionPROVEEDORTIMBRADO(long codProveedor, long Codigo_De_Empresa)
{
    dtDescripcion.Rows.Clear();
    ser.Abrir(ref sqlc);
    sql = "";

    // Style 103 formats dates as day/month/year text. An open end date becomes an empty string, so
    // callers can test for '' instead of DBNull.
    sql = @" SELECT H.CODHISTORICO AS CODHISTORICO,
 CONVERT(VARCHAR(10),H.FECHAVIGENCIADESDE, 103) AS FECHAVIGENCIADESDE,
 ISNULL(CONVERT(VARCHAR(10), H.FECHAVIGENCIAHASTA, 103), '') AS FECHAVIGENCIAHASTA, 
 h.PORCENTAJECOMISION AS PORCENTAJECOMISION 
 FROM HISTORICOCOMISIONCOMPRAS H 
 WHERE CODEMPRESA = @codEmpresa  ORDER BY H.FECHAVIGENCIADESDE";

    try
    {
        cmd.Parameters.Clear();
        cmd.Parameters.AddWithValue("@codEmpresa", Codigo_De_Empresa);
        cmd.Connection = sqlc;
        cmd.CommandText = sql;
        da = new System.Data.SqlClient.SqlDataAdapter(cmd);
        da.Fill(dtDescripcion);
    }
    catch (Exception ex)
    {

    }
    finally
    {
        ser.Cerrar(ref sqlc);
    }
    return dtDescripcion;
}


/// <summary>
/// Runs the same history query as the method above, but fills the code table instead of the detail
/// table.
/// </summary>
public System.Data.DataTable DsRecorrerCodigoPROVEEDORTIMBRADO(long Codigo_De_Empresa)
{
    dtCodigo.Rows.Clear();

    ser.Abrir(ref sqlc);
    sql = "";

    sql = @" SELECT H.CODHISTORICO AS CODHISTORICO,
 CONVERT(VARCHAR(10),H.FECHAVIGENCIADESDE, 103) AS FECHAVIGENCIADESDE,
 ISNULL(CONVERT(VARCHAR(10), H.FECHAVIGENCIAHASTA, 103), '') AS FECHAVIGENCIAHASTA, 
 h.PORCENTAJECOMISION AS PORCENTAJECOMISION 
 FROM HISTORICOCOMISIONCOMPRAS H 
 WHERE CODEMPRESA = @codEmpresa  ORDER BY H.FECHAVIGENCIADESDE";

    try
    {
        cmd.Parameters.Clear();
        cmd.Parameters.AddWithValue("@codEmpresa", Codigo_De_Empresa);
        cmd.CommandText = sql;
        cmd.Connection = sqlc;
        da = new System.Data.SqlClient.SqlDataAdapter(cmd);
        da.Fill(dtCodigo);
    }
    catch (Exception ex)
    {

    }
    finally
    {
        ser.Cerrar(ref sqlc);
    }
    return dtCodigo;
}

/// <summary>
/// Lists only CODHISTORICO, renamed to CODIGO, for the company, in no guaranteed order because
/// there is no ORDER BY.
/// </summary>
public System.Data.DataTable recorrer_PROVEEDORTIMBRADO(long Codigo_De_Empresa)
{
    dtCodigo.Rows.Clear();
    ser.Abrir(ref sqlc);
    sql = "";

     sql = "SELECT CODHISTORICO AS CODIGO" +
          " FROM HISTORICOCOMISIONCOMPRAS E \r\n" +
          "WHERE E.CODEMPRESA = @codEmpresa ";
    try
    {
        cmd.Parameters.Clear();
        cmd.Parameters.AddWithValue("@codEmpresa", Codigo_De_Empresa);
        cmd.CommandText = sql;
        cmd.Connection = sqlc;
        da = new System.Data.SqlClient.SqlDataAdapter(cmd);
        da.Fill(dtCodigo);
    }
    catch (Exception ex)
    {

    }
    finally
    {
        ser.Cerrar(ref sqlc);
    }
    return dtCodigo;
}


/// <summary>
/// Returns code, surname and number for a supplier that has PROVEEDORTIMBRADO rows in the company.
/// The result has one row per such row, and none when the supplier has no stamp entry.
/// </summary>
public System.Data.DataTable DsRecorrerDescripcionPROVEEDORTIMBRADO_BUSCAR(long codProveedor, long Codigo_De_Empresa)
{
    dtDescripcion.Rows.Clear();
    ser.Abrir(ref sqlc);
    sql = "";

    sql = "SELECT ISNULL(PT.CODPROVEEDOR,0) AS CODPROVEEDOR, RTRIM(P.APELLIDO) AS APELLIDO, RTRIM(P.NUMPROVEEDOR) AS NUMPROVEEDOR" +
          " FROM PROVEEDOR P INNER JOIN PROVEEDORTIMBRADO PT ON P.CODPROVEEDOR=PT.CODPROVEEDOR " +
          " WHERE PT.CODEMPRESA = @codEmpresa" +
          "  AND PT.CODPROVEEDOR = @codProveedor";

    try
    {
        cmd.Parameters.Clear();
        cmd.Parameters.AddWithValue("@codEmpresa", Codigo_De_Empresa);
        cmd.Parameters.AddWithValue("@codProveedor", codProveedor);
        cmd.Connection = sqlc;
        cmd.CommandText = sql;
        da = new System.Data.SqlClient.SqlDataAdapter(cmd);
        da.Fill(dtDescripcion);
    }
    catch (Exception ex)
    {

    }
    finally
    {
        ser.Cerrar(ref sqlc);
    }
    return dtDescripcion;
}

    }
}
