/*
 * Holds one row of the afiBienes table in private fields and moves it to and from SQL Server,
 * along with a few queries on the related afiMovimientos, afiStock and remDepartamentos tables. A
 * caller sets the key first: Id for Leer, Grabar, Eliminar and the movement and stock methods, or
 * CodigoBarra for LeerCodBarra. Leer or LeerCodBarra then fills every field from the returned row,
 * and Grabar sends every field back through an upsert procedure. Each method opens its own
 * connection from MdlVariables.StrCon and the using blocks close it before returning, so no
 * connection or transaction spans two calls. Every database method except Leer and LeerCodBarra
 * catches exceptions and reports failure through its return value.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Record class whose only state is the private fields below; the instance holds no open
    /// connection between calls, so it can be kept and reused across many reads and writes.
    /// </summary>
    public class ClsAfiBienes
    {
        /// <summary>
        /// Each of the 31 fields maps to the column of the same name that Leer and LeerCodBarra
        /// read, and to the parameter of the same name that Grabar sends; a new column needs a line
        /// in all three places.
        /// </summary>
        private int _id;
        private string _nombre;
        private string _descripcion;
        private string _numeroSerie;
        private string _codigoBarra;
        private string _codigoInterno;
        private int _uniNeg;
        private DateTime _fechaCompra;
        private decimal _costoCompra;
        private int _vidaUtil;
        private decimal _valorResidual;
        private int _metodoDepreciacion;
        private int _grupo;
        private int _subgrupo;
        private int _ubicacion;
        private int _responsable;
        private int _estado;
        private DateTime _fechaUltimaDepreciacion;
        private bool _manejaMantencion;
        private bool _permiteMovimiento;
        private string _cuentaContable;
        private int _rutCyV;
        private int _tipoDocCyV;
        private int _numDocCyV;
        private string _codbus;
        private int _orderCompra;
        private int _enMantenimiento;
        private int _departamento;
        private bool _deBaja;
        private DateTime _fechaIngreso;
        private string _loging;
        /// <summary>
        /// Only the three dates and _loging get explicit values; the other strings start as null
        /// and the numbers and flags start at 0 or false until a read or a setter changes them.
        /// </summary>
        public ClsAfiBienes()
        {
            // Conversions.ToDate parses this text using the current culture; day and month are
            // both 1, so the result is 1 January 1900 whichever order the culture uses, and it
            // serves as the "no date" value until a read replaces it.
            _fechaCompra = Conversions.ToDate("01-01-1900");
            _fechaUltimaDepreciacion = Conversions.ToDate("01-01-1900");
            _fechaIngreso = Conversions.ToDate("01-01-1900");
            _loging = "";
        }

        /// <summary>
        /// Id is the key for Leer, Grabar, Eliminar and every movement and stock method, so set it
        /// before calling them; the setters only store values and never touch the database.
        /// </summary>
        public int Id
        {
            get
            {
                return _id;
            }

            set
            {
                _id = value;
            }
        }

        public string Nombre
        {
            get
            {
                return _nombre;
            }

            set
            {
                _nombre = value;
            }
        }

        public string Descripcion
        {
            get
            {
                return _descripcion;
            }

            set
            {
                _descripcion = value;
            }
        }

        public string NumeroSerie
        {
            get
            {
                return _numeroSerie;
            }

            set
            {
                _numeroSerie = value;
            }
        }

        public string CodigoInterno
        {
            get
            {
                return _codigoInterno;
            }

            set
            {
                _codigoInterno = value;
            }
        }

        /// <summary>
        /// Stays at the constructor's 1900 value unless it is set or the column is non-NULL in a
        /// read, and Grabar sends that value to the procedure as is.
        /// </summary>
        public DateTime FechaCompra
        {
            get
            {
                return _fechaCompra;
            }

            set
            {
                _fechaCompra = value;
            }
        }

        public decimal CostoCompra
        {
            get
            {
                return _costoCompra;
            }

            set
            {
                _costoCompra = value;
            }
        }

        public int VidaUtil
        {
            get
            {
                return _vidaUtil;
            }

            set
            {
                _vidaUtil = value;
            }
        }

        public decimal ValorResidual
        {
            get
            {
                return _valorResidual;
            }

            set
            {
                _valorResidual = value;
            }
        }

        public int MetodoDepreciacion
        {
            get
            {
                return _metodoDepreciacion;
            }

            set
            {
                _metodoDepreciacion = value;
            }
        }

        public int Grupo
        {
            get
            {
                return _grupo;
            }

            set
            {
                _grupo = value;
            }
        }

        public int Subgrupo
        {
            get
            {
                return _subgrupo;
            }

            set
            {
                _subgrupo = value;
            }
        }

        /// <summary>
        /// ActualizarStock matches the afiStock row on this value together with Id, so it must hold
        /// the location whose stock should change.
        /// </summary>
        public int Ubicacion
        {
            get
            {
                return _ubicacion;
            }

            set
            {
                _ubicacion = value;
            }
        }

        public int Responsable
        {
            get
            {
                return _responsable;
            }

            set
            {
                _responsable = value;
            }
        }

        public int Estado
        {
            get
            {
                return _estado;
            }

            set
            {
                _estado = value;
            }
        }

        public DateTime FechaUltimaDepreciacion
        {
            get
            {
                return _fechaUltimaDepreciacion;
            }

            set
            {
                _fechaUltimaDepreciacion = value;
            }
        }

        public bool ManejaMantencion
        {
            get
            {
                return _manejaMantencion;
            }

            set
            {
                _manejaMantencion = value;
            }
        }

        public bool PermiteMovimiento
        {
            get
            {
                return _permiteMovimiento;
            }

            set
            {
                _permiteMovimiento = value;
            }
        }

        public string CuentaContable
        {
            get
            {
                return _cuentaContable;
            }

            set
            {
                _cuentaContable = value;
            }
        }

        public int RutCyV
        {
            get
            {
                return _rutCyV;
            }

            set
            {
                _rutCyV = value;
            }
        }

        public int TipoDocCyV
        {
            get
            {
                return _tipoDocCyV;
            }

            set
            {
                _tipoDocCyV = value;
            }
        }

        public int NumDocCyV
        {
            get
            {
                return _numDocCyV;
            }

            set
            {
                _numDocCyV = value;
            }
        }

        public string Codbus
        {
            get
            {
                return _codbus;
            }

            set
            {
                _codbus = value;
            }
        }

        public int OrderCompra
        {
            get
            {
                return _orderCompra;
            }

            set
            {
                _orderCompra = value;
            }
        }

        /// <summary>
        /// LeerCodBarra looks up the row by this value instead of by Id.
        /// </summary>
        public string CodigoBarra
        {
            get
            {
                return _codigoBarra;
            }

            set
            {
                _codigoBarra = value;
            }
        }

        public int UniNeg
        {
            get
            {
                return _uniNeg;
            }

            set
            {
                _uniNeg = value;
            }
        }

        public int EnMantenimiento
        {
            get
            {
                return _enMantenimiento;
            }

            set
            {
                _enMantenimiento = value;
            }
        }

        /// <summary>
        /// LeerDepartamento looks up the description in remDepartamentos by this value.
        /// </summary>
        public int Departamento
        {
            get
            {
                return _departamento;
            }

            set
            {
                _departamento = value;
            }
        }

        public bool DeBaja
        {
            get
            {
                return _deBaja;
            }

            set
            {
                _deBaja = value;
            }
        }

        public DateTime FechaIngreso
        {
            get
            {
                return _fechaIngreso;
            }

            set
            {
                _fechaIngreso = value;
            }
        }

        /// <summary>
        /// Starts as an empty string rather than null, unlike the other string fields.
        /// </summary>
        public string Loging
        {
            get
            {
                return _loging;
            }

            set
            {
                _loging = value;
            }
        }

        /// <summary>
        /// Fills the fields from the row that sp_AfiBienes_Sel returns for Id and reports whether a
        /// row came back; with no catch here, connection and conversion errors reach the caller.
        /// </summary>
        public bool Leer()
        {
            using (SqlConnection conn = new SqlConnection(MdlVariables.StrCon))
            using (SqlCommand cmd = new SqlCommand("sp_AfiBienes_Sel", conn))
            {
                cmd.CommandType = CommandType.StoredProcedure;
                // The key is bound as a parameter, so only Id must be set before this call.
                cmd.Parameters.AddWithValue("@id", Id);
                conn.Open();
                using (SqlDataReader rdr = cmd.ExecuteReader())
                {
                    // Only the first row is read; if the procedure returns more, the rest are
                    // ignored.
                    if (rdr.Read())
                    {
                        // Each column is copied only when it is not NULL, so a NULL leaves the
                        // field as it was, for example the constructor's 1900 date or a value from
                        // an earlier read on this same instance.
                        if (!Information.IsDBNull(rdr["id"])) _id = Convert.ToInt32(rdr["id"]);
                        if (!Information.IsDBNull(rdr["nombre"])) _nombre = Convert.ToString(rdr["nombre"]);
                        if (!Information.IsDBNull(rdr["descripcion"])) _descripcion = Convert.ToString(rdr["descripcion"]);
                        if (!Information.IsDBNull(rdr["numeroSerie"])) _numeroSerie = Convert.ToString(rdr["numeroSerie"]);
                        if (!Information.IsDBNull(rdr["codigoBarra"])) _codigoBarra = Convert.ToString(rdr["codigoBarra"]);
                        if (!Information.IsDBNull(rdr["codigoInterno"])) _codigoInterno = Convert.ToString(rdr["codigoInterno"]);
                        if (!Information.IsDBNull(rdr["uniNeg"])) _uniNeg = Convert.ToInt32(rdr["uniNeg"]);
                        if (!Information.IsDBNull(rdr["fechaCompra"])) _fechaCompra = Convert.ToDateTime(rdr["fechaCompra"]);
                        if (!Information.IsDBNull(rdr["costoCompra"])) _costoCompra = Convert.ToDecimal(rdr["costoCompra"]);
                        if (!Information.IsDBNull(rdr["vidaUtil"])) _vidaUtil = Convert.ToInt32(rdr["vidaUtil"]);
                        if (!Information.IsDBNull(rdr["valorResidual"])) _valorResidual = Convert.ToDecimal(rdr["valorResidual"]);
                        if (!Information.IsDBNull(rdr["metodoDepreciacion"])) _metodoDepreciacion = Convert.ToInt32(rdr["metodoDepreciacion"]);
                        if (!Information.IsDBNull(rdr["grupo"])) _grupo = Convert.ToInt32(rdr["grupo"]);
                        if (!Information.IsDBNull(rdr["subgrupo"])) _subgrupo = Convert.ToInt32(rdr["subgrupo"]);
                        if (!Information.IsDBNull(rdr["ubicacion"])) _ubicacion = Convert.ToInt32(rdr["ubicacion"]);
                        if (!Information.IsDBNull(rdr["responsable"])) _responsable = Convert.ToInt32(rdr["responsable"]);
                        if (!Information.IsDBNull(rdr["estado"])) _estado = Convert.ToInt32(rdr["estado"]);
                        if (!Information.IsDBNull(rdr["fechaUltimaDepreciacion"])) _fechaUltimaDepreciacion = Convert.ToDateTime(rdr["fechaUltimaDepreciacion"]);
                        if (!Information.IsDBNull(rdr["manejaMantencion"])) _manejaMantencion = Convert.ToBoolean(rdr["manejaMantencion"]);
                        if (!Information.IsDBNull(rdr["permiteMovimiento"])) _permiteMovimiento = Convert.ToBoolean(rdr["permiteMovimiento"]);
                        if (!Information.IsDBNull(rdr["cuentaContable"])) _cuentaContable = Convert.ToString(rdr["cuentaContable"]);
                        if (!Information.IsDBNull(rdr["rutCyV"])) _rutCyV = Convert.ToInt32(rdr["rutCyV"]);
                        if (!Information.IsDBNull(rdr["tipoDocCyV"])) _tipoDocCyV = Convert.ToInt32(rdr["tipoDocCyV"]);
                        if (!Information.IsDBNull(rdr["numDocCyV"])) _numDocCyV = Convert.ToInt32(rdr["numDocCyV"]);
                        if (!Information.IsDBNull(rdr["codbus"])) _codbus = Convert.ToString(rdr["codbus"]);
                        if (!Information.IsDBNull(rdr["orderCompra"])) _orderCompra = Convert.ToInt32(rdr["orderCompra"]);
                        if (!Information.IsDBNull(rdr["enMantenimiento"])) _enMantenimiento = Convert.ToInt32(rdr["enMantenimiento"]);
                        if (!Information.IsDBNull(rdr["departamento"])) _departamento = Convert.ToInt32(rdr["departamento"]);
                        // Conversions.ToBoolean is the Visual Basic conversion and also accepts
                        // numeric strings such as "1", which Convert.ToBoolean used on the other
                        // flags would reject.
                        if (!Information.IsDBNull(rdr["deBaja"])) _deBaja = Conversions.ToBoolean(rdr["deBaja"]);
                        if (!Information.IsDBNull(rdr["fechaIngreso"])) _fechaIngreso = Convert.ToDateTime(rdr["fechaIngreso"]);
                        if (!Information.IsDBNull(rdr["loging"])) _loging = Convert.ToString(rdr["loging"]);
                        return true;
                    }
                    else
                    {
                        // When no row matches, the fields keep their previous values and only the
                        // false result shows that nothing was loaded.
                        return false;
                    }
                }
            }
        }

        /// <summary>
        /// Same field mapping as Leer, but the row is found by CodigoBarra with an inline query on
        /// afiBienes, and exceptions likewise propagate to the caller.
        /// </summary>
        public bool LeerCodBarra()
        {
            using (SqlConnection conn = new SqlConnection(MdlVariables.StrCon))
            using (SqlCommand cmd = new SqlCommand("SELECT * FROM afiBienes WHERE codigoBarra = @codigoBarra", conn))
            {
                cmd.CommandType = CommandType.Text;
                // A null CodigoBarra is sent as an empty string, so the query then matches rows
                // whose code is empty rather than failing on a missing parameter value.
                cmd.Parameters.AddWithValue("@codigoBarra", (object)CodigoBarra ?? "");
                conn.Open();
                using (SqlDataReader rdr = cmd.ExecuteReader())
                {
                    // If several rows share the code, only the first one returned is loaded, and
                    // SQL Server gives no defined order here because the query has no ORDER BY.
                    if (rdr.Read())
                    {
                        if (!Information.IsDBNull(rdr["id"])) _id = Convert.ToInt32(rdr["id"]);
                        if (!Information.IsDBNull(rdr["nombre"])) _nombre = Convert.ToString(rdr["nombre"]);
                        if (!Information.IsDBNull(rdr["descripcion"])) _descripcion = Convert.ToString(rdr["descripcion"]);
                        if (!Information.IsDBNull(rdr["numeroSerie"])) _numeroSerie = Convert.ToString(rdr["numeroSerie"]);
                        if (!Information.IsDBNull(rdr["codigoBarra"])) _codigoBarra = Convert.ToString(rdr["codigoBarra"]);
                        if (!Information.IsDBNull(rdr["codigoInterno"])) _codigoInterno = Convert.ToString(rdr["codigoInterno"]);
                        if (!Information.IsDBNull(rdr["uniNeg"])) _uniNeg = Convert.ToInt32(rdr["uniNeg"]);
                        if (!Information.IsDBNull(rdr["fechaCompra"])) _fechaCompra = Convert.ToDateTime(rdr["fechaCompra"]);
                        if (!Information.IsDBNull(rdr["costoCompra"])) _costoCompra = Convert.ToDecimal(rdr["costoCompra"]);
                        if (!Information.IsDBNull(rdr["vidaUtil"])) _vidaUtil = Convert.ToInt32(rdr["vidaUtil"]);
                        if (!Information.IsDBNull(rdr["valorResidual"])) _valorResidual = Convert.ToDecimal(rdr["valorResidual"]);
                        if (!Information.IsDBNull(rdr["metodoDepreciacion"])) _metodoDepreciacion = Convert.ToInt32(rdr["metodoDepreciacion"]);
                        if (!Information.IsDBNull(rdr["grupo"])) _grupo = Convert.ToInt32(rdr["grupo"]);
                        if (!Information.IsDBNull(rdr["subgrupo"])) _subgrupo = Convert.ToInt32(rdr["subgrupo"]);
                        if (!Information.IsDBNull(rdr["ubicacion"])) _ubicacion = Convert.ToInt32(rdr["ubicacion"]);
                        if (!Information.IsDBNull(rdr["responsable"])) _responsable = Convert.ToInt32(rdr["responsable"]);
                        if (!Information.IsDBNull(rdr["estado"])) _estado = Convert.ToInt32(rdr["estado"]);
                        if (!Information.IsDBNull(rdr["fechaUltimaDepreciacion"])) _fechaUltimaDepreciacion = Convert.ToDateTime(rdr["fechaUltimaDepreciacion"]);
                        if (!Information.IsDBNull(rdr["manejaMantencion"])) _manejaMantencion = Convert.ToBoolean(rdr["manejaMantencion"]);
                        if (!Information.IsDBNull(rdr["permiteMovimiento"])) _permiteMovimiento = Convert.ToBoolean(rdr["permiteMovimiento"]);
                        if (!Information.IsDBNull(rdr["cuentaContable"])) _cuentaContable = Convert.ToString(rdr["cuentaContable"]);
                        if (!Information.IsDBNull(rdr["rutCyV"])) _rutCyV = Convert.ToInt32(rdr["rutCyV"]);
                        if (!Information.IsDBNull(rdr["tipoDocCyV"])) _tipoDocCyV = Convert.ToInt32(rdr["tipoDocCyV"]);
                        if (!Information.IsDBNull(rdr["numDocCyV"])) _numDocCyV = Convert.ToInt32(rdr["numDocCyV"]);
                        if (!Information.IsDBNull(rdr["codbus"])) _codbus = Convert.ToString(rdr["codbus"]);
                        if (!Information.IsDBNull(rdr["orderCompra"])) _orderCompra = Convert.ToInt32(rdr["orderCompra"]);
                        if (!Information.IsDBNull(rdr["enMantenimiento"])) _enMantenimiento = Convert.ToInt32(rdr["enMantenimiento"]);
                        if (!Information.IsDBNull(rdr["departamento"])) _departamento = Convert.ToInt32(rdr["departamento"]);
                        if (!Information.IsDBNull(rdr["deBaja"])) _deBaja = Conversions.ToBoolean(rdr["deBaja"]);
                        if (!Information.IsDBNull(rdr["fechaIngreso"])) _fechaIngreso = Convert.ToDateTime(rdr["fechaIngreso"]);
                        if (!Information.IsDBNull(rdr["loging"])) _loging = Convert.ToString(rdr["loging"]);
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
            }
        }

        /// <summary>
        /// Proposes the next id as the current maximum plus one; for example a highest id of 41
        /// returns 42, and an empty table returns 1 because ISNULL turns the NULL maximum into 0.
        /// </summary>
        public int ObtenerUltimoId()
        {
            int getId = default;
            int LastId = 0;
            try
            {
                using (SqlConnection conn = new SqlConnection(MdlVariables.StrCon))
                {
                    // The value is only read, not reserved, so two callers that run this before
                    // either saves will get the same number.
                    string qst = "SELECT ISNULL(MAX(id), 0) FROM afiBienes";
                    using (SqlCommand cmd = new SqlCommand(qst, conn))
                    {
                        conn.Open();
                        LastId = Convert.ToInt32(cmd.ExecuteScalar());
                        // checked makes an int.MaxValue maximum raise OverflowException instead of
                        // wrapping to a negative id, and the catch below turns that into -1.
                        getId = checked(LastId + 1);
                    }
                }
            }
            catch (Exception ex)
            {
                // -1 is the failure signal, for an overflow or a connection or query error alike,
                // and it can never be a real next id since a successful call always returns at
                // least 1.
                getId = -1;
            }
            return getId;
        }

        /// <summary>
        /// Sends every field to sp_afiBienes_Upsert, which receives Id together with the other
        /// values; the method returns true when the call runs without an exception and false on any
        /// error.
        /// </summary>
        public bool Grabar()
        {
            bool getRetorno = default;
            try
            {
                using (SqlConnection conn = new SqlConnection(MdlVariables.StrCon))
                using (SqlCommand comm = new SqlCommand("sp_afiBienes_Upsert", conn))
                {
                    comm.CommandType = CommandType.StoredProcedure;
                    // AddWithValue infers each SQL type from the .NET value, so the parameter
                    // types follow the field types declared above.
                    comm.Parameters.AddWithValue("@id", Id);
                    comm.Parameters.AddWithValue("@nombre", Nombre);
                    comm.Parameters.AddWithValue("@descripcion", Descripcion);
                    comm.Parameters.AddWithValue("@numeroSerie", NumeroSerie);
                    comm.Parameters.AddWithValue("@codigoBarra", CodigoBarra);
                    comm.Parameters.AddWithValue("@codigoInterno", CodigoInterno);
                    comm.Parameters.AddWithValue("@uniNeg", UniNeg);
                    comm.Parameters.AddWithValue("@fechaCompra", FechaCompra);
                    comm.Parameters.AddWithValue("@costoCompra", CostoCompra);
                    comm.Parameters.AddWithValue("@vidaUtil", VidaUtil);
                    comm.Parameters.AddWithValue("@valorResidual", ValorResidual);
                    comm.Parameters.AddWithValue("@metodoDepreciacion", MetodoDepreciacion);
                    comm.Parameters.AddWithValue("@grupo", Grupo);
                    comm.Parameters.AddWithValue("@subgrupo", Subgrupo);
                    comm.Parameters.AddWithValue("@ubicacion", Ubicacion);
                    comm.Parameters.AddWithValue("@responsable", Responsable);
                    comm.Parameters.AddWithValue("@estado", Estado);
                    comm.Parameters.AddWithValue("@fechaUltimaDepreciacion", FechaUltimaDepreciacion);
                    comm.Parameters.AddWithValue("@manejaMantencion", ManejaMantencion);
                    comm.Parameters.AddWithValue("@permiteMovimiento", PermiteMovimiento);
                    comm.Parameters.AddWithValue("@cuentaContable", CuentaContable);
                    comm.Parameters.AddWithValue("@rutCyV", RutCyV);
                    comm.Parameters.AddWithValue("@tipoDocCyV", TipoDocCyV);
                    comm.Parameters.AddWithValue("@numDocCyV", NumDocCyV);
                    comm.Parameters.AddWithValue("@codbus", Codbus);
                    comm.Parameters.AddWithValue("@orderCompra", OrderCompra);
                    comm.Parameters.AddWithValue("@enMantenimiento", EnMantenimiento);
                    comm.Parameters.AddWithValue("@departamento", Departamento);
                    comm.Parameters.AddWithValue("@deBaja", DeBaja);
                    comm.Parameters.AddWithValue("@fechaIngreso", FechaIngreso);
                    comm.Parameters.AddWithValue("@loging", Loging);
                    conn.Open();
                    comm.ExecuteNonQuery();
                    // true only means the command completed; the row count from ExecuteNonQuery is
                    // not checked.
                    getRetorno = true;
                }
            }
            catch (Exception ex)
            {
                getRetorno = false;
            }
            return getRetorno;
        }

        /// <summary>
        /// Runs sp_AfiBienes_Del for Id and returns true when it completes without an exception,
        /// whether or not a row was removed; movement and stock rows are deleted separately through
        /// EliminarMovimiento and EliminarStock.
        /// </summary>
        public bool Eliminar()
        {
            bool getResult = default;
            try
            {
                using (SqlConnection conn = new SqlConnection(MdlVariables.StrCon))
                using (SqlCommand comm = new SqlCommand("sp_AfiBienes_Del", conn))
                {
                    comm.CommandType = CommandType.StoredProcedure;
                    comm.Parameters.AddWithValue("@id", Id);
                    conn.Open();
                    comm.ExecuteNonQuery();
                    getResult = true;
                }
            }
            catch (Exception ex)
            {
                getResult = false;
            }
            return getResult;
        }

        /// <summary>
        /// Builds a DataSet named "Datos" with an "Empresa" table from sp_cotPlantilla_Empresa and
        /// a "Bien" table from sp_conPlanillaBienes for _id. Any error returns an empty DataSet, so
        /// callers never receive null.
        /// </summary>
        public DataSet DS_PlanillaBienes()
        {
            DataSet getResult = default;
            try
            {
                var DS = new DataSet();
                string strSQL = "";
                using (SqlConnection conn = new SqlConnection(MdlVariables.StrCon))
                {
                    conn.Open();
                    // The adapter is created with empty text and its SelectCommand text is
                    // replaced before each Fill, so one adapter serves both queries on the same
                    // open connection.
                    var ldAdatador = new SqlDataAdapter(strSQL, conn);
                    DS.DataSetName = "Datos";
                    // The text is a batch that starts with a procedure name, so SQL Server runs
                    // the procedure and passes the appended value as its first positional
                    // argument.
                    strSQL = "sp_cotPlantilla_Empresa " + MdlVariables.rutempresa.ToString();
                    ldAdatador.SelectCommand.CommandText = strSQL;
                    ldAdatador.Fill(DS, "Empresa");
                    // Uses the _id field directly, so Id must be set before this call; a Leer
                    // beforehand is not needed.
                    strSQL = "sp_conPlanillaBienes " + Conversions.ToString(_id);
                    ldAdatador.SelectCommand.CommandText = strSQL;
                    ldAdatador.Fill(DS, "Bien");
                }
                getResult = DS;
            }
            catch (Exception ex)
            {
                // A partly filled DataSet is dropped here, so the caller gets either both tables
                // or none.
                getResult = new DataSet();
            }
            return getResult;
        }

        /// <summary>
        /// Same shape as DS_PlanillaBienes, but the "Bien" table comes from
        /// sp_afiListarInventarioMINEDUC with four positional arguments: _id, periodo,
        /// MdlVariables.grupoInforme and unineg, in that order.
        /// </summary>
        public DataSet DS_PlanillaInventarioMINEDUC(int periodo, int unineg)
        {
            DataSet getResult = default;
            try
            {
                var DS = new DataSet();
                string strSQL = "";
                ClsParametrosCon parametros = new ClsParametrosCon(MdlVariables.StrCon);
                parametros.Leer();
                using (SqlConnection conn = new SqlConnection(MdlVariables.StrCon))
                {
                    conn.Open();
                    var ldAdatador = new SqlDataAdapter(strSQL, conn);
                    DS.DataSetName = "Datos";
                    strSQL = "sp_cotPlantilla_Empresa " + MdlVariables.rutempresa.ToString();
                    ldAdatador.SelectCommand.CommandText = strSQL;
                    ldAdatador.Fill(DS, "Empresa");
                    // For example, _id 7, periodo 3, a grupoInforme that formats as 2 and unineg 1
                    // give "sp_afiListarInventarioMINEDUC 7, 3, 2, 1"; the argument order must
                    // match the procedure's parameter order.
                    strSQL = string.Format("sp_afiListarInventarioMINEDUC {0}, {1}, {2}, {3}", _id, periodo, MdlVariables.grupoInforme, unineg);
                    ldAdatador.SelectCommand.CommandText = strSQL;
                    ldAdatador.Fill(DS, "Bien");
                }
                getResult = DS;
            }
            catch (Exception ex)
            {
                getResult = new DataSet();
            }
            return getResult;
        }

        /// <summary>
        /// Returns the remDepartamentos description for Departamento: an empty string when no row
        /// matches or an error occurs, and null when the matching row's description is NULL, since
        /// Retorno starts as null.
        /// </summary>
        public string LeerDepartamento()
        {
            string Retorno = default;
            try
            {
                using (SqlConnection conn = new SqlConnection(MdlVariables.StrCon))
                using (SqlCommand cmd = new SqlCommand("SELECT * FROM remDepartamentos WHERE idDepartamento = @idDepartamento", conn))
                {
                    cmd.CommandType = CommandType.Text;
                    cmd.Parameters.AddWithValue("@idDepartamento", this.Departamento);
                    conn.Open();
                    using (SqlDataReader rdr = cmd.ExecuteReader())
                    {
                        // Only the first matching row is used if the department id is repeated.
                        if (rdr.Read())
                        {
                            if (!Information.IsDBNull(rdr["descripcion"]))
                                Retorno = Conversions.ToString(rdr["descripcion"]);
                            return Retorno;
                        }
                        else
                        {
                            // No matching department gives "" instead of null, so callers can tell
                            // "not found" from a NULL description only by this difference.
                            return "";
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                Retorno = "";
            }
            return Retorno;
        }

        /// <summary>
        /// Reports whether the asset has any movement other than its entry row: true when the count
        /// is above 0, false when it is 0 or on any error.
        /// </summary>
        public bool ValidarMovimientosActivo()
        {
            bool Retorno = default;
            try
            {
                int cantidad = 0;
                // Rows with NULL notas are not counted, because comparing NULL with <> is never
                // true in SQL, and COUNT itself never returns NULL, so the ISNULL only adds a
                // guard.
                using (SqlConnection conn = new SqlConnection(MdlVariables.StrCon))
                using (SqlCommand cmd = new SqlCommand("SELECT ISNULL(COUNT(id), 0) AS cantidad FROM afiMovimientos WHERE idActivo = @idActivo AND notas <> 'Entrada Activo'", conn))
                {
                    cmd.CommandType = CommandType.Text;
                    cmd.Parameters.AddWithValue("@idActivo", this.Id);
                    conn.Open();
                    using (SqlDataReader rdr = cmd.ExecuteReader())
                    {
                        if (rdr.Read())
                        {
                            if (!Information.IsDBNull(rdr["cantidad"]))
                                cantidad = Convert.ToInt32(rdr["cantidad"]);
                            // An aggregate query always returns exactly one row, so in practice
                            // the result comes from here rather than from the else branch.
                            return cantidad > 0;
                        }
                        else
                        {
                            return false;
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                Retorno = false;
            }
            return Retorno;
        }

        /// <summary>
        /// Sets cantidadMovida to cantidad on every afiMovimientos row of the asset except the
        /// entry row, replacing the old value instead of adding to it.
        /// </summary>
        public bool ActualizarMovimiento(int cantidad)
        {
            bool Retorno = default;
            try
            {
                // The same notas filter as ValidarMovimientosActivo and CantidadActivo, so all
                // three act on the same set of rows.
                using (SqlConnection conn = new SqlConnection(MdlVariables.StrCon))
                using (SqlCommand comm = new SqlCommand("UPDATE afiMovimientos SET cantidadMovida = @cantidadMovida WHERE idActivo = @idActivo AND notas <> 'Entrada Activo'", conn))
                {
                    comm.CommandType = CommandType.Text;
                    comm.Parameters.AddWithValue("@idActivo", Id);
                    comm.Parameters.AddWithValue("@cantidadMovida", cantidad);
                    conn.Open();
                    comm.ExecuteNonQuery();
                    // Also true when no row matched, because the affected-row count is not
                    // checked.
                    Retorno = true;
                }
            }
            catch (Exception ex)
            {
                Retorno = false;
            }
            return Retorno;
        }

        /// <summary>
        /// Deletes every afiMovimientos row of the asset, including the entry row, because this
        /// statement has no notas filter, unlike the other movement queries.
        /// </summary>
        public bool EliminarMovimiento()
        {
            bool Retorno = default;
            try
            {
                using (SqlConnection conn = new SqlConnection(MdlVariables.StrCon))
                using (SqlCommand comm = new SqlCommand("DELETE FROM afiMovimientos WHERE idActivo = @idActivo", conn))
                {
                    comm.CommandType = CommandType.Text;
                    comm.Parameters.AddWithValue("@idActivo", Id);
                    conn.Open();
                    comm.ExecuteNonQuery();
                    Retorno = true;
                }
            }
            catch (Exception ex)
            {
                Retorno = false;
            }
            return Retorno;
        }

        /// <summary>
        /// Adds cantidad to, or subtracts it from, the afiStock row for Id at the current Ubicacion
        /// and stamps the server time; for a stored 10 and cantidad 3, suma true gives 13 and false
        /// gives 7.
        /// </summary>
        public bool ActualizarStock(int cantidad, bool suma)
        {
            bool Retorno = default;
            try
            {
                string query;
                // Only the sign differs between the two statements; cantidad goes in as a
                // parameter in both, and no check stops the stored total from going below zero.
                if (suma)
                    query = "UPDATE afiStock SET cantidadMovida = (cantidadMovida + @cantidadMovida), fechaUltimaActualizacion = GETDATE() WHERE idActivo = @idActivo AND ubicacion = @ubicacion";
                else
                    query = "UPDATE afiStock SET cantidadMovida = (cantidadMovida - @cantidadMovida), fechaUltimaActualizacion = GETDATE() WHERE idActivo = @idActivo AND ubicacion = @ubicacion";

                using (SqlConnection conn = new SqlConnection(MdlVariables.StrCon))
                using (SqlCommand comm = new SqlCommand(query, conn))
                {
                    comm.CommandType = CommandType.Text;
                    comm.Parameters.AddWithValue("@idActivo", Id);
                    // If no row exists for this asset and location, nothing is updated and no row
                    // is inserted, yet the method still returns true.
                    comm.Parameters.AddWithValue("@ubicacion", Ubicacion);
                    comm.Parameters.AddWithValue("@cantidadMovida", cantidad);
                    conn.Open();
                    comm.ExecuteNonQuery();
                    Retorno = true;
                }
            }
            catch (Exception ex)
            {
                Retorno = false;
            }
            return Retorno;
        }

        /// <summary>
        /// Deletes the asset's afiStock rows at every location, not only the current Ubicacion.
        /// </summary>
        public bool EliminarStock()
        {
            bool Retorno = default;
            try
            {
                // Returns true even when the asset had no stock rows.
                using (SqlConnection conn = new SqlConnection(MdlVariables.StrCon))
                using (SqlCommand comm = new SqlCommand("DELETE FROM afiStock WHERE idActivo = @idActivo", conn))
                {
                    comm.CommandType = CommandType.Text;
                    comm.Parameters.AddWithValue("@idActivo", Id);
                    conn.Open();
                    comm.ExecuteNonQuery();
                    Retorno = true;
                }
            }
            catch (Exception ex)
            {
                Retorno = false;
            }
            return Retorno;
        }

        /// <summary>
        /// Returns the cantidadMovida of the asset's first non-entry movement, with 1 as the
        /// fallback when that value is NULL, when there is no such movement, or when an error
        /// occurs.
        /// </summary>
        public int CantidadActivo()
        {
            int Retorno = default;
            try
            {
                int cantidad = 0;
                // ISNULL already turns a NULL cantidadMovida into 1 in SQL, so the reader sees 1
                // rather than DBNull in that case.
                using (SqlConnection conn = new SqlConnection(MdlVariables.StrCon))
                using (SqlCommand cmd = new SqlCommand("SELECT ISNULL(cantidadMovida, 1) AS cantidad FROM afiMovimientos WHERE idActivo = @idActivo AND notas <> 'Entrada Activo'", conn))
                {
                    cmd.CommandType = CommandType.Text;
                    cmd.Parameters.AddWithValue("@idActivo", this.Id);
                    conn.Open();
                    using (SqlDataReader rdr = cmd.ExecuteReader())
                    {
                        if (rdr.Read())
                        {
                            // With several matching movements only the first row read counts, and
                            // the query has no ORDER BY to fix which one that is.
                            if (!Information.IsDBNull(rdr["cantidad"]))
                                cantidad = Convert.ToInt32(rdr["cantidad"]);
                            return cantidad;
                        }
                        else
                        {
                            // An asset with no non-entry movement reports 1, the same as a NULL
                            // amount.
                            return 1;
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // Errors also give 1, so a caller cannot tell a failed query from a real quantity
                // of one.
                Retorno = 1;
            }
            return Retorno;
        }

        /// <summary>
        /// Returns every idDepartamento in remDepartamentos in ascending order; on any error it
        /// returns an empty list instead of the ids read so far.
        /// </summary>
        internal List<int> ObtenerTodosLosIdsDeptos()
        {
            List<int> Retorno = new List<int>();
            try
            {
                using (SqlConnection conn = new SqlConnection(MdlVariables.StrCon))
                using (SqlCommand cmd = new SqlCommand("SELECT idDepartamento FROM remDepartamentos ORDER BY idDepartamento", conn))
                {
                    conn.Open();
                    using (SqlDataReader rdr = cmd.ExecuteReader())
                    {
                        // Rows whose id is NULL are skipped, so the list can be shorter than the
                        // table.
                        while (rdr.Read())
                            if (!Information.IsDBNull(rdr["idDepartamento"]))
                                Retorno.Add(Convert.ToInt32(rdr["idDepartamento"]));
                    }
                }
            }
            catch (Exception ex)
            {
                // A fresh empty list replaces any partial results, so callers get either the whole
                // set or nothing.
                Retorno = new List<int>();
            }
            return Retorno;
        }
    }
}
