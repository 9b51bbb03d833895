/*
 * Keeps the inventory settings row of InvParametros and the month states of one year in
 * InvPeriodos in memory, and moves them between the database and callers through plain properties.
 * Leer and Grabar work on the settings row, and Leer_Periodo and Grabar_Periodo work on the period
 * row, which is keyed by _año. Each pair shares a flag. The read method sets it to say whether a
 * row exists, the save method uses it to choose between UPDATE and INSERT, and then the save
 * method sets it to true. The _año field is shared by both pairs: Leer fills it from
 * InvParametros, and the period methods use it as their key. Every statement is built by
 * concatenating values that pass through Texto and is run through one BD instance.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Runtime.CompilerServices;
using DevComponents.DotNetBar.Controls;
using DevComponents.DotNetBar;

namespace Contabilidad
{
    /// <summary>
    /// One instance can hold a settings record and a period record together. Reads only overwrite
    /// fields whose column is non-NULL, so values set earlier through the properties survive a read
    /// wherever the database holds NULL.
    /// </summary>
    public class ParametrosInv
    {
        /// <summary>
        /// Held as text. Leer fills it only when the column is not NULL, and both Grabar branches
        /// write it inside quotes after Texto.
        /// </summary>
        private string _larfam;

        private string _larsub;

        /// <summary>
        /// Flags and codes for the inventory settings, stored as text exactly as read from
        /// InvParametros.
        /// </summary>
        private string _larart;
        private string _conconta;

        private string _coninven;

        private string _conpedido;
        private string _conventa;

        /// <summary>
        /// Read with ToLong and written unquoted, so it must stay numeric.
        /// </summary>
        private long _moniva;

        private string _cenxdetalle;

        private string _modfecha;

        private string _validaoc;

        /// <summary>
        /// Shared by both tables. Leer fills it from InvParametros.año, Leer_Periodo and the period
        /// UPDATE use it in their WHERE clause, and the INSERT statements write it. Calling Leer
        /// and then Leer_Periodo therefore loads the periods of the year stored in the settings
        /// row.
        /// </summary>
        private string _año;
        /// <summary>
        /// Taken with Conversions.ToString and written back as quoted text. This class never parses
        /// or reformats it.
        /// </summary>
        private string _fecha;
        private string _coment;
        private string _version;

        //periodo
        private string _mes01;
        /// <summary>
        /// Each of the twelve fields maps to the InvPeriodos column of the same name and is written
        /// back by the same name. The settings methods never touch them.
        /// </summary>
        private string _mes02;
        private string _mes03;
        private string _mes04;
        private string _mes05;
        private string _mes06;
        private string _mes07;
        private string _mes08;
        private string _mes09;
        private string _mes10;
        private string _mes11;
        private string _mes12;
        /// <summary>
        /// Created once in the constructor and used by all four database methods. Every query and
        /// statement of the instance goes through this one object.
        /// </summary>
        private BD _bd;
        /// <summary>
        /// Only builds the BD helper from the connection string. No query runs until a Leer method
        /// is called, so every field starts as null, moniva starts as 0, and both flags start as
        /// false.
        /// </summary>
        public ParametrosInv(string strCon)
        {
            _bd = new BD(strCon);
        }

        /// <summary>
        /// Decides UPDATE versus INSERT in Grabar; set by Leer and Grabar.
        /// </summary>
        private bool _isondatabase;

        /// <summary>
        /// Decides UPDATE versus INSERT in Grabar_Periodo; set by Leer_Periodo and Grabar_Periodo.
        /// </summary>
        private bool _periodoondatabase;
       
        /// <summary>
        /// Plain pass-through with no trimming or checks. Whatever is set here is what Grabar
        /// writes, after Texto doubles any quotes.
        /// </summary>
        public string larfam
        {
            get
            {
                return _larfam;
            }
            set
            {
                _larfam = value;
            }
        }
       
        public string larsub
        {
            get
            {
                return _larsub;
            }
            set
            {
                _larsub = value;
            }
        }
     
        public string larart
        {
            get
            {
                return _larart;
            }
            set
            {
                _larart = value;
            }
        }
        public string conconta
        {
            get
            {
                return _conconta;
            }
            set
            {
                _conconta = value;
            }
        }
     
        public string coninven
        {
            get
            {
                return _coninven;
            }
            set
            {
                _coninven = value;
            }
        }
      
        public string conpedido
        {
            get
            {
                return _conpedido;
            }
            set
            {
                _conpedido = value;
            }
        }
        public string conventa
        {
            get
            {
                return _conventa;
            }
            set
            {
                _conventa = value;
            }
        }
      
        /// <summary>
        /// Because the value is a long, it carries no quotes to escape. For example, 19 becomes
        /// ,moniva = 19 in the UPDATE and ,19 in the VALUES list.
        /// </summary>
        public long moniva
        {
            get
            {
                return _moniva;
            }
            set
            {
                _moniva = value;
            }
        }
    
        public string cenxdetalle
        {
            get
            {
                return _cenxdetalle;
            }
            set
            {
                _cenxdetalle = value;
            }
        }
     
        public string modfecha
        {
            get
            {
                return _modfecha;
            }
            set
            {
                _modfecha = value;
            }
        }
    
        public string validaoc
        {
            get
            {
                return _validaoc;
            }
            set
            {
                _validaoc = value;
            }
        }
      
        /// <summary>
        /// Set this before Leer_Periodo or Grabar_Periodo to pick the year's row. A later Leer
        /// replaces it whenever the stored settings row has a non-NULL año.
        /// </summary>
        public string año
        {
            get
            {
                return _año;
            }
            set
            {
                _año = value;
            }
        }
    
        public string fecha
        {
            get
            {
                return _fecha;
            }
            set
            {
                _fecha = value;
            }
        }
       
        public string coment
        {
            get
            {
                return _coment;
            }
            set
            {
                _coment = value;
            }
        }
        /// <summary>
        /// Leer_Periodo leaves a month unchanged when its column is NULL. If the same instance is
        /// reused for another year, a NULL month keeps the value from the previous year.
        /// </summary>
        public string mes01
        {
            get
            {
                return _mes01;
            }
            set
            {
                _mes01 = value;
            }
        }
      
        public string mes02
        {
            get
            {
                return _mes02;
            }
            set
            {
                _mes02 = value;
            }
        }
       
        public string mes03
        {
            get
            {
                return _mes03;
            }
            set
            {
                _mes03 = value;
            }
        }
      
        public string mes04
        {
            get
            {
                return _mes04;
            }
            set
            {
                _mes04 = value;
            }
        }
       
        public string mes05
        {
            get
            {
                return _mes05;
            }
            set
            {
                _mes05 = value;
            }
        }
       
        public string mes06
        {
            get
            {
                return _mes06;
            }
            set
            {
                _mes06 = value;
            }
        }
      
        public string mes07
        {
            get
            {
                return _mes07;
            }
            set
            {
                _mes07 = value;
            }
        }
      
        public string mes08
        {
            get
            {
                return _mes08;
            }
            set
            {
                _mes08 = value;
            }
        }
       
        public string mes09
        {
            get
            {
                return _mes09;
            }
            set
            {
                _mes09 = value;
            }
        }
       
        public string mes10
        {
            get
            {
                return _mes10;
            }
            set
            {
                _mes10 = value;
            }
        }
       
        public string mes11
        {
            get
            {
                return _mes11;
            }
            set
            {
                _mes11 = value;
            }
        }
       
        public string mes12
        {
            get
            {
                return _mes12;
            }
            set
            {
                _mes12 = value;
            }
        }
        /// <summary>
        /// Filled by Leer when the column is not NULL and otherwise only changed through this
        /// setter.
        /// </summary>
        public string version
        {
            get
            {
                return _version;
            }
            set
            {
                _version = value;
            }
        }

        /// <summary>
        /// Doubles single quotes so a value can sit inside a SQL string literal, for example
        /// O'Brien becomes O''Brien. Null stays null, and concatenating null adds nothing, so a
        /// null field is saved as an empty string ''.
        /// </summary>
        private static string Texto(string valor)
        {
            if (valor == null) return null;
            // Replace doubles every quote, not only the first. For example, it's becomes it''s,
            // and inside '...' SQL Server reads that back as it's.
            return valor.Replace("'", "''");
        }

        /// <summary>
        /// Loads the single InvParametros row; returns false and marks the record as new when there
        /// is no row or the reader is null.
        /// </summary>
        public bool Leer()
        {
            // SELECT * means a missing column makes the indexer throw; there is no catch here, so
            // the exception reaches the caller.
            string _strSQL = " SELECT * FROM InvParametros ";
            // The settings query goes through the shared BD helper. The null check on the next
            // line covers a helper that returns no reader.
            SqlDataReader dr = _bd.obtenerDatos(_strSQL, 45);
            // Only the first row is read. If InvParametros holds more than one row, the rest are
            // ignored here.
            if (((dr != null) && dr.Read()))
            {
                // Each column is checked with IsDBNull before it is converted. A NULL column skips
                // the assignment, so the field keeps whatever value it already had.
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["larfam"]))) _larfam = Conversions.ToString(dr["larfam"]);
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["larsub"]))) _larsub = Conversions.ToString(dr["larsub"]);
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["larart"]))) _larart = Conversions.ToString(dr["larart"]);
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["conconta"]))) _conconta = Conversions.ToString(dr["conconta"]);
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["coninven"]))) _coninven = Conversions.ToString(dr["coninven"]);
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["conpedido"]))) _conpedido = Conversions.ToString(dr["conpedido"]);
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["conventa"]))) _conventa = Conversions.ToString(dr["conventa"]);
                // The value is converted to a number with ToLong, unlike the other fields. A
                // stored value that cannot be read as a number makes the conversion throw out of
                // Leer.
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["moniva"]))) _moniva = Conversions.ToLong(dr["moniva"]);
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["cenxdetalle"]))) _cenxdetalle = Conversions.ToString(dr["cenxdetalle"]);
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["modfecha"]))) _modfecha = Conversions.ToString(dr["modfecha"]);
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["validaoc"]))) _validaoc = Conversions.ToString(dr["validaoc"]);
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["año"]))) _año = Conversions.ToString(dr["año"]);
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["fecha"]))) _fecha = Conversions.ToString(dr["fecha"]);
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["coment"]))) _coment = Conversions.ToString(dr["coment"]);
                // version is read here but neither Grabar branch writes it.
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["version"]))) _version = Conversions.ToString(dr["version"]);
                // Setting this flag makes the next Grabar build the UPDATE instead of the INSERT.
                _isondatabase = true;
                // The reader is closed before _bd.CerrarBD is called.
                dr.Close();
                _bd.CerrarBD();
                return true;
            }
            else
            {
                // The reader and connection are left as they are on this path, unlike the success
                // path, which closes both.
                _isondatabase = false;
                // A false result means no field was changed by this call. Whatever the instance
                // held before is still in place for Grabar to write.
                return false;
            }
        }
        /// <summary>
        /// Set año before calling; the row is looked up by year and each month is read from its own
        /// column.
        /// </summary>
        public bool Leer_Periodo()
        {
            // Reads from InvPeriodos, the same table Grabar_Periodo writes to.
            string _strSQL = " SELECT * FROM InvPeriodos WHERE año = '" + Texto(_año) + "'";
            // Uses the same helper and arguments as Leer. The year was already embedded in the SQL
            // through Texto.
            SqlDataReader dr = _bd.obtenerDatos(_strSQL, 45);
            // Only the first row matching the year is read.
            if ((dr.Read()))
            {
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["mes01"]))) _mes01 = Conversions.ToString(dr["mes01"]);
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["mes02"]))) _mes02 = Conversions.ToString(dr["mes02"]);
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["mes03"]))) _mes03 = Conversions.ToString(dr["mes03"]);
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["mes04"]))) _mes04 = Conversions.ToString(dr["mes04"]);
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["mes05"]))) _mes05 = Conversions.ToString(dr["mes05"]);
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["mes06"]))) _mes06 = Conversions.ToString(dr["mes06"]);
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["mes07"]))) _mes07 = Conversions.ToString(dr["mes07"]);
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["mes08"]))) _mes08 = Conversions.ToString(dr["mes08"]);
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["mes09"]))) _mes09 = Conversions.ToString(dr["mes09"]);
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["mes10"]))) _mes10 = Conversions.ToString(dr["mes10"]);
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["mes11"]))) _mes11 = Conversions.ToString(dr["mes11"]);
                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["mes12"]))) _mes12 = Conversions.ToString(dr["mes12"]);
                // Tells Grabar_Periodo to UPDATE the row WHERE año matches, instead of inserting a
                // second row for the year.
                _periodoondatabase = true;
                // The connection is not closed here, only the reader.
                dr.Close();
                return true;
            }
            else
            {
                // With the flag false, the next Grabar_Periodo inserts a row for _año, together
                // with the login and date stamps for creation and change.
                _periodoondatabase = false;
                dr.Close();
                return false;
            }
        }
        /// <summary>
        /// Writes every field, so call Leer first or fields that were never set are saved as empty
        /// strings and moniva as 0.
        /// </summary>
        public bool Grabar()
        {
            string _strSQL;
            // The flag comes from the last Leer or Grabar on this instance. A fresh instance that
            // skipped Leer always inserts.
            if (_isondatabase)
            {
                // This UPDATE has no WHERE clause, so it rewrites every row in InvParametros.
                _strSQL = " UPDATE InvParametros ";
                _strSQL = _strSQL + " SET    larfam = '" + Texto(_larfam) + "'";
                _strSQL = _strSQL + "       ,larsub = '" + Texto(_larsub) + "'";
                _strSQL = _strSQL + "       ,larart = '" + Texto(_larart) + "'";
                _strSQL = _strSQL + "       ,conconta = '" + Texto(_conconta) + "'";
                _strSQL = _strSQL + "       ,coninven = '" + Texto(_coninven) + "'";
                _strSQL = _strSQL + "       ,conpedido = '" + Texto(_conpedido) + "'";
                _strSQL = _strSQL + "       ,conventa = '" + Texto(_conventa) + "'";
                // Unlike every text column, moniva has no quotes around it.
                _strSQL = _strSQL + "       ,moniva = " + Conversions.ToString(_moniva);
                _strSQL = _strSQL + "       ,cenxdetalle = '" + Texto(_cenxdetalle) + "'";
                _strSQL = _strSQL + "       ,modfecha = '" + Texto(_modfecha) + "'";
                _strSQL = _strSQL + "       ,validaoc = '" + Texto(_validaoc) + "'";
                _strSQL = _strSQL + "       ,año = '" + Texto(_año) + "'";
                _strSQL = _strSQL + "       ,fecha = '" + Texto(_fecha) + "'";
                _strSQL = _strSQL + "       ,coment = '" + Texto(_coment) + "'";
            }
            else
            {
                // The column list and the VALUES list below hold fourteen entries each, in the
                // same order. Adding a field means changing both lists, the UPDATE branch and Leer
                // together.
                _strSQL = " INSERT INTO InvParametros (larfam ";
                _strSQL += "       ,larsub ";
                _strSQL += "       ,larart ";
                _strSQL += "       ,conconta ";
                _strSQL += "       ,coninven ";
                _strSQL += "       ,conpedido ";
                _strSQL += "       ,conventa ";
                _strSQL += "       ,moniva ";
                _strSQL += "       ,cenxdetalle ";
                _strSQL += "       ,modfecha ";
                _strSQL += "       ,validaoc ";
                _strSQL += "       ,año ";
                _strSQL += "       ,fecha ";
                _strSQL += "       ,coment ";
                _strSQL += ")";
                // Each value lines up by position with the column list above. For example, the
                // eighth value is moniva, written without quotes.
                _strSQL = _strSQL + " VALUES ( '" + Texto(_larfam) + "'";
                _strSQL = _strSQL + "         ,'" + Texto(_larsub) + "'";
                _strSQL = _strSQL + "         ,'" + Texto(_larart) + "'";
                _strSQL = _strSQL + "         ,'" + Texto(_conconta) + "'";
                _strSQL = _strSQL + "         ,'" + Texto(_coninven) + "'";
                _strSQL = _strSQL + "         ,'" + Texto(_conpedido) + "'";
                _strSQL = _strSQL + "         ,'" + Texto(_conventa) + "'";
                _strSQL = _strSQL + "         ," + Conversions.ToString(_moniva);
                _strSQL = _strSQL + "         ,'" + Texto(_cenxdetalle) + "'";
                _strSQL = _strSQL + "         ,'" + Texto(_modfecha) + "'";
                _strSQL = _strSQL + "         ,'" + Texto(_validaoc) + "'";
                _strSQL = _strSQL + "         ,'" + Texto(_año) + "'";
                _strSQL = _strSQL + "         ,'" + Texto(_fecha) + "'";
                _strSQL = _strSQL + "         ,'" + Texto(_coment) + "'";
                _strSQL += " )";
            }
            // The return value of EjecutarSQL is ignored, so this method always returns true once
            // the statement runs.
            _bd.EjecutarSQL(_strSQL, false, true);
            // Marks the record as stored, so a second save in the same session runs the UPDATE.
            _isondatabase = true;
            // A failure from EjecutarSQL is not turned into false here.
            return true;
        }
        /// <summary>
        /// Saves the twelve month states of the year in _año, stamping the current login and date.
        /// </summary>
        public bool Grabar_Periodo()
        {
            string _strSQL;
            // The flag comes from the last Leer_Periodo or Grabar_Periodo on this instance. A
            // fresh instance inserts.
            if (_periodoondatabase)
            {
                _strSQL = " UPDATE InvPeriodos ";
                _strSQL = _strSQL + " SET    mes01 = '" + Texto(_mes01) + "'";
                _strSQL = _strSQL + ",          mes02 = '" + Texto(_mes02) + "'";
                _strSQL = _strSQL + ",          mes03 = '" + Texto(_mes03) + "'";
                _strSQL = _strSQL + ",          mes04 = '" + Texto(_mes04) + "'";
                _strSQL = _strSQL + ",          mes05 = '" + Texto(_mes05) + "'";
                _strSQL = _strSQL + ",          mes06 = '" + Texto(_mes06) + "'";
                _strSQL = _strSQL + ",          mes07 = '" + Texto(_mes07) + "'";
                _strSQL = _strSQL + ",          mes08 = '" + Texto(_mes08) + "'";
                _strSQL = _strSQL + ",          mes09 = '" + Texto(_mes09) + "'";
                _strSQL = _strSQL + ",          mes10 = '" + Texto(_mes10) + "'";
                _strSQL = _strSQL + ",          mes11 = '" + Texto(_mes11) + "'";
                _strSQL = _strSQL + ",          mes12 = '" + Texto(_mes12) + "'";
                // logmod and fecmod record who last changed the row and when; an insert fills
                // loging and fecing with the same values.
                _strSQL = _strSQL + ",          logmod = '" + Texto(Conversions.ToString(MdlVariables.login_id)) + "'";
                // The date is written as text in the short format of the machine's culture, so how
                // the server reads it depends on that format.
                _strSQL = _strSQL + ",          fecmod = '" + DateAndTime.Now.ToShortDateString() + "'";
                // Only the row for the current year is updated; if no row exists for that year
                // nothing is written, and the method still returns true.
                _strSQL = _strSQL + " WHERE año = '" + Texto(_año) + "'";
            }
            else
            {
                // There are seventeen columns: año, the twelve months, and two login and date
                // pairs. The VALUES list below must keep the same order.
                _strSQL = " INSERT INTO InvPeriodos ( ";
                _strSQL += "        año ";
                _strSQL += "       ,mes01 ";
                _strSQL += "       ,mes02 ";
                _strSQL += "       ,mes03 ";
                _strSQL += "       ,mes04 ";
                _strSQL += "       ,mes05 ";
                _strSQL += "       ,mes06 ";
                _strSQL += "       ,mes07 ";
                _strSQL += "       ,mes08 ";
                _strSQL += "       ,mes09 ";
                _strSQL += "       ,mes10 ";
                _strSQL += "       ,mes11 ";
                _strSQL += "       ,mes12 ";
                _strSQL += ",          loging ";
                _strSQL += ",          fecing ";
                _strSQL += ",          logmod ";
                _strSQL += ",          fecmod ";
                _strSQL += ")";
                _strSQL += " VALUES ( ";
                _strSQL = _strSQL + "          '" + Texto(_año) + "'";
                _strSQL = _strSQL + "         ,'" + Texto(_mes01) + "'";
                _strSQL = _strSQL + "         ,'" + Texto(_mes02) + "'";
                _strSQL = _strSQL + "         ,'" + Texto(_mes03) + "'";
                _strSQL = _strSQL + "         ,'" + Texto(_mes04) + "'";
                _strSQL = _strSQL + "         ,'" + Texto(_mes05) + "'";
                _strSQL = _strSQL + "         ,'" + Texto(_mes06) + "'";
                _strSQL = _strSQL + "         ,'" + Texto(_mes07) + "'";
                _strSQL = _strSQL + "         ,'" + Texto(_mes08) + "'";
                _strSQL = _strSQL + "         ,'" + Texto(_mes09) + "'";
                _strSQL = _strSQL + "         ,'" + Texto(_mes10) + "'";
                _strSQL = _strSQL + "         ,'" + Texto(_mes11) + "'";
                _strSQL = _strSQL + "         ,'" + Texto(_mes12) + "'";
                // The login id goes into loging and again into logmod, so a new row starts with
                // its creator also recorded as its last modifier.
                _strSQL = _strSQL + ",          '" + Texto(Conversions.ToString(MdlVariables.login_id)) + "'";
                // fecing and fecmod each read DateAndTime.Now separately. Both use the same
                // culture-dependent short date text as the UPDATE branch.
                _strSQL = _strSQL + ",          '" + DateAndTime.Now.ToShortDateString() + "'";
                _strSQL = _strSQL + ",          '" + Texto(Conversions.ToString(MdlVariables.login_id)) + "'";
                _strSQL = _strSQL + ",          '" + DateAndTime.Now.ToShortDateString() + "'";
                _strSQL += " )";
            }
            // As in Grabar, the result is ignored and true is always returned.
            _bd.EjecutarSQL(_strSQL, false, true);
            // After a successful insert, this makes a second save of the same year an UPDATE
            // instead of a duplicate INSERT.
            _periodoondatabase = true;
            // Callers cannot tell from this value whether a row was inserted, updated or left
            // unchanged.
            return true;
        }



    }
}
