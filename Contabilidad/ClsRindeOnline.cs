/*
 * Moves fund, company, user and surrender data through SQL text. The fund, business, user and
 * surrender tables are reached through the BD built from the constructor's connection string.
 * Ds_DatosRendiciones opens its own connection from MdlVariables.cnxRindeOnline. Lookup methods
 * store ids in instance fields that later calls use: leerEmpresa sets the company id that
 * GrabarFondo writes, and idSurrender with codRendicionPrixus must be set before actualizaIDPrixus
 * or eliminaIDPrixus.
 */
using CifraSol;
using System;
using System.Data;
using System.Data.SqlClient;
using System.Globalization;
using System.Net.Http;
using Microsoft.VisualBasic;

namespace Contabilidad
{
    public class ClsRindeOnline
    {
        /// <summary>
        /// Filled by ultimoCodigoFondo or ultimoFondoIngresado with the id of a fund row.
        /// </summary>
        private string _id;
        private DateTime _fecha;
        private string _descripcionFondo;
        private string _colaborador;
        private string _nomColaborador;
        private string _codigoTipoFondo;
        private decimal _monto;
        private string _estado;
        private decimal _saldo;
        private string _loging;
        private DateTime _fecing;
        private string _logmod;
        private DateTime _fecmod;
        private int _nuevo;

        private string _usuarioFondo;
        private string _uninegocioFondo;
        private string _prixusIDFondo;

        // ROW COMPANY
        private string _idEmpresa;
        private string _nomEmpresa;
        private string _rutEmpresa;

        //ROW USER
        private string _idUser;
        private string _correoUser;
        private bool _activoUser;

        private BD _bd;
        /// <summary>
        /// Overwritten by each call to leerEmpresa or leerUsuario that runs its query: true when a
        /// row was found, false when none was.
        /// </summary>
        private bool _isondatabase;
        //VARIABLES RENDICION
        private string _codRendicionPrixus;
        private string _idSurrender;

        public ClsRindeOnline(string strCon) => _bd = new BD(strCon);

        /// <summary>
        /// Doubles apostrophes so a'b becomes a''b; null stays null.
        /// </summary>
        private static string TextoSql(string valor) => valor?.Replace("'", "''");

        /// <summary>
        /// Numeric trimmed text goes in bare, NULL becomes the null literal, and other text is
        /// escaped and quoted. So an id of 17 is written as 17 while an alphanumeric id is quoted.
        /// </summary>
        private static string ValorSql(string valor)
        {
            var texto = Strings.Trim(valor);
            if (decimal.TryParse(texto, NumberStyles.AllowLeadingSign | NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, out _)) return texto;
            if (string.Equals(texto, "NULL", StringComparison.OrdinalIgnoreCase)) return "NULL";
            return "'" + TextoSql(texto) + "'";
        }

        public string id
        {
            get => _id;
            set => _id = value;
        }

        public DateTime fecha
        {
            get => _fecha;
            set => _fecha = value;
        }

        public string descripcionFondo
        {
            get => _descripcionFondo;
            set => _descripcionFondo = value;
        }

        public string colaborador
        {
            get => _colaborador;
            set => _colaborador = value;
        }

        public string nomColaborador
        {
            get => _nomColaborador;
            set => _nomColaborador = value;
        }

        public string codigoTipoFondo
        {
            get => _codigoTipoFondo;
            set => _codigoTipoFondo = value;
        }

        public decimal monto
        {
            get => _monto;
            set => _monto = value;
        }

        public string estado
        {
            get => _estado;
            set => _estado = value;
        }

        public decimal saldo
        {
            get => _saldo;
            set => _saldo = value;
        }

        public string loging
        {
            get => _loging;
            set => _loging = value;
        }

        public DateTime fecing
        {
            get => _fecing;
            set => _fecing = value;
        }

        public string logmod
        {
            get => _logmod;
            set => _logmod = value;
        }

        public DateTime fecmod
        {
            get => _fecmod;
            set => _fecmod = value;
        }

        public int nuevo
        {
            get => _nuevo;
            set => _nuevo = value;
        }

        public string usuarioFondo
        {
            get => _usuarioFondo;
            set => _usuarioFondo = value;
        }

        public string uninegocioFondo
        {
            get => _uninegocioFondo;
            set => _uninegocioFondo = value;
        }

        public string prixusIDFondo
        {
            get => _prixusIDFondo;
            set => _prixusIDFondo = value;
        }

        /// <summary>
        /// Needs a value from leerEmpresa before GrabarFondo runs, otherwise businessId receives
        /// whatever this field holds.
        /// </summary>
        public string idEmpresa
        {
            get => _idEmpresa;
            set => _idEmpresa = value;
        }

        public string idUser
        {
            get => _idUser;
            set => _idUser = value;
        }

        public string correoUser
        {
            get => _correoUser;
            set => _correoUser = value;
        }

        public bool activoUser
        {
            get => _activoUser;
            set => _activoUser = value;
        }

        public string codRendicionPrixus
        {
            get => _codRendicionPrixus;
            set => _codRendicionPrixus = value;
        }

        public string idSurrender
        {
            get => _idSurrender;
            set => _idSurrender = value;
        }

        /// <summary>
        /// Inserts a fund row. Amounts use invariant decimal text, so the separator is always a
        /// point.
        /// </summary>
        public bool GrabarFondo()
        {

            var sql = " INSERT INTO fund (";
            sql += "  amount ";
            sql += ", pendingToRender";
            sql += ", lastSurrender";
            sql += ", title";
            sql += ", status";
            sql += ", businessId";
            sql += ", businessUnitId";
            sql += ", userId";
            sql += ", prixusId";
            sql += ")";
            sql += " VALUES ( ";
            sql += " " + Convert.ToString(_monto, CultureInfo.InvariantCulture);
            sql += ", " + Convert.ToString(_saldo, CultureInfo.InvariantCulture);
            // lastSurrender takes fecing formatted as yyyy-MM-ddTHH:mm:ss with invariant digits, a
            // form SQL Server reads the same way under any language setting.
            sql += ", '" + _fecing.ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture) + "'";
            sql += ", '" + TextoSql(Strings.Trim(_descripcionFondo)) + "'";

            // estado "0" maps to the status text Abierto and "1" to Cerrado, the same two words
            // the surrender updates write.
            switch (_estado)
            {
                case "0":
                    {
                        sql += ", 'Abierto'";
                        break;
                    }

                case "1":
                    {
                        sql += ", 'Cerrado'";
                        break;
                    }
            }

            // businessId, businessUnitId, userId and prixusId go through ValorSql, so numeric ids
            // are written without quotes.
            sql += "," + ValorSql(_idEmpresa);
            sql += ", " + ValorSql(_uninegocioFondo);
            sql += "," + ValorSql(_usuarioFondo);
            sql += "," + ValorSql(_prixusIDFondo);

            sql += " )";
            // Passes on EjecutarSQL's result; no exception is caught here.
            if (_bd.EjecutarSQL(sql, false, true))
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Loads MAX(id) from fund into id and returns a boxed bool. The aggregate always yields
        /// one row, so the result is true even for an empty table; in that case the value is DBNull
        /// and id is left unchanged.
        /// </summary>
        public object ultimoCodigoFondo()
        {
            object ultCodigoFondo;
            string sqlencabezado = "SELECT MAX(id) as codigoFondo";
            sqlencabezado += " FROM fund ";
            SqlDataReader rdr;
            rdr = _bd.obtenerDatos(sqlencabezado, 45);
            if (rdr.Read())
            {
                if (!Information.IsDBNull(rdr["codigoFondo"])) _id = Convert.ToString(rdr["codigoFondo"]);
                ultCodigoFondo = true;
            }
            else
            {
                ultCodigoFondo = false;
            }

            rdr.Close();
            _bd.CerrarBD();
            return ultCodigoFondo;
        }

        /// <summary>
        /// Finds the fund row whose prixusId equals the given code, copies its id into id, and
        /// returns true when a row exists. With several matches, the first row the server returns
        /// is used, and no ORDER BY fixes which one that is.
        /// </summary>
        public object ultimoFondoIngresado(int codFondoPrixus)
        {
            object ultCodigoFondo;
            string sqlencabezado = "SELECT id as codigoFondo";
            sqlencabezado += " FROM fund ";
            sqlencabezado += " WHERE prixusId = " + Convert.ToString(codFondoPrixus);
            SqlDataReader rdr;
            rdr = _bd.obtenerDatos(sqlencabezado, 45);
            if (rdr.Read())
            {
                if (!Information.IsDBNull(rdr["codigoFondo"])) _id = Convert.ToString(rdr["codigoFondo"]);
                ultCodigoFondo = true;
            }
            else
            {
                ultCodigoFondo = false;
            }

            rdr.Close();
            _bd.CerrarBD();
            return ultCodigoFondo;
        }

        /// <summary>
        /// Matches MdlVariables.rutCompletoEmpresa against business.legalNumber and, on a match,
        /// sets idEmpresa for GrabarFondo. When that global is null or empty, it skips the query,
        /// returns false and leaves _isondatabase unchanged.
        /// </summary>
        public bool leerEmpresa()
        {
            bool leerEmpresa = false;
            string sql = "SELECT * FROM business WHERE legalNumber = '" + TextoSql(MdlVariables.rutCompletoEmpresa) + "'";
            if (!string.IsNullOrEmpty(MdlVariables.rutCompletoEmpresa))
            {
                SqlDataReader rdr;
                rdr = _bd.obtenerDatos(sql, 45);
                if (rdr.Read())
                {
                    if (!Information.IsDBNull(rdr["id"])) _idEmpresa = Convert.ToString(rdr["id"]);
                    _isondatabase = true;
                    leerEmpresa = true;
                }
                else
                {
                    _isondatabase = false;
                    leerEmpresa = false;
                }
                rdr.Close();
                _bd.CerrarBD();
            }
            return leerEmpresa;
        }

        /// <summary>
        /// Looks up a user by the correoUser field and fills idUser and activoUser. The guard tests
        /// the company rut global, not the email, so an empty email still runs the query while an
        /// empty company rut skips it and returns false.
        /// </summary>
        public bool leerUsuario()
        {
            bool leerUsuario = false;
            string sql = "SELECT * FROM [user] WHERE email = '" + TextoSql(_correoUser) + "'";
            if (!string.IsNullOrEmpty(MdlVariables.rutCompletoEmpresa))
            {
                SqlDataReader rdr;
                rdr = _bd.obtenerDatos(sql, 45);
                if (rdr.Read())
                {
                    if (!Information.IsDBNull(rdr["id"])) _idUser = Convert.ToString(rdr["id"]);
                    // Convert.ToBoolean turns a bit column into true or false; a DBNull leaves
                    // activoUser as it was.
                    if (!Information.IsDBNull(rdr["isvalid"])) _activoUser = Convert.ToBoolean(rdr["isvalid"]);
                    _isondatabase = true;
                    leerUsuario = true;
                }
                else
                {
                    _isondatabase = false;
                    leerUsuario = false;
                }
                rdr.Close();
                _bd.CerrarBD();
            }
            return leerUsuario;
        }

        /// <summary>
        /// Runs sp_dataSurrender for the current company rut over a connection opened from
        /// MdlVariables.cnxRindeOnline, not through _bd. The adapter is built with empty text and
        /// gets its real command before Fill. Fill names the result sets Datos, Datos1 and so on,
        /// and the first two are renamed Encabezado and Detalle. So the procedure must return at
        /// least two result sets, or Tables[1] throws.
        /// </summary>
        public DataSet Ds_DatosRendiciones()
        {
            DataSet Ds_DatosRendiciones = new DataSet();
            String sqlstr = "";

            using (SqlConnection cn2 = new SqlConnection(MdlVariables.cnxRindeOnline))
            {
                cn2.Open();
                SqlDataAdapter miFromRemota = new SqlDataAdapter(sqlstr, cn2);
                Ds_DatosRendiciones.DataSetName = "Datos";
                sqlstr = "sp_dataSurrender ";
                sqlstr += " '" + TextoSql(MdlVariables.rutCompletoEmpresa) + "'";
                miFromRemota.SelectCommand.CommandText = sqlstr;
                miFromRemota.Fill(Ds_DatosRendiciones, "Datos");
                Ds_DatosRendiciones.Tables[0].TableName = "Encabezado";
                Ds_DatosRendiciones.Tables[1].TableName = "Detalle";
                cn2.Close();
            }
            return Ds_DatosRendiciones;
        }

        /// <summary>
        /// Marks the surrender row with id idSurrender as Cerrado and stores codRendicionPrixus in
        /// its prixusId; both fields must be set first. Returns EjecutarSQL's result.
        /// </summary>
        public bool actualizaIDPrixus()
        {
            bool actualizaIDPrixus = false;
            string sqlstr = "UPDATE surrender SET prixusId = " + ValorSql(_codRendicionPrixus);
            sqlstr += ", status = 'Cerrado' ";
            sqlstr += "WHERE id= " + ValorSql(_idSurrender);
            if (_bd.EjecutarSQL(sqlstr, false, true))
                actualizaIDPrixus = true;
            else
            {
                actualizaIDPrixus = false;
            }
            return actualizaIDPrixus;
        }

        /// <summary>
        /// Undoes actualizaIDPrixus for the same idSurrender: prixusId is cleared to NULL and the
        /// status goes back to Abierto.
        /// </summary>
        public bool eliminaIDPrixus()
        {
            bool actualizaIDPrixus = false;
            string sqlstr = "UPDATE surrender SET prixusId = NULL ";
            sqlstr += ", status = 'Abierto' ";
            sqlstr += "WHERE id= " + ValorSql(_idSurrender);
            if (_bd.EjecutarSQL(sqlstr, false, true))
                actualizaIDPrixus = true;
            else
            {
                actualizaIDPrixus = false;
            }
            return actualizaIDPrixus;
        }
    }
}
