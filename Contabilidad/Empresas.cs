/*
 * Keeps one company's data in private fields, loads it from and saves it to PRIXUS.DBO.Empresas,
 * and builds each SQL statement as text that one BD instance runs. Rows are keyed by the company
 * rut plus MdlVariables.rutconexion, the session's client, which enters the text as it stands.
 * Leer and LeerRutCliente record in _isondatabase whether their lookup found a row, and Borrar
 * reads that flag before deleting. Text values are quoted after EscaparSql doubles their quotes,
 * while NumeroSql writes numeric-looking values bare and empty ones as NULL. Other methods check
 * that a PRIXUS_ database exists, link the logged-in user to a company, read the server date into
 * MdlVariables.FechaSrv, and call stored procedures that copy or clear company data.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using System.Globalization;
using System.Windows.Forms;
using System.Xml.Serialization;
using System.Net.Http;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using PrixusAyudantes;
using DevComponents.DotNetBar;

namespace Contabilidad
{
    /// <summary>
    /// An instance holds whatever was last loaded or assigned: Leer overwrites only the columns
    /// that are not NULL, so a reused instance can mix values from two companies unless its fields
    /// are cleared first.
    /// </summary>
    public class Empresas
    {
        private string _empresa;
        private string _rut;
        private string _dv;
        private string _direccion;
        private string _region;
        private string _ciudad;
        private string _comuna;
        private string _fono;
        private string _fax;
        private string _email;
        private string _codigo_postal;
        private string _codigo_actividad;
        private string _nombre_rep;
        private string _rut_rep;
        private string _dv_rep;
        private string _giro;
        private string _fecha_resol;
        private string _numero_resol;
        private string _observaciones;
        /// <summary>
        /// These three are kept as object so that Leer can store the reader value as it comes;
        /// their string properties convert it back with Conversions.ToString when they are read.
        /// </summary>
        private object _rut_cliente;
        private object _dv_cliente;
        private object _razonsocial_cliente;
        private string _nombrefantasia;
        private string _pais;
        private string _num_legal;
        private string _rutOrigen;
        private string _rutNuevo;

        /// <summary>
        /// Every query and statement of the instance runs through this BD, which is built from the
        /// connection string given to the constructor.
        /// </summary>
        private BD _bd;
        /// <summary>
        /// Leer and LeerRutCliente set this to whether their lookup found a row; Borrar only sends
        /// its DELETE while it is true.
        /// </summary>
        private bool _isondatabase;


        public Empresas(string strCon) => _bd = new BD(strCon);

        public string empresa
        {
            get
            {
                return _empresa;
            }

            set
            {
                _empresa = value;
            }
        }

        public string rut
        {
            get
            {
                return _rut;
            }

            set
            {
                _rut = value;
            }
        }

        public string dv
        {
            get
            {
                return _dv;
            }

            set
            {
                _dv = value;
            }
        }

        public string direccion
        {
            get
            {
                return _direccion;
            }

            set
            {
                _direccion = value;
            }
        }

        public string region
        {
            get
            {
                return _region;
            }

            set
            {
                _region = value;
            }
        }

        public string ciudad
        {
            get
            {
                return _ciudad;
            }

            set
            {
                _ciudad = value;
            }
        }

        public string comuna
        {
            get
            {
                return _comuna;
            }

            set
            {
                _comuna = value;
            }
        }

        public string fono
        {
            get
            {
                return _fono;
            }

            set
            {
                _fono = value;
            }
        }

        public string fax
        {
            get
            {
                return _fax;
            }

            set
            {
                _fax = value;
            }
        }

        public string email
        {
            get
            {
                return _email;
            }

            set
            {
                _email = value;
            }
        }

        public string codigo_postal
        {
            get
            {
                return _codigo_postal;
            }

            set
            {
                _codigo_postal = value;
            }
        }

        public string codigo_actividad
        {
            get
            {
                return _codigo_actividad;
            }

            set
            {
                _codigo_actividad = value;
            }
        }

        public string nombre_rep
        {
            get
            {
                return _nombre_rep;
            }

            set
            {
                _nombre_rep = value;
            }
        }

        public string rut_rep
        {
            get
            {
                return _rut_rep;
            }

            set
            {
                _rut_rep = value;
            }
        }

        public string dv_rep
        {
            get
            {
                return _dv_rep;
            }

            set
            {
                _dv_rep = value;
            }
        }

        public string giro
        {
            get
            {
                return _giro;
            }

            set
            {
                _giro = value;
            }
        }

        public string fecha_resol
        {
            get
            {
                return _fecha_resol;
            }

            set
            {
                _fecha_resol = value;
            }
        }

        public string numero_resol
        {
            get
            {
                return _numero_resol;
            }

            set
            {
                _numero_resol = value;
            }
        }

        public string observaciones
        {
            get
            {
                return _observaciones;
            }

            set
            {
                _observaciones = value;
            }
        }

        /// <summary>
        /// The setter stores a string in the object field, and Leer stores the raw column value, so
        /// the getter converts whichever of the two is there.
        /// </summary>
        public string rut_cliente
        {
            get
            {
                return Conversions.ToString(_rut_cliente);
            }

            set
            {
                _rut_cliente = value;
            }
        }

        public string dv_cliente
        {
            get
            {
                return Conversions.ToString(_dv_cliente);
            }

            set
            {
                _dv_cliente = value;
            }
        }

        public string razonsocial_cliente
        {
            get
            {
                return Conversions.ToString(_razonsocial_cliente);
            }

            set
            {
                _razonsocial_cliente = value;
            }
        }

        public string nombrefantasia
        {
            get
            {
                return _nombrefantasia;
            }

            set
            {
                _nombrefantasia = value;
            }
        }

        public string pais
        {
            get
            {
                return _pais;
            }

            set
            {
                _pais = value;
            }
        }

        public string num_legal
        {
            get
            {
                return _num_legal;
            }

            set
            {
                _num_legal = value;
            }
        }

        /// <summary>
        /// rutOrigen and rutNuevo are the source and target ruts that the nueva_empresa procedures
        /// receive.
        /// </summary>
        public string rutOrigen
        {
            get
            {
                return _rutOrigen;
            }
            set
            {
                _rutOrigen = value;
            }
        }

        public string rutNuevo
        {
            get
            {
                return _rutNuevo;
            }
            set
            {
                _rutNuevo = value;
            }
        }

        /// <summary>
        /// Doubles each single quote so the value can sit inside a quoted SQL literal, for example
        /// O'Higgins becomes O''Higgins. A null stays null, and concatenating null gives an empty
        /// string, so a null field is written as the literal ''.
        /// </summary>
        private static string EscaparSql(string valor)
        {
            return valor?.Replace("'", "''");
        }

        /// <summary>
        /// Chooses how a value goes into the SQL text. A null or empty value becomes NULL, text
        /// that parses as an invariant decimal is written bare, and anything else is quoted after
        /// escaping. For example "12345" gives 12345, "" gives NULL, and "12,5" gives '12,5',
        /// because thousands separators are not allowed and the comma fails to parse.
        /// </summary>
        private static string NumeroSql(string valor)
        {
            // The style allows surrounding spaces, a leading sign and a decimal point, but no
            // exponent or thousands separator, so "1e5" is quoted rather than written as a number.
            const NumberStyles estilo = NumberStyles.AllowLeadingWhite | NumberStyles.AllowTrailingWhite
                | NumberStyles.AllowLeadingSign | NumberStyles.AllowDecimalPoint;
            if (string.IsNullOrEmpty(valor))
                return "NULL";
            // The method returns the original text, not the parsed number, so leading zeros and
            // spaces are kept: "007" is written as 007.
            if (decimal.TryParse(valor, estilo, CultureInfo.InvariantCulture, out _))
                return valor;
            return "'" + EscaparSql(valor) + "'";
        }

        /// <summary>
        /// Fills the fields from the company that matches _rut and the session client, and returns
        /// true when it finds one. With an empty _rut it runs no query and returns false, and it
        /// leaves _isondatabase unchanged in that case.
        /// </summary>
        public bool Leer()
        {
            bool functionReturnValue = default;
            string strsql = " SELECT * FROM PRIXUS.DBO.Empresas";
            strsql = strsql + " WHERE rut = " + NumeroSql(_rut);
            strsql = strsql + " AND rut_cliente = " + MdlVariables.rutconexion;

            // Operators.CompareString treats null the same as an empty string, so a null _rut also
            // skips the query.
            if (Operators.CompareString(_rut, "", false) != 0)
            {
                SqlDataReader rs;
                rs = _bd.obtenerDatos(strsql, 45);
                // Only the first row is read. Each column overwrites its field only when the
                // column is not NULL; a NULL column leaves that field's previous value in place.
                if (rs.Read())
                {
                    if (!Information.IsDBNull(rs["rut"]))
                        _rut = Conversions.ToString(rs["rut"]);
                    if (!Information.IsDBNull(rs["dv"]))
                        _dv = Conversions.ToString(rs["dv"]);
                    if (!Information.IsDBNull(rs["empresa"]))
                        _empresa = Conversions.ToString(rs["empresa"]);
                    if (!Information.IsDBNull(rs["direccion"]))
                        _direccion = Conversions.ToString(rs["direccion"]);
                    if (!Information.IsDBNull(rs["region"]))
                        _region = Conversions.ToString(rs["region"]);
                    if (!Information.IsDBNull(rs["ciudad"]))
                        _ciudad = Conversions.ToString(rs["ciudad"]);
                    if (!Information.IsDBNull(rs["comuna"]))
                        _comuna = Conversions.ToString(rs["comuna"]);
                    if (!Information.IsDBNull(rs["fono"]))
                        _fono = Conversions.ToString(rs["fono"]);
                    if (!Information.IsDBNull(rs["fax"]))
                        _fax = Conversions.ToString(rs["fax"]);
                    if (!Information.IsDBNull(rs["email"]))
                        _email = Conversions.ToString(rs["email"]);
                    if (!Information.IsDBNull(rs["codigo_postal"]))
                        _codigo_postal = Conversions.ToString(rs["codigo_postal"]);
                    if (!Information.IsDBNull(rs["codigo_actividad"]))
                        _codigo_actividad = Conversions.ToString(rs["codigo_actividad"]);
                    if (!Information.IsDBNull(rs["nombre_rep"]))
                        _nombre_rep = Conversions.ToString(rs["nombre_rep"]);
                    if (!Information.IsDBNull(rs["rut_rep"]))
                        _rut_rep = Conversions.ToString(rs["rut_rep"]);
                    if (!Information.IsDBNull(rs["dv_rep"]))
                        _dv_rep = Conversions.ToString(rs["dv_rep"]);
                    if (!Information.IsDBNull(rs["giro"]))
                        _giro = Conversions.ToString(rs["giro"]);
                    if (!Information.IsDBNull(rs["fecha_resol"]))
                        _fecha_resol = Conversions.ToString(rs["fecha_resol"]);
                    if (!Information.IsDBNull(rs["numero_resol"]))
                        _numero_resol = Conversions.ToString(rs["numero_resol"]);
                    if (!Information.IsDBNull(rs["observaciones"]))
                        _observaciones = Conversions.ToString(rs["observaciones"]);
                    // rut_cliente and razonsocial_cliente are stored as raw objects and become
                    // strings only when they are read through their properties.
                    if (!Information.IsDBNull(rs["rut_cliente"]))
                        _rut_cliente = rs["rut_cliente"];
                    if (!Information.IsDBNull(rs["razonsocial_cliente"]))
                        _razonsocial_cliente = rs["razonsocial_cliente"];
                    if (!Information.IsDBNull(rs["nombre_fantasia"]))
                        _nombrefantasia = Conversions.ToString(rs["nombre_fantasia"]);
                    if (!Information.IsDBNull(rs["pais"]))
                        _pais = Conversions.ToString(rs["pais"]);
                    if (!Information.IsDBNull(rs["num_legal"]))
                        _num_legal = Conversions.ToString(rs["num_legal"]);

                    _isondatabase = true;
                    functionReturnValue = true;
                }
                else
                {
                    _isondatabase = false;
                    functionReturnValue = false;
                }
                // The reader is closed on both the found and the not-found path. Leer has no try
                // block, so an exception from the query reaches the caller before this line.
                rs.Close();
            }
            return functionReturnValue;
        }

        /// <summary>
        /// Inserts a fixed demo company with rut 1, dv '9' and a fixed name and observation. It
        /// returns true whatever EjecutarSQL reports.
        /// </summary>
        public bool GrabarDemo()
        {
            string strsql = "INSERT INTO PRIXUS.DBO.Empresas";
            strsql += " (empresa";
            strsql += ", rut";
            strsql += ", dv";
            strsql += ", observaciones)";
            strsql += " VALUES ";
            strsql += "('EMPRESA DEMO'";
            strsql += ",1";
            strsql += ",'9'";
            strsql += ",'EMPRESA DEMOSTRACION')";

            _bd.EjecutarSQL(strsql, false, true);

            return true;

        }

        /// <summary>
        /// When nuevo is true, builds an INSERT of the editable columns plus rut_cliente taken from
        /// the session. Otherwise it builds an UPDATE of the same columns for the row keyed by rut
        /// and session client. It returns the result of EjecutarSQL, and neither statement writes
        /// fax or observaciones.
        /// </summary>
        public bool Grabar(bool nuevo)
        {
            string strsql;
            if (nuevo)
            {
                strsql = " INSERT INTO PRIXUS.DBO.Empresas(rut";
                strsql += "                     ,dv";
                strsql += "                     ,empresa";
                strsql += "       ,direccion ";
                strsql += "       ,region ";
                strsql += "       ,ciudad ";
                strsql += "       ,comuna ";
                strsql += "       ,fono ";
                strsql += "       ,email ";
                strsql += "       ,codigo_postal ";
                strsql += "       ,codigo_actividad ";
                strsql += "       ,nombre_rep ";
                strsql += "       ,rut_rep ";
                strsql += "       ,dv_rep ";
                strsql += "       ,giro ";
                strsql += "       ,rut_cliente ";
                strsql += "       ,nombre_fantasia ";
                strsql += "       ,pais ";
                strsql += "       ,num_legal ";
                strsql += ")";
                // rut, region, comuna, codigo_actividad and rut_rep go through NumeroSql, so an
                // empty value becomes NULL. Text columns are always quoted, so an empty or null
                // value becomes ''.
                strsql = strsql + " VALUES ( " + NumeroSql(_rut);
                strsql = strsql + "        ,'" + EscaparSql(_dv) + "'";
                strsql = strsql + "        ,'" + EscaparSql(_empresa) + "'";
                strsql = strsql + "       ,'" + EscaparSql(_direccion) + "'";
                strsql = strsql + "       ," + NumeroSql(_region);
                strsql = strsql + "       ,'" + EscaparSql(_ciudad) + "'";
                strsql = strsql + "       ," + NumeroSql(_comuna);
                strsql = strsql + "       ,'" + EscaparSql(_fono) + "'";
                strsql = strsql + "       ,'" + EscaparSql(_email) + "'";
                strsql = strsql + "       ,'" + EscaparSql(_codigo_postal) + "'";
                strsql = strsql + "       ," + NumeroSql(_codigo_actividad);
                strsql = strsql + "       ,'" + EscaparSql(_nombre_rep) + "'";
                strsql = strsql + "       ," + NumeroSql(_rut_rep);
                strsql = strsql + "       ,'" + EscaparSql(_dv_rep) + "'";
                strsql = strsql + "       ,'" + EscaparSql(_giro) + "'";
                // rut_cliente comes from the session's rutconexion in quotes, not from the
                // _rut_cliente field.
                strsql = strsql + "       ,'" + MdlVariables.rutconexion + "'";
                strsql = strsql + "       ,'" + EscaparSql(_nombrefantasia) + "'";
                strsql = strsql + "       ,'" + EscaparSql(_pais) + "'";
                strsql = strsql + "       ,'" + EscaparSql(_num_legal) + "'";
                strsql += " )";
            }
            else
            {
                strsql = " UPDATE PRIXUS.DBO.Empresas ";
                // The UPDATE leaves rut and rut_cliente unchanged; they only select the row.
                strsql = strsql + " SET    empresa = '" + EscaparSql(_empresa) + "'";
                strsql = strsql + "       ,dv = '" + EscaparSql(_dv) + "'";
                strsql = strsql + "       ,direccion = '" + EscaparSql(_direccion) + "'";
                strsql = strsql + "       ,region = " + NumeroSql(_region);
                strsql = strsql + "       ,ciudad = '" + EscaparSql(_ciudad) + "'";
                strsql = strsql + "       ,comuna = " + NumeroSql(_comuna);
                strsql = strsql + "       ,fono = '" + EscaparSql(_fono) + "'";
                strsql = strsql + "       ,email = '" + EscaparSql(_email) + "'";
                strsql = strsql + "       ,codigo_postal = '" + EscaparSql(_codigo_postal) + "'";
                strsql = strsql + "       ,codigo_actividad = " + NumeroSql(_codigo_actividad);
                strsql = strsql + "       ,nombre_rep = '" + EscaparSql(_nombre_rep) + "'";
                strsql = strsql + "       ,rut_rep = " + NumeroSql(_rut_rep);
                strsql = strsql + "       ,dv_rep = '" + EscaparSql(_dv_rep) + "'";
                strsql = strsql + "       ,giro = '" + EscaparSql(_giro) + "'";
                strsql = strsql + "       ,nombre_fantasia = '" + EscaparSql(_nombrefantasia) + "'";
                strsql = strsql + "       ,pais = '" + EscaparSql(_pais) + "'";
                strsql = strsql + "       ,num_legal = '" + EscaparSql(_num_legal) + "'";
                // An empty _rut becomes rut = NULL here, which under default ANSI_NULLS behaviour
                // matches no row, so nothing is updated.
                strsql = strsql + " WHERE  rut = " + NumeroSql(_rut);
                strsql = strsql + " AND  rut_cliente = " + MdlVariables.rutconexion;

            }

            if (_bd.EjecutarSQL(strsql, false, true))
                return true;
            else
                return false;
        }

        /// <summary>
        /// Sends the DELETE for _rut and the session client only when the last lookup found the
        /// row, and then returns true without checking the result of EjecutarSQL. When the flag is
        /// false it sends nothing and returns false.
        /// </summary>
        public bool Borrar()
        {
            bool functionReturnValue = default;
            if (_isondatabase)
            {
                string strsql = " DELETE PRIXUS.DBO.empresas ";
                strsql = strsql + " WHERE  rut = " + NumeroSql(_rut);
                strsql = strsql + " AND  rut_cliente = " + MdlVariables.rutconexion;


                _bd.EjecutarSQL(strsql, false, true);
                functionReturnValue = true;
            }

            _isondatabase = true;
            return functionReturnValue;
        }

        /// <summary>
        /// Reads the server's current date, turns it into a DateTime with Conversions.ToDate and
        /// stores it in MdlVariables.FechaSrv. It returns true when a row comes back. Any exception
        /// is swallowed and the method returns false, leaving FechaSrv as it was.
        /// </summary>
        public bool Fecha_Server()
        {
            bool functionReturnValue = default;
            try
            {

                // CONVERT style 105 gives day-month-year separated by dashes, with no time part,
                // so FechaSrv ends up holding midnight of the server's date.
                string strsql = "SELECT     CONVERT(varchar, GETDATE(), 105) AS fecha_servidor";

                SqlDataReader rs;
                rs = _bd.obtenerDatos(strsql, 45);
                if (rs.Read())
                {
                    if (!Information.IsDBNull(rs["fecha_servidor"]))
                        MdlVariables.FechaSrv = Conversions.ToDate(rs["fecha_servidor"]);

                    functionReturnValue = true;
                }
                else
                {
                    functionReturnValue = false;
                }
                rs.Close();
            }
            catch (Exception ex)
            {

                ProjectData.SetProjectError(ex);
                Exception exp = ex;
                ProjectData.ClearProjectError();
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Puts PRIXUS_ in front of the given code and looks in sys.databases for a database name
        /// that equals it after upper-casing. It returns true when a row exists, and false when
        /// none exists or the query throws.
        /// </summary>
        public bool Existe_BD_empresa(string bd)
        {
            bool functionReturnValue = default;
            try
            {
                string strsql;
                bd = "PRIXUS_" + bd;
                strsql = "  Select sys.databases.name";
                strsql += " FROM sys.databases " ;
                // Only the database name is upper-cased, so bd has to arrive in upper case to
                // match. A numeric code such as 76123 gives PRIXUS_76123, which matches a database
                // of that name whatever its letter case.
                strsql = strsql + " WHERE upper(name)='" + EscaparSql(bd) + "'";

                SqlDataReader rs;
                rs = _bd.obtenerDatos(strsql, 45);
                if (rs.Read())
                {
                    functionReturnValue = true;
                }
                else
                {
                    functionReturnValue = false;
                }
                rs.Close();
                return functionReturnValue;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception exp = ex;
                functionReturnValue = false;
                ProjectData.ClearProjectError();
            }
            return functionReturnValue;
        }

        /// <summary>
        /// Sends one batch that first inserts the logged-in user for company _rut into EmpresasUsr
        /// and then runs sp_GrabaUsuarioEmpresa with the session client, the company rut as an
        /// integer and the login twice. It returns the result of EjecutarSQL.
        /// </summary>
        public bool GrabarUsuarioEmpresa()
        {
            bool functionReturnValue = default;
            try
            {
                string strsql = " INSERT INTO PRIXUS.DBO.EmpresasUsr(rutCliente";
                strsql += "       ,rut";
                strsql += "       ,usuario";
                strsql += "       ,loging ";
                strsql += "       ,fecing ";
                strsql += "       ,fecmod ";
                strsql += ")";
                strsql = strsql + " VALUES ( " + MdlVariables.rutconexion;
                strsql = strsql + "        ,'" + EscaparSql(_rut) + "'";
                strsql = strsql + "        ,'" + MdlVariables.login_id + "'";
                strsql = strsql + "       ,'" + MdlVariables.login_id + "'";
                // Both timestamps are DateAndTime.Now turned into text by Conversions.ToString, so
                // their format follows the current culture.
                strsql = strsql + "       ,'" + Conversions.ToString(DateAndTime.Now) + "'";
                strsql = strsql + "       ,'" + Conversions.ToString(DateAndTime.Now) + "'";
                strsql = strsql + " ); ";
                strsql = strsql + " exec sp_GrabaUsuarioEmpresa " + MdlVariables.rutconexion;
                // Conversions.ToInteger throws on a non-numeric _rut, and it does so while the
                // text is still being built. The catch then shows the message in an alert and the
                // method returns false before anything reaches the database.
                strsql = strsql + ", " + Conversions.ToString(Conversions.ToInteger(_rut));
                strsql = strsql + ", '" + MdlVariables.login_id + "'";
                strsql = strsql + ", '" + MdlVariables.login_id + "'";

                if (_bd.EjecutarSQL(strsql, false, true))
                    functionReturnValue = true;
                else
                {
                    functionReturnValue = false;
                }

                // CerrarBD is reached only when building and running the batch raised no
                // exception.
                _bd.CerrarBD();
            }
            catch (Exception ex)
            {

                ProjectData.SetProjectError(ex);
                Exception exp = ex;
                MdlVariables.Alerta_Msgbox(exp.Message, "Alerta");
                ProjectData.ClearProjectError();
            }

            return functionReturnValue;
        }
        /// <summary>
        /// Calls procedure nueva_empresa with the source and target ruts, each passed through
        /// NumeroSql, and returns the result of EjecutarSQL. The procedure name is the first
        /// statement of the batch, which SQL Server runs as a call without EXEC.
        /// </summary>
        public bool crea_nueva_empresa()
        {
            string strsql = " nueva_empresa " + NumeroSql(_rutOrigen) + "," + NumeroSql(rutNuevo);
            if (_bd.EjecutarSQL(strsql, false, true))
                return true;
            else
                return false;
        }

        /// <summary>
        /// Same call pattern as crea_nueva_empresa, but it runs procedure nueva_empresa_archivo
        /// with the same two ruts.
        /// </summary>
        public bool crea_nueva_empresa_archivos()
        {
            string strsql = " nueva_empresa_archivo " + NumeroSql(_rutOrigen) + "," + NumeroSql(rutNuevo);
            if (_bd.EjecutarSQL(strsql, false, true))
                return true;
            else
                return false;
        }

        /// <summary>
        /// Runs sp_priElimina_registrosBD with no arguments, as the first statement of its batch,
        /// and returns the result of EjecutarSQL.
        /// </summary>
        public bool elimina_registrosBD()
        {
            string strsql = " sp_priElimina_registrosBD ";
            if (_bd.EjecutarSQL(strsql, false, true))
                return true;
            else
                return false;
        }

        /// <summary>
        /// Runs sp_priElimina_registrosBD with no arguments and returns the result of EjecutarSQL.
        /// </summary>
        public bool elimina_registrosBD_Archivos()
        {
            string strsql = " sp_priElimina_registrosBD ";
            if (_bd.EjecutarSQL(strsql, false, true))
                return true;
            else
                return false;
        }

        /// <summary>
        /// Looks up the company by _rut alone, without the session client filter, and keeps only
        /// its rut_cliente. It sets _isondatabase the way Leer does, so a later Borrar also depends
        /// on this lookup.
        /// </summary>
        public bool LeerRutCliente()
        {
            bool functionReturnValue = default;
            string strsql = " SELECT * FROM PRIXUS.DBO.Empresas";
            strsql = strsql + " WHERE rut = " + NumeroSql(_rut);

            // As in Leer, a null or empty _rut skips the query and returns false.
            if (Operators.CompareString(_rut, "", false) != 0)
            {
                SqlDataReader rs;
                rs = _bd.obtenerDatos(strsql, 45);
                if (rs.Read())
                {
                    if (!Information.IsDBNull(rs["rut_cliente"]))
                        _rut_cliente = rs["rut_cliente"];

                    _isondatabase = true;
                    functionReturnValue = true;
                }
                else
                {
                    _isondatabase = false;
                    functionReturnValue = false;
                }
                rs.Close();
            }
            return functionReturnValue;
        }
    }
}
