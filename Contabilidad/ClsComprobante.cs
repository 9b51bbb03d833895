/*
 * Reads, saves, deletes and restores accounting vouchers in SQL Server, working one voucher row at
 * a time through the fields of a single object. A caller fills the fields, or loads them with
 * LeerComprobante or LeerComprobanteEliminado. GrabarComprobante or GrabarLineaComprobante then
 * turns those fields into a stored-procedure call, using the SqlTexto, SqlEntero and SqlNumero
 * helpers to format each argument. Most commands go through the one BD helper created in the
 * constructor, but the report and movement queries open their own connections from the
 * module-level StrCon. Other members mark source documents as centralized into a voucher, build
 * report DataSets, list vouchers, find due dates and switch the voucher delete trigger.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Diagnostics;
using System.Globalization;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using static Contabilidad.MdlVariables;

namespace Contabilidad
{
/// <summary>
/// Holds the voucher header fields (tipo, numero, fecha, glosa, clasificacion) and the line fields
/// in the same object, so loading or saving another line overwrites the values of the previous one.
/// </summary>
public class ClsComprobante
{
    /// <summary>
    /// Among the shown methods, _periodo is read only by GrabarLineaComprobante and
    /// ComproLineaExiste; UltimoDocto and Existe take the period as a parameter instead.
    /// </summary>
    private string _periodo;
    /// <summary>
    /// Sent only by GrabarLineaComprobante.
    /// </summary>
    private string _mes;
    private string _tipo;
    /// <summary>
    /// Voucher number kept as text; UltimoDocto and Existe can overwrite it from the database, and
    /// nearly every query reads it through SqlEntero, so it must hold an integer.
    /// </summary>
    private string _numero;
    /// <summary>
    /// Kept as text and sent inside quotes exactly as stored, after only doubling any single
    /// quotes, so its format is whatever the caller or the last read put there.
    /// </summary>
    private string _fecha;

    private string _glosa;
    private string _linea;
    private string _cuenta;
    /// <summary>
    /// Amounts are strings; saving requires invariant-culture text such as 1500.75 because
    /// SqlNumero validates against that culture.
    /// </summary>
    private string _debe;
    private string _haber;

    private string _glosa_linea;
    /// <summary>
    /// Saving calls Replace on this field directly, so it must be set (non-null) before either save
    /// method runs; dots are stripped first, turning 12.345.678 into 12345678.
    /// </summary>
    private string _ctacte;
    private string _item;
    private string _tipo_docto;
    private string _num_docto;
    private string _vencimiento;
    private string _analisis;
    /// <summary>
    /// A long, unlike the other line fields, so boxing it for Information.IsNothing never yields
    /// Nothing.
    /// </summary>
    private long _uni_negocio;
    private string _moneda;
    private string _tasa_cambio;
    private string _grupo;
    private string _flujo;
    private string _clasificacion;
    private string _loging;
    private int _unidadnegocio;
    /// <summary>
    /// Public flag copied from the BD helper after each save; it is reset to false first, so an
    /// exception inside the save leaves it false rather than holding a stale true.
    /// </summary>
    public bool pkregistro;

    private string _total_adicional;
    private DateTime _fecEliminado;
    private string _logEliminado;
    private DateTime _fecing;
    private string _logmod;
    private DateTime _fecmod;
    private string _desdeaux;
    private string _sistema;

    /// <summary>
    /// One helper per instance, built from the constructor's connection string; Ds_Plantilla,
    /// Ds_PlantillaEstadoResultado, CargaDocumentacion and ValidarExisteMovimiento bypass it and
    /// connect with the module-level StrCon.
    /// </summary>
    private BD _bd;
    private bool _isondatabase;
    private string _directorio3;
    /// <summary>
    /// Note-document rows cached by CargaDocumentacion and searched by ficha in
    /// Ds_PlantillaEstadoResultado.
    /// </summary>
    private DataTable documentos;

    public virtual string periodo
    {
        get { return _periodo; }

        set { _periodo = value; }
    }

    public virtual string mes
    {
        get { return _mes; }

        set { _mes = value; }
    }





    public virtual string Loging
    {
        get { return _loging; }

        set { _loging = value; }
    }

    public virtual DateTime Fecing
    {
        get { return _fecing; }

        set { _fecing = value; }
    }

    public virtual string Logmod
    {
        get { return _logmod; }

        set { _logmod = value; }
    }

    public virtual DateTime Fecmod
    {
        get { return _fecmod; }

        set { _fecmod = value; }
    }

    /// <summary>
    /// Only prepares an empty documentos table and the BD helper; it runs no query and leaves every
    /// voucher field null or default.
    /// </summary>
    public ClsComprobante(string strCon)
    {
        documentos = new DataTable();
        _bd = new BD(strCon);
    }

    public string tipo
    {
        get { return _tipo; }

        set { _tipo = value; }
    }

    public string clasificacion
    {
        get { return _clasificacion; }

        set { _clasificacion = value; }
    }

    public string numero
    {
        get { return _numero; }

        set { _numero = value; }
    }

    public string fecha
    {
        get { return _fecha; }

        set { _fecha = value; }
    }

    public string glosa
    {
        get { return _glosa; }

        set { _glosa = value; }
    }

    public string linea
    {
        get { return _linea; }

        set { _linea = value; }
    }

    public string cuenta
    {
        get { return _cuenta; }

        set { _cuenta = value; }
    }

    public string debe
    {
        get { return _debe; }

        set { _debe = value; }
    }

    public string haber
    {
        get { return _haber; }

        set { _haber = value; }
    }

    public string glosa_linea
    {
        get { return _glosa_linea; }

        set { _glosa_linea = value; }
    }

    public string ctacte
    {
        get { return _ctacte; }

        set { _ctacte = value; }
    }

    public string item
    {
        get { return _item; }

        set { _item = value; }
    }

    public string tipo_docto
    {
        get { return _tipo_docto; }

        set { _tipo_docto = value; }
    }

    public string num_docto
    {
        get { return _num_docto; }

        set { _num_docto = value; }
    }

    public string vencimiento
    {
        get { return _vencimiento; }

        set { _vencimiento = value; }
    }

    public string analisis
    {
        get { return _analisis; }

        set { _analisis = value; }
    }

    public string moneda
    {
        get { return _moneda; }

        set { _moneda = value; }
    }

    public long uni_negocio
    {
        get { return _uni_negocio; }

        set { _uni_negocio = value; }
    }

    public string tasa_cambio
    {
        get { return _tasa_cambio; }

        set { _tasa_cambio = value; }
    }

    public string grupo
    {
        get { return _grupo; }

        set { _grupo = value; }
    }

    public string flujo
    {
        get { return _flujo; }

        set { _flujo = value; }
    }

    public string sistema
    {
        get { return _sistema; }
        set { _sistema = value; }
    }
    public string desdeaux
    {
        get { return _desdeaux; }

        set { _desdeaux = value; }
    }

    public virtual string directorio3
    {
        get { return _directorio3; }

        set { _directorio3 = value; }
    }

    public int Unidadnegocio
    {
        get { return _unidadnegocio; }

        set { _unidadnegocio = value; }
    }

    public string total_adicional
    {
        get { return _total_adicional; }

        set { _total_adicional = value; }
    }

    public virtual DateTime fecEliminado
    {
        get { return _fecEliminado; }

        set { _fecEliminado = value; }
    }

    public string logEliminado
    {
        get { return _logEliminado; }

        set { _logEliminado = value; }
    }

    /// <summary>
    /// Sets _numero to the highest voucher number in the period and returns true when a row came
    /// back; it does not add one, so the caller derives the next number.
    /// </summary>
    public bool UltimoDocto(string periodo, int foliacion)
    {

        // MAX wrapped in COALESCE always returns exactly one row, so an empty period yields 0
        // rather than no row; for example, no vouchers gives _numero "0".
        string Sql = "SELECT   COALESCE(MAX(numero),0) as numero " + " FROM conComprobantes";
        Sql = Sql + " WHERE  periodo =" + SqlEntero(periodo);

        // With foliacion 1 the maximum is taken within the current _tipo; with any other value
        // numbering is shared across all types in the period.
        if (foliacion == 1)
            Sql = Sql + " AND    tipo =0" + SqlEntero(_tipo);
        // The second argument 45 is passed the same way to every obtenerDatos call in this class.
        SqlDataReader drcomprobante = _bd.obtenerDatos(Sql, 45);
        if (!Information.IsNothing(drcomprobante))
        {
            while (drcomprobante.Read())
            {
                if (!Information.IsDBNull(drcomprobante["numero"]))
                    _numero = Conversions.ToString(drcomprobante["numero"]);
                // The reader is closed and the method returns inside the first iteration, so the
                // loop body runs at most once.
                drcomprobante.Close();
                return true;
            }
        }

        // Reached only when obtenerDatos returned nothing or the reader had no row; _numero is
        // left unchanged in that case.
        return false;
    }

    /// <summary>
    /// Looks up the current _numero in the given period and, when foliacion converts to 1,
    /// restricts the match to _tipo; on a hit it rewrites _numero with the stored value.
    /// </summary>
    public bool Existe(string periodo, string foliacion)
    {
        bool functionReturnValue;
        // TOP(1) is enough because only existence matters.
        string Sql = "  SELECT TOP(1) numero " + " FROM conComprobantes";
        Sql = Sql + " WHERE  periodo  =" + SqlEntero(periodo);
        Sql = Sql + " AND numero =  " + SqlEntero(numero);

        if (Conversions.ToDouble(foliacion) == 1d)
            Sql = Sql + " AND    tipo =0" + SqlEntero(_tipo);
        SqlDataReader drcomprobante = _bd.obtenerDatos(Sql, 45);
        // The && means Read is only called on a non-null reader; if the reader is null this branch
        // is skipped and the method returns false.
        if (!Information.IsNothing(drcomprobante) && drcomprobante.Read())
        {
            if (!Information.IsDBNull(drcomprobante["numero"]))
                _numero = Conversions.ToString(drcomprobante["numero"]);
            functionReturnValue = true;
        }
        else
        {
            functionReturnValue = false;
        }

        drcomprobante.Close();
        return functionReturnValue;
    }

    /// <summary>
    /// Fills this object from the first row of sp_conComprobantes_Sel for the given type, number
    /// and period; a column that comes back DBNull leaves the field's previous value in place, so a
    /// reused object can carry values over from an earlier read.
    /// </summary>
    public bool LeerComprobante(ref int tipo, ref int numero, int periodo)
    {
        bool functionReturnValue = false;
        string Sql = " sp_conComprobantes_Sel ";
        Sql = Sql + tipo.ToString();
        Sql = Sql + "," + numero.ToString();
        Sql = Sql + "," + periodo.ToString();
        SqlDataReader drcomprobante = _bd.obtenerDatos(Sql, 45);
        if (drcomprobante.Read())
        {
            if (!Information.IsDBNull(drcomprobante["tipo"]))
                _tipo = Conversions.ToString(drcomprobante["tipo"]);
            if (!Information.IsDBNull(drcomprobante["fecha"]))
                _fecha = Conversions.ToString(drcomprobante["fecha"]);
            if (!Information.IsDBNull(drcomprobante["glosa"]))
                _glosa = Conversions.ToString(drcomprobante["glosa"]);
            if (!Information.IsDBNull(drcomprobante["linea"]))
                _linea = Conversions.ToString(drcomprobante["linea"]);
            if (!Information.IsDBNull(drcomprobante["cuenta"]))
                _cuenta = Conversions.ToString(drcomprobante["cuenta"]);
            // When the module-level panama flag is set, dots in debe become commas, so 1500.75 is
            // stored as 1500,75; haber is copied without this change.
            if (!Information.IsDBNull(drcomprobante["debe"]))
                if (panama)
                    _debe = drcomprobante["debe"].ToString().Replace(".", ",");
                else
                    _debe = Conversions.ToString(drcomprobante["debe"]);
            if (!Information.IsDBNull(drcomprobante["haber"]))
                _haber = Conversions.ToString(drcomprobante["haber"]);
            if (!Information.IsDBNull(drcomprobante["glosa_linea"]))
                _glosa_linea = Conversions.ToString(drcomprobante["glosa_linea"]);
            if (!Information.IsDBNull(drcomprobante["ctacte"]))
                _ctacte = Conversions.ToString(drcomprobante["ctacte"]);
            if (!Information.IsDBNull(drcomprobante["item"]))
                _item = Conversions.ToString(drcomprobante["item"]);
            if (!Information.IsDBNull(drcomprobante["tipo_docto"]))
                _tipo_docto = Conversions.ToString(drcomprobante["tipo_docto"]);
            if (!Information.IsDBNull(drcomprobante["num_docto"]))
                _num_docto = Conversions.ToString(drcomprobante["num_docto"]);
            if (!Information.IsDBNull(drcomprobante["vencimiento"]))
                _vencimiento = Conversions.ToString(drcomprobante["vencimiento"]);
            if (!Information.IsDBNull(drcomprobante["analisis"]))
                _analisis = Conversions.ToString(drcomprobante["analisis"]);
            if (!Information.IsDBNull(drcomprobante["uni_negocio"]))
                _uni_negocio = Conversions.ToLong(drcomprobante["uni_negocio"]);
            if (!Information.IsDBNull(drcomprobante["moneda"]))
                _moneda = Conversions.ToString(drcomprobante["moneda"]);
            if (!Information.IsDBNull(drcomprobante["tasa_cambio"]))
                _tasa_cambio = Conversions.ToString(drcomprobante["tasa_cambio"]);
            if (!Information.IsDBNull(drcomprobante["clasificacion"]))
                _clasificacion = Conversions.ToString(drcomprobante["clasificacion"]);
            if (!Information.IsDBNull(drcomprobante["sistema"]))
                _sistema = Conversions.ToString(drcomprobante["sistema"]);
            if (!Information.IsDBNull(drcomprobante["loging"]))
                _loging = Conversions.ToString(drcomprobante["loging"]);
            if (!Information.IsDBNull(drcomprobante["fecing"]))
                _fecing = Conversions.ToDate(drcomprobante["fecing"]);
            if (!Information.IsDBNull(drcomprobante["logmod"]))
                _logmod = Conversions.ToString(drcomprobante["logmod"]);
            if (!Information.IsDBNull(drcomprobante["fecmod"]))
                _fecmod = Conversions.ToDate(drcomprobante["fecmod"]);
            if (!Information.IsDBNull(drcomprobante["total_adicional"]))
                _total_adicional = Conversions.ToString(drcomprobante["total_adicional"]);
            // Any single row counts as success; further rows returned by the procedure are never
            // read.
            functionReturnValue = true;
        }

        drcomprobante.Close();
        // The BD connection is closed after the reader, so the next call through _bd must reopen
        // it.
        _bd.CerrarBD();
        return functionReturnValue;
    }

    /// <summary>
    /// Same field mapping as LeerComprobante but from the deleted-voucher procedure, plus who
    /// deleted the voucher and when.
    /// </summary>
    public bool LeerComprobanteEliminado(ref int tipo, ref int numero, int periodo)
    {
        bool functionReturnValue = false;
        string Sql = " sp_conComprobantesDeleted_Sel ";
        Sql = Sql + tipo.ToString();
        Sql = Sql + "," + numero.ToString();
        Sql = Sql + "," + periodo.ToString();
        SqlDataReader drcomprobante = _bd.obtenerDatos(Sql, 45);
        if (drcomprobante.Read())
        {
            if (!Information.IsDBNull(drcomprobante["tipo"]))
                _tipo = Conversions.ToString(drcomprobante["tipo"]);
            if (!Information.IsDBNull(drcomprobante["fecha"]))
                _fecha = Conversions.ToString(drcomprobante["fecha"]);
            if (!Information.IsDBNull(drcomprobante["glosa"]))
                _glosa = Conversions.ToString(drcomprobante["glosa"]);
            if (!Information.IsDBNull(drcomprobante["linea"]))
                _linea = Conversions.ToString(drcomprobante["linea"]);
            if (!Information.IsDBNull(drcomprobante["cuenta"]))
                _cuenta = Conversions.ToString(drcomprobante["cuenta"]);
            if (!Information.IsDBNull(drcomprobante["debe"]))
                if (panama)
                    _debe = drcomprobante["debe"].ToString().Replace(".", ",");
                else
                    _debe = Conversions.ToString(drcomprobante["debe"]);
            if (!Information.IsDBNull(drcomprobante["haber"]))
                _haber = Conversions.ToString(drcomprobante["haber"]);
            if (!Information.IsDBNull(drcomprobante["glosa_linea"]))
                _glosa_linea = Conversions.ToString(drcomprobante["glosa_linea"]);
            if (!Information.IsDBNull(drcomprobante["ctacte"]))
                _ctacte = Conversions.ToString(drcomprobante["ctacte"]);
            if (!Information.IsDBNull(drcomprobante["item"]))
                _item = Conversions.ToString(drcomprobante["item"]);
            if (!Information.IsDBNull(drcomprobante["tipo_docto"]))
                _tipo_docto = Conversions.ToString(drcomprobante["tipo_docto"]);
            if (!Information.IsDBNull(drcomprobante["num_docto"]))
                _num_docto = Conversions.ToString(drcomprobante["num_docto"]);
            if (!Information.IsDBNull(drcomprobante["vencimiento"]))
                _vencimiento = Conversions.ToString(drcomprobante["vencimiento"]);
            if (!Information.IsDBNull(drcomprobante["analisis"]))
                _analisis = Conversions.ToString(drcomprobante["analisis"]);
            if (!Information.IsDBNull(drcomprobante["uni_negocio"]))
                _uni_negocio = Conversions.ToLong(drcomprobante["uni_negocio"]);
            if (!Information.IsDBNull(drcomprobante["moneda"]))
                _moneda = Conversions.ToString(drcomprobante["moneda"]);
            if (!Information.IsDBNull(drcomprobante["tasa_cambio"]))
                _tasa_cambio = Conversions.ToString(drcomprobante["tasa_cambio"]);
            if (!Information.IsDBNull(drcomprobante["clasificacion"]))
                _clasificacion = Conversions.ToString(drcomprobante["clasificacion"]);
            if (!Information.IsDBNull(drcomprobante["sistema"]))
                _sistema = Conversions.ToString(drcomprobante["sistema"]);
            if (!Information.IsDBNull(drcomprobante["loging"]))
                _loging = Conversions.ToString(drcomprobante["loging"]);
            if (!Information.IsDBNull(drcomprobante["fecing"]))
                _fecing = Conversions.ToDate(drcomprobante["fecing"]);
            if (!Information.IsDBNull(drcomprobante["logmod"]))
                _logmod = Conversions.ToString(drcomprobante["logmod"]);
            if (!Information.IsDBNull(drcomprobante["fecmod"]))
                _fecmod = Conversions.ToDate(drcomprobante["fecmod"]);
            if (!Information.IsDBNull(drcomprobante["total_adicional"]))
                _total_adicional = Conversions.ToString(drcomprobante["total_adicional"]);

            // These two columns exist only in the deleted-voucher result and fill fecEliminado and
            // logEliminado.
            if (!Information.IsDBNull(drcomprobante["fechaeliminacion"]))
                _fecEliminado = Conversions.ToDate(drcomprobante["fechaeliminacion"]);
            if (!Information.IsDBNull(drcomprobante["logineliminacion"]))
                _logEliminado = Conversions.ToString(drcomprobante["logineliminacion"]);
            functionReturnValue = true;
        }

        drcomprobante.Close();


        _bd.CerrarBD();

        return functionReturnValue;
    }

    /// <summary>
    /// Builds one positional call to sp_conComprobante_Ins from the current fields; the argument
    /// order must match the procedure's parameter list exactly, since nothing is named.
    /// </summary>
    public bool GrabarComprobante(bool nuevo = false, bool encabezado = false, string idinsert = "")
    {
        bool functionReturnValue = true;
        // SqlEntero throws InvalidCastException for non-numeric text, so tipo, clasificacion,
        // numero, linea and cuenta must hold integers before saving.
        string Sql = "sp_conComprobante_Ins " + SqlEntero(_tipo);
        Sql = Sql + ",  " + SqlEntero(_clasificacion);
        Sql = Sql + ",  " + SqlEntero(_numero);
        Sql = Sql + ", '" + SqlTexto(_fecha) + "'";
        Sql = Sql + ", '" + SqlTexto(_glosa) + "'";
        Sql = Sql + ",  " + SqlEntero(_linea);
        Sql = Sql + ",  " + SqlEntero(_cuenta);
        // SqlNumero returns an empty string for null or empty input, so the leading 0 makes a
        // blank amount send 0, while 1500.75 sends 01500.75, which is still the same number.
        Sql = Sql + ",  0" + SqlNumero(_debe);
        Sql = Sql + ",  0" + SqlNumero(_haber);
        Sql = Sql + ", '" + SqlTexto(_glosa_linea) + "'";
        // Account-holder numbers are sent without dots, as an integer.
        Sql = Sql + ",  " + SqlEntero(_ctacte.Replace(".", ""));
        // Interaction.IIf evaluates both branches, so SqlNumero runs even when _item is null; that
        // is harmless because it then returns an empty string, and the condition picks 0.
        Sql = Conversions.ToString(Operators.AddObject(Sql, Operators.ConcatenateObject(",  ", Interaction.IIf(Information.IsNothing(_item), 0, SqlNumero(_item)))));
        Sql = Conversions.ToString(Operators.AddObject(Sql, Operators.ConcatenateObject(",  ", Interaction.IIf(Information.IsNothing(_tipo_docto), 0, SqlNumero(_tipo_docto)))));
        Sql = Conversions.ToString(Operators.AddObject(Sql, Operators.ConcatenateObject(",  ", Interaction.IIf(Information.IsNothing(_num_docto), 0, SqlNumero(_num_docto)))));
        Sql = Sql + ", '" + SqlTexto(_vencimiento) + "'";
        Sql = Conversions.ToString(Operators.AddObject(Sql, Operators.ConcatenateObject(",  ", Interaction.IIf(Information.IsNothing(_analisis), 0, SqlNumero(_analisis)))));
        // Because _uni_negocio is a long, the IsNothing test is never true and the stored value is
        // always sent.
        Sql = Conversions.ToString(Operators.AddObject(Sql, Operators.ConcatenateObject(",  ", Interaction.IIf(Information.IsNothing(_uni_negocio), 0, _uni_negocio))));
        Sql = Conversions.ToString(Operators.AddObject(Sql, Operators.ConcatenateObject(",  ", Interaction.IIf(Information.IsNothing(_moneda), 0, SqlNumero(_moneda)))));
        Sql = Conversions.ToString(Operators.AddObject(Sql, Operators.ConcatenateObject(",  ", Interaction.IIf((Information.IsNothing(_tasa_cambio) | Conversions.ToDouble(_tasa_cambio) == 0d), 1, SqlNumero(_tasa_cambio)))));
        Sql = Sql + ",  0" + SqlNumero(_grupo);
        Sql = Sql + ",  0" + SqlNumero(_flujo);
        // Two user values are sent: the module-level login_id of the current session, then _loging
        // from the object.
        Sql = Sql + ", '" + SqlTexto(Conversions.ToString(login_id)) + "'";
        Sql = Sql + ", '" + SqlTexto(_loging) + "'";
        // Conversions.ToString formats _fecing with the current culture; if it was never set it
        // sends DateTime's default value.
        Sql = Sql + ", '" + Conversions.ToString(_fecing) + "'";
        Sql = Sql + ", '" + SqlTexto(_sistema) + "'";
        // The two booleans travel as 1 or 0; nuevo is also passed to EjecutarSQL below.
        Sql = Conversions.ToString(Operators.AddObject(Sql, Operators.ConcatenateObject(", ", Interaction.IIf(nuevo, 1, 0))));
        Sql = Conversions.ToString(Operators.AddObject(Sql, Operators.ConcatenateObject(", ", Interaction.IIf(encabezado, 1, 0))));
        // idinsert is the text key that Confirmar later receives.
        Sql = Sql + ", '" + SqlTexto(idinsert) + "'";

        // pkregistro is cleared before the call and then copied from the helper, so it always
        // reflects this save.
        pkregistro = false;
        functionReturnValue = _bd.EjecutarSQL(Sql, nuevo, false);
        pkregistro = _bd.pkregistro;

        _bd.CerrarBD();
        functionReturnValue = functionReturnValue;

        return functionReturnValue;
    }

    /// <summary>
    /// Calls the confirm procedure with the same kind of idinsert text key that GrabarComprobante
    /// sends as its last argument.
    /// </summary>
    public bool Confirmar(object idinsert)
    {
        string Sql = " [dbo].[sp_conComprobante_Confirmar] '" + SqlTexto(Conversions.ToString(idinsert)) + "'";
        return _bd.EjecutarSQL(Sql, false, true);
    }
    /// <summary>
    /// Deletes the voucher identified by _tipo, _numero and _fecha; the literal 'CON' is sent as
    /// the system code, and login_id identifies the user.
    /// </summary>
    public bool Borrar()
    {
        // _tipo goes through ToInteger here rather than SqlEntero, so it must still be numeric
        // text.
        string Sql = " exec sp_conComprobante_Del " + Conversions.ToString(Conversions.ToInteger(_tipo));
        Sql = Sql + "," + SqlEntero(_numero);
        Sql = Sql + ",'" + SqlTexto(_fecha) + "'";
        Sql += ",'CON'";
        Sql = Sql + ",'" + SqlTexto(Conversions.ToString(login_id)) + "'";
        return _bd.EjecutarSQL(Sql, false, true);
    }

    /// <summary>
    /// Removes a voucher from the deleted-voucher store by type, number and date; the DateTime is
    /// formatted with the current culture before being quoted.
    /// </summary>
    public bool BorrarEliminado(ref int tipo, ref int numero, DateTime fecha)
    {
        string Sql = " exec sp_conComprobanteDeleted_Del " + Conversions.ToString(tipo);
        Sql = Sql + "," + Conversions.ToString(numero);
        Sql = Sql + ",'" + Conversions.ToString(fecha) + "'";
        return _bd.EjecutarSQL(Sql, false, true);
    }

    /// <summary>
    /// Writes a recovery note on the conComprobantesBorrados row matching the parameters tipo,
    /// numero and fecha; the label and number in the note come from the object's _tipo and _numero
    /// fields instead.
    /// </summary>
    public bool Recuperado(ref int tipo, ref int numero, DateTime fecha)
    {
        string _tipedoc = "";
        string Sql;
        // Types 1, 2 and 3 map to Ingreso, Egreso and Traspaso; any other value leaves the label
        // empty.
        switch (_tipo)
        {
            case var @case when @case == Conversions.ToString(1):
                {
                    _tipedoc = "Ingreso";
                    break;
                }

            case var case1 when case1 == Conversions.ToString(2):
                {
                    _tipedoc = "Egreso";
                    break;
                }

            case var case2 when case2 == Conversions.ToString(3):
                {
                    _tipedoc = "Traspaso";
                    break;
                }
        }

        Sql = " UPDATE conComprobantesBorrados ";
        // SQL Server joins the pieces into one text; for example, _tipo "2" and _numero "15" end
        // in "- Egreso/15", preceded by login_id and today's short date.
        Sql = Sql + " SET recuperado = '" + SqlTexto(Conversions.ToString(login_id)) + "' + ' ' + '" + DateAndTime.Today.ToShortDateString() + "' + ' - ' + '" + _tipedoc + "' + '/' + '" + SqlTexto(_numero) + "'";
        Sql = Sql + " WHERE tipo = " + Conversions.ToString(tipo);
        Sql = Sql + " AND numero = " + Conversions.ToString(numero);
        Sql = Sql + " AND fecha = '" + Conversions.ToString(fecha) + "'";
        return _bd.EjecutarSQL(Sql, false, true);
    }



    /// <summary>
    /// Returns a DataSet named Datos with an Empresa table and a Comprobante table, each filled
    /// from its own stored procedure over one connection.
    /// </summary>
    public DataSet Ds_Plantilla(bool diseno, int periodo, int tipo, string numcot, int mes, int unegocio, int acumulado, int solosaldo, int tipoInforme)
    {
        var ds = new DataSet();
        string Cadena = "";
        using (var cnn = new SqlConnection(StrCon))
        {
            cnn.Open();
            // The adapter starts with empty command text; CommandText is replaced before each
            // Fill.
            var sda = new SqlDataAdapter(Cadena, cnn);
            ds.DataSetName = "Datos";
            Cadena = "sp_cotPlantilla_Empresa " + rutempresa.ToString();
            sda.SelectCommand.CommandText = Cadena;
            sda.Fill(ds, "Empresa");
            // Only tipoInforme 1 builds the voucher query; for any other value Cadena still holds
            // the company query, so the Comprobante table receives that same result.
            switch (tipoInforme)
            {
                case 1:
                    {
                        // The call is sp_conPlantillaComprobante with diseno as 1 or 0, then
                        // periodo, tipo and numcot as an integer.
                        Cadena = Conversions.ToString(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject("sp_conPlantillaComprobante ", Interaction.IIf(diseno, 1, 0)), ","), periodo.ToString()), ","), tipo.ToString()), ","), SqlEntero(numcot)));
                        break;
                    }
            }

            sda.SelectCommand.CommandText = Cadena;
            sda.Fill(ds, "Comprobante");
            cnn.Close();
        }

        return ds;
    }

    /// <summary>
    /// Builds the IFRS income-statement DataSet with Empresa, Totales and Grupos tables, and
    /// annotates each Grupos row with its linked note documents.
    /// </summary>
    public DataSet Ds_PlantillaEstadoResultado(int tipo, bool diseno, int periodo, int mes, int clasificacion)
    {
        // documentos is reloaded first because the loop below searches it for each group's note.
        CargaDocumentacion();
        var ds = new DataSet();
        string Cadena = "";
        using (var cnn = new SqlConnection(StrCon))
        {
            cnn.Open();
            var sda = new SqlDataAdapter(Cadena, cnn);
            ds.DataSetName = "Datos";
            Cadena = "sp_cotPlantilla_Empresa " + rutempresa.ToString();
            sda.SelectCommand.CommandText = Cadena;
            sda.Fill(ds, "Empresa");

            Cadena = "sp_conIfrsEstadoResultado " + Conversions.ToString(periodo) + "," + Conversions.ToString(mes) + "," + Conversions.ToString(clasificacion);
            sda.SelectCommand.CommandText = Cadena;
            sda.Fill(ds, "Totales");

            // TotalGrupo runs only outside design mode, and before the Grupos query reads the
            // values.
            if (!diseno)
                Contabilidad.My.MyProject.Forms.FrmGruposIfrs.TotalGrupo(tipo, periodo, mes, clasificacion);

            // The RIGHT OUTER JOIN keeps every concept header even without values; COALESCE turns
            // the missing values into 0. Placeholder link '' and archivo -1 columns are added so
            // the loop can write into them.
            Cadena = "    SELECT  ConResultadoIfrsEnc.tipo, ConResultadoIfrsEnc.codigo, ConResultadoIfrsEnc.descripcion, COALESCE(ConResultadoIfrValores.valor,0) AS valor,COALESCE(ConResultadoIfrValores.valor2,0) AS valor2";
            Cadena += "   ,ConResultadoIfrsEnc.IdConcepto as nota,'' as link,-1 as archivo FROM            ConResultadoIfrValores RIGHT OUTER JOIN";
            Cadena += "             ConResultadoIfrsEnc ON ConResultadoIfrValores.tipoConcepto = ConResultadoIfrsEnc.tipo AND ConResultadoIfrValores.idConcepto =  ConResultadoIfrsEnc.codigo";
            // In design mode the extra condition makes the join match nothing, so every header
            // comes back with valor and valor2 equal to 0.
            if (diseno)
                Cadena += " AND 1=2";
            Cadena = Cadena + " WHERE tipo=" + Conversions.ToString(tipo);
            sda.SelectCommand.CommandText = Cadena;
            sda.Fill(ds, "Grupos");
            // Tables[2] is Grupos only because Empresa and Totales were filled first; changing the
            // fill order changes this index.
            foreach (DataRow fila in ds.Tables[2].Rows)
            {
                // Matches documents whose ficha equals the row's nota (the concept id), built as a
                // DataTable filter expression.
                DataRow[] renglones = documentos.Select(Conversions.ToString(Operators.ConcatenateObject("ficha= ", fila["nota"])));
                if (renglones.Length > 0)
                {
                    // One document shows its file name and stores its id in archivo; several show
                    // a generic text and set archivo to 0.
                    if (renglones.Length == 1)
                    {
                        fila["link"] = Operators.ConcatenateObject("Doble Click Abrir ", renglones[0]["nombre_archivo"]);
                        fila["archivo"] = renglones[0]["id"];
                    }
                    else
                    {
                        fila["link"] = "Doble Click Abrir Documentos ";
                        fila["archivo"] = 0;
                    }
                }
                else
                {
                    // With no match, archivo keeps the -1 from the query, so -1 marks rows without
                    // notes.
                    fila["link"] = "Sin Notas";
                }
            }
            cnn.Close();
        }

        return ds;
    }

    /// <summary>
    /// Replaces documentos with the note-file rows from the company's archive database; if anything
    /// fails, the error is logged and documentos stays as the new empty table.
    /// </summary>
    private void CargaDocumentacion()
    {
        try
        {
            documentos = new DataTable();
            string Cadena = "";
            var ds = new DataSet();
            var cnn = new SqlConnection(StrCon);
            var sda = new SqlDataAdapter(Cadena, cnn);
            cnn.Open();
            Cadena += " SELECT id,ficha,tipo, nombre_archivo, tipo_archivo, fecha_creacion, size, archivo,glosa,loging, fecing, logmod, fecmod";
            Cadena += " FROM ";
            // The database name is bdempresa followed by _ARCHIVOS, so each company reads its own
            // archive database.
            Cadena = Cadena + bdempresa + "_ARCHIVOS.dbo.ConArchivosNotas";

            sda.SelectCommand.CommandText = Cadena;
            sda.Fill(documentos);
        }
        catch (Exception ex)
        {
            // The error is logged with its stack trace and then cleared, so the exception does not
            // reach Ds_PlantillaEstadoResultado.
            Log(dirdellog, string.Format("ERROR â€ {0}", "CARGA DOCUMENTACION " + ex.Message), ex.StackTrace, true, System.Windows.Forms.MessageBoxIcon.Asterisk, "Cuadro de Mensaje", true);

            ProjectData.ClearProjectError();
        }
    }

    /// <summary>
    /// Passes the filter dictionary to sp_conListadoComprobantes in a fixed order; every key read
    /// here must be present, or the indexer throws KeyNotFoundException.
    /// </summary>
    public DataSet ListadoComprobantes(Dictionary<string, string> filtro)
{
    string consulta = "  sp_conListadoComprobantes";
    consulta = consulta + "  '" + SqlTexto(filtro["num"]) + "'";
    consulta = consulta + ", '" + SqlTexto(filtro["FecIni"]) + "'";
    consulta = consulta + ", '" + SqlTexto(filtro["FecFin"]) + "'";
    consulta = consulta + ", '" + SqlTexto(filtro["tipo"]) + "'";
    consulta = consulta + ", '" + SqlTexto(filtro["Estado"]) + "'";
    // Clasificacion and eliminados go through ToInteger, so they must be numeric text; the other
    // values are quoted as text.
    consulta = consulta + "," + Conversions.ToString(Conversions.ToInteger(filtro["Clasificacion"]));
    consulta = consulta + ",'" + SqlTexto(filtro["Origen"]) + "'";
    consulta = consulta + ",'" + SqlTexto(filtro["usuario"]) + "'";
    consulta = consulta + ", " + Conversions.ToString(Conversions.ToInteger(filtro["eliminados"]));
    // The query runs through the BD helper's SetSentencia then ObtenerDataset pair, in that order.
    _bd.SetSentencia(consulta);
    return _bd.ObtenerDataset();
}

    /// <summary>
    /// Same pattern as ListadoComprobantes for the purchase and sales listing: all keys are
    /// required and every value except the dates and usuario must convert to an integer.
    /// </summary>
    public DataSet ListadoCompraVentas(Dictionary<string, string> filtro)
{
    string consulta = "  sp_conListadoCompraVentas " + Conversions.ToString(Conversions.ToInteger(filtro["tipo"]));
    consulta = consulta + ", " + Conversions.ToString(Conversions.ToInteger(filtro["periodo"]));
    consulta = consulta + ", " + Conversions.ToString(Conversions.ToInteger(filtro["mes"]));
    consulta = consulta + ",'" + SqlTexto(filtro["FecIni"]) + "'";
    consulta = consulta + ", '" + SqlTexto(filtro["FecFin"]) + "'";
    consulta = consulta + ", " + Conversions.ToString(Conversions.ToInteger(filtro["Estado"]));
    consulta = consulta + ", " + Conversions.ToString(Conversions.ToInteger(filtro["Contabilizado"]));
    consulta = consulta + ", " + Conversions.ToString(Conversions.ToInteger(filtro["porfecdoc"]));
    consulta = consulta + ", " + Conversions.ToString(Conversions.ToInteger(filtro["unineg"]));
    consulta = consulta + ", '" + SqlTexto(filtro["usuario"]) + "'";
    consulta = consulta + ", " + Conversions.ToString(Conversions.ToInteger(filtro["rut"]));
    consulta = consulta + ", " + Conversions.ToString(Conversions.ToInteger(filtro["codsii"]));
    consulta = consulta + ", " + Conversions.ToString(Conversions.ToInteger(filtro["pendientes"]));
    consulta = consulta + ", " + Conversions.ToString(Conversions.ToInteger(filtro["ParametroAprobacion"]));
    consulta = consulta + ", " + Conversions.ToString(Conversions.ToInteger(filtro["EstadoAprobacion"]));
    consulta = consulta + ", " + Conversions.ToString(Conversions.ToInteger(filtro["diferencia"]));
    consulta = consulta + ", " + Conversions.ToString(Conversions.ToInteger(filtro["numdoc"]));
    _bd.SetSentencia(consulta);
    return _bd.ObtenerDataset();
}

    /// <summary>
    /// Marks purchase and sales documents in the date and correlative range as centralized into
    /// voucher tipcom and numcom, and returns EjecutarSQL's result.
    /// </summary>
    public bool MarcaCentralizadoCYV(string fecini, string fecfin, int corini, int corfin, int tiping, int tipcom, int numcom, int periodo, int mes, int unidad)
{
    bool marcoContabilizacion = false;
    string consulta = "exec sp_cyvMarcaCentralizacion ";
    consulta = consulta + "'" + SqlTexto(fecini) + "'";
    consulta = consulta + ",'" + SqlTexto(fecfin) + "'";
    // The leading 0 keeps the argument numeric; for example, corini 25 is sent as 025, which SQL
    // Server reads as 25.
    consulta = consulta + ",0" + Conversions.ToString(corini);
    consulta = consulta + ",0" + Conversions.ToString(corfin);
    consulta = consulta + "," + Conversions.ToString(tiping);
    consulta = consulta + "," + Conversions.ToString(tipcom);
    consulta = consulta + "," + Conversions.ToString(numcom);
    // The voucher date sent is this object's fecha property, so it must be set before calling.
    consulta = consulta + ",'" + SqlTexto(fecha) + "'";
    consulta = consulta + "," + Conversions.ToString(periodo);
    consulta = consulta + "," + Conversions.ToString(mes);
    consulta = consulta + "," + Conversions.ToString(unidad);
    marcoContabilizacion = _bd.EjecutarSQL(consulta, false, true);
    return marcoContabilizacion;
}

    /// <summary>
    /// Marks fee documents as centralized into the given voucher, using this object's fecha as the
    /// voucher date; it returns true once EjecutarSQL returns, whatever that call reported.
    /// </summary>
    public bool MarcaCentralizadoHON(int tipcom, int numcom, string fecini, int periodo, int mes)
{
    bool marcoContabilizacion = false;
    string consulta = "exec sp_honMarcaCentralizacion ";
    consulta += Conversions.ToString(tipcom);
    consulta = consulta + "," + Conversions.ToString(numcom);
    consulta = consulta + ",'" + SqlTexto(fecha) + "'";
    consulta = consulta + "," + Conversions.ToString(periodo);
    consulta = consulta + "," + Conversions.ToString(mes);
    // EjecutarSQL's result is discarded here; only an exception would keep the method from
    // returning true.
    _bd.EjecutarSQL(consulta, false, true);
    marcoContabilizacion = true;
    return marcoContabilizacion;
}

    /// <summary>
    /// Per-document variant of MarcaCentralizadoHON that adds the document number, origin, fee type
    /// and rut; like it, it sends fecha and returns true after the call.
    /// </summary>
    public bool MarcaCentralizadoHONPorDoc(int tipcom, int numcom, string fecini, int periodo, int mes, int numero, int origen, int tipoHonorario, int rut)
{
    bool marcoContabilizacion = false;
    string consulta = "exec sp_honMarcaCentralizacion_porDoc ";
    consulta += Conversions.ToString(tipcom);
    consulta = consulta + "," + Conversions.ToString(numcom);
    consulta = consulta + ",'" + SqlTexto(fecha) + "'";
    consulta = consulta + "," + Conversions.ToString(periodo);
    consulta = consulta + "," + Conversions.ToString(mes);
    consulta = consulta + "," + Conversions.ToString(numero);
    consulta = consulta + "," + Conversions.ToString(origen);
    consulta = consulta + "," + Conversions.ToString(tipoHonorario);
    consulta = consulta + "," + Conversions.ToString(rut);
    _bd.EjecutarSQL(consulta, false, true);
    marcoContabilizacion = true;
    return marcoContabilizacion;
}

    /// <summary>
    /// Marks one expense report (numeroRendicion) as centralized into the voucher, using fecha; it
    /// returns true after the call regardless of EjecutarSQL's result.
    /// </summary>
    public bool MarcaCentralizadoREND(int tipcom, int numcom, string fecini, int numeroRendicion)
{
    bool marcoContabilizacion = false;
    string consulta = "exec sp_rendMarcaCentralizacion ";
    consulta += Conversions.ToString(tipcom);
    consulta = consulta + "," + Conversions.ToString(numcom);
    consulta = consulta + ",'" + SqlTexto(fecha) + "'";
    consulta = consulta + "," + Conversions.ToString(numeroRendicion);
    _bd.EjecutarSQL(consulta, false, true);
    marcoContabilizacion = true;
    return marcoContabilizacion;
}

    /// <summary>
    /// Finds a due date for the document identified by _ctacte, _tipo_docto and _num_docto, trying
    /// three sources in turn, and stores the first one found in _vencimiento.
    /// </summary>
    public bool LeeDocumento()
{

    bool encontroDatos;
    string Sql;
    var drOper = default(SqlDataReader);
    encontroDatos = false;

    bool ventaencontrada = false;

    // MIN always returns one row, so HasRows is true even with no match; the DBNull check is what
    // detects that no voucher line exists.
    Sql = "   SELECT MIN([vencimiento]) AS fecven";
    Sql = Sql + "  FROM [conComprobantes]";
    Sql = Sql + "  WHERE conComprobantes.ctacte = " + SqlEntero(_ctacte);
    Sql = Sql + "  AND tipo_docto= " + SqlEntero(_tipo_docto);
    Sql = Sql + "  AND num_docto=" + SqlEntero(num_docto);
    drOper = _bd.obtenerDatos(Sql, 45);
    if (drOper.HasRows)
    {
        if (drOper.Read())
        {
            if (!Information.IsDBNull(drOper["fecven"]))
            {
                _vencimiento = Conversions.ToString(drOper["fecven"]);
                encontroDatos = true;
                ventaencontrada = true;
            }
        }
    }
    drOper.Close();

    // Falls back to the sales header (codsii, numinv, rutcte) only when no voucher line gave a
    // date.
    if (!ventaencontrada)
    {
        Sql = "  SELECT fecven";
        Sql += " FROM venEncabezado ";
        Sql = Sql + " WHERE codsii = " + SqlEntero(_tipo_docto);
        Sql = Sql + " AND numinv=" + SqlEntero(num_docto);
        Sql = Sql + " AND rutcte =" + SqlEntero(_ctacte);
        drOper = _bd.obtenerDatos(Sql, 45);
        if (drOper.HasRows)
        {
            if (drOper.Read())
            {
                if (!Information.IsDBNull(drOper["fecven"]))
                {
                    _vencimiento = Conversions.ToString(drOper["fecven"]);
                    encontroDatos = true;
                    ventaencontrada = true;
                }
            }
        }

        drOper.Close();
        // The last fallback is the purchase and sales header; it runs only if both earlier lookups
        // found nothing.
        if (!ventaencontrada)
        {
            Sql = " SELECT fecha_vto ";
            Sql += " FROM cyvEncabezado ";
            Sql = Sql + " where tipo_documento =" + SqlEntero(_tipo_docto);
            Sql = Sql + " AND num_documento =" + SqlEntero(_num_docto);
            Sql = Sql + " AND rut =" + SqlEntero(_ctacte);
            drOper = _bd.obtenerDatos(Sql, 45);
            if (drOper.HasRows)
            {
                if (drOper.Read())
                {
                    if (!Information.IsDBNull(drOper["fecha_vto"]))
                    {
                        _vencimiento = Conversions.ToString(drOper["fecha_vto"]);
                        encontroDatos = true;
                    }
                }
            }

            drOper.Close();
        }
    }




    // True when any of the three sources supplied a date; otherwise _vencimiento keeps its earlier
    // value.
    return encontroDatos;

}

    /// <summary>
    /// Checks whether the line _linea of voucher _tipo/_numero already exists in period _periodo,
    /// reading all four values from the object's fields.
    /// </summary>
    public bool ComproLineaExiste(int periodo, int mes, int foliacion)
{
    bool functionReturnValue = false;
    string Sql = "  SELECT numero " + " FROM conComprobantes";
    Sql = Sql + " WHERE  periodo  =" + SqlEntero(_periodo);
    Sql = Sql + " AND numero =  " + SqlEntero(_numero);
    Sql = Sql + " AND linea =  " + SqlEntero(_linea);
    // The 0 prefix works as in UltimoDocto: a _tipo of 3 gives tipo =03.
    Sql = Sql + " AND tipo =0" + SqlEntero(_tipo);
    SqlDataReader drcomprobante = _bd.obtenerDatos(Sql, 45);
    if (drcomprobante.HasRows)
    {
        functionReturnValue = true;
    }

    drcomprobante.Close();
    return functionReturnValue;
}



    /// <summary>
    /// Generic centralization marker that passes the source type text, date range, target voucher,
    /// branch, business unit and optional cash-register and closing ids to
    /// sp_conMarcaCentralizacion.
    /// </summary>
    public bool MarcaCentralizacion(string tipo, string fecini, string fecfin, int ticom, int nucom, string fecom, int sucursal, int unineg, int idCaja = 0, int idCierre = 0)
{
    bool marcoContabilizacion = false;
    try
    {
        marcoContabilizacion = false;

        string consulta = "exec sp_conMarcaCentralizacion ";
        consulta = consulta + "'" + SqlTexto(tipo) + "'";
        consulta = consulta + ",'" + SqlTexto(fecini) + "'";
        consulta = consulta + ",'" + SqlTexto(fecfin) + "'";
        consulta = consulta + "," + Conversions.ToString(ticom);
        consulta = consulta + "," + Conversions.ToString(nucom);
        consulta = consulta + ",'" + SqlTexto(fecom) + "'";
        consulta = consulta + "," + Conversions.ToString(sucursal);
        consulta = consulta + "," + Conversions.ToString(unineg);
        consulta = consulta + "," + Conversions.ToString(idCaja);
        consulta = consulta + "," + Conversions.ToString(idCierre);
        marcoContabilizacion = _bd.EjecutarSQL(consulta, false, true);
    }
    catch (Exception ex)
    {
        // Any exception is shown to the user, cleared, and reported as false instead of
        // propagating.
        Alerta_Msgbox(ex.Message, "Alerta");
        marcoContabilizacion = false;

        ProjectData.ClearProjectError();
    }

    return marcoContabilizacion;
}

    /// <summary>
    /// Saves one voucher line through conComprobante_GuardarDetalle; unlike GrabarComprobante it
    /// sends periodo and mes, takes nuevo as an int, and appends total_adicional.
    /// </summary>
    public bool GrabarLineaComprobante(int nuevo = 0, bool encabezado = false, string idinsert = "")
{
    bool functionReturnValue = true;
    string Sql = "conComprobante_GuardarDetalle " + SqlEntero(_periodo);
    Sql = Sql + ",  " + SqlEntero(_tipo);
    Sql = Sql + ",  " + SqlEntero(_numero);
    Sql = Sql + ",  " + SqlEntero(_linea);
    Sql = Sql + ",  " + SqlEntero(_mes);
    Sql = Sql + ",  " + SqlEntero(_clasificacion);
    Sql = Sql + ", '" + SqlTexto(_fecha) + "'";
    Sql = Sql + ", '" + SqlTexto(_glosa) + "'";
    Sql = Sql + ",  " + SqlEntero(_cuenta);
    Sql = Sql + ",  0" + SqlNumero(_debe);
    Sql = Sql + ",  0" + SqlNumero(_haber);
    Sql = Sql + ", '" + SqlTexto(_glosa_linea) + "'";
    Sql = Sql + ",  " + SqlEntero(_ctacte.Replace(".", ""));
    Sql = Conversions.ToString(Operators.AddObject(Sql, Operators.ConcatenateObject(",  ", Interaction.IIf(Information.IsNothing(_item), 0, SqlNumero(_item)))));
    Sql = Conversions.ToString(Operators.AddObject(Sql, Operators.ConcatenateObject(",  ", Interaction.IIf(Information.IsNothing(_tipo_docto), 0, SqlNumero(_tipo_docto)))));
    Sql = Conversions.ToString(Operators.AddObject(Sql, Operators.ConcatenateObject(",  ", Interaction.IIf(Information.IsNothing(_num_docto), 0, SqlNumero(_num_docto)))));
    Sql = Sql + ", '" + SqlTexto(_vencimiento) + "'";
    Sql = Conversions.ToString(Operators.AddObject(Sql, Operators.ConcatenateObject(",  ", Interaction.IIf(Information.IsNothing(_analisis), 0, SqlNumero(_analisis)))));
    Sql = Conversions.ToString(Operators.AddObject(Sql, Operators.ConcatenateObject(",  ", Interaction.IIf(Information.IsNothing(_uni_negocio), 0, _uni_negocio))));
    Sql = Conversions.ToString(Operators.AddObject(Sql, Operators.ConcatenateObject(",  ", Interaction.IIf(Information.IsNothing(_moneda), 0, SqlNumero(_moneda)))));
    // Here a null exchange rate is sent as 0, whereas GrabarComprobante sends 1 for a null or zero
    // rate.
    Sql = Conversions.ToString(Operators.AddObject(Sql, Operators.ConcatenateObject(",  ", Interaction.IIf(Information.IsNothing(_tasa_cambio), 0, SqlNumero(_tasa_cambio)))));
    Sql = Sql + ",  0" + SqlNumero(_grupo);
    Sql = Sql + ",  0" + SqlNumero(_flujo);
    Sql = Sql + ", '" + SqlTexto(_sistema) + "'";
    Sql = Sql + ", '" + SqlTexto(Conversions.ToString(login_id)) + "'";
    Sql = Sql + ", '" + Conversions.ToString(_fecing) + "'";
    // nuevo is sent as given and also converted to a boolean for EjecutarSQL: any non-zero value
    // counts as new.
    Sql = Sql + ",  " + Conversions.ToString(nuevo);
    // Sends 0 when total_adicional was never set.
    Sql = Conversions.ToString(Operators.AddObject(Sql, Operators.ConcatenateObject(",  ", Interaction.IIf(Information.IsNothing(_total_adicional), 0, SqlNumero(_total_adicional)))));

    pkregistro = false;
    // pkregistro is handled as in GrabarComprobante: reset first, then copied from the helper
    // after the call.
    functionReturnValue = _bd.EjecutarSQL(Sql, nuevo != 0, false);
    pkregistro = _bd.pkregistro;


    _bd.CerrarBD();

    return functionReturnValue;
}


    /// <summary>
    /// Returns true when arrMovimientos has at least one row for the current _numero, matching on
    /// the number alone; on an error it shows the message and returns false.
    /// </summary>
    public bool ValidarExisteMovimiento()
{
    bool existeMovimiento = false;
    try
    {
        SqlConnection cnnOfc = new SqlConnection(StrCon);
        cnnOfc.Open();
        string Consulta;
        // Any number of matching rows counts the same, because only the row count of the first
        // table is checked.
        Consulta = "SELECT * FROM arrMovimientos WHERE numComprobante = " + SqlEntero(_numero);
        SqlDataAdapter objDA = new SqlDataAdapter(Consulta, cnnOfc);
        DataSet ds = new DataSet();
        objDA.Fill(ds);
        if (ds.Tables[0].Rows.Count > 0)
            existeMovimiento = true;
    }
    catch (Exception ex)
    {

        // The error is shown in a message box and then cleared, so the caller only sees false.
        System.Windows.Forms.MessageBox.Show(ex.Message);


        ProjectData.ClearProjectError();
    }
    return existeMovimiento;
}

    /// <summary>
    /// Deletes the arrMovimientos rows for voucher _tipo/_numero whose date falls in the same year
    /// as _fecha, and returns true once EjecutarSQL returns.
    /// </summary>
    public bool EliminarComprobanteMov()
{
    bool eliminoComprobante = false;
    try
    {
        eliminoComprobante = false;
        string Consulta = "delete arrMovimientos ";
        Consulta = Consulta + "WHERE numComprobante = " + SqlEntero(_numero);
        Consulta = Consulta + " AND tipoComprobante =" + SqlEntero(_tipo);
        // Only the year is compared, so _fecha must be text SQL Server can read as a date.
        Consulta += string.Format(" AND DATEPART(YEAR,fecha) = DATEPART(YEAR,'{0}')", SqlTexto(_fecha));

        _bd.EjecutarSQL(Consulta, false, true);
        eliminoComprobante = true;
    }
    catch (Exception ex)
    {


        System.Windows.Forms.MessageBox.Show(ex.Message);


        ProjectData.ClearProjectError();
    }
    return eliminoComprobante;
}

    /// <summary>
    /// With modo 0 the delete trigger on conComprobantes is disabled, but only when the current
    /// voucher's largest sistema value is three spaces; any other modo re-enables it.
    /// </summary>
    public bool DesactivaTrigger(int modo)
{

    bool desactivoTrigger = false;
    try
    {
        string consulta;
        if (modo == 0)
        {
            // MAX over the voucher's lines returns a single sistema value, or DBNull when the
            // voucher has no lines.
            consulta = " SELECT MAX(sistema) as sistema FROM conComprobantes ";
            consulta = consulta + " WHERE tipo = " + Conversions.ToString(Conversions.ToInteger(_tipo));
            consulta = consulta + " AND numero = " + SqlEntero(_numero);
            consulta = consulta + " AND fecha = '" + SqlTexto(_fecha) + "'";
            var drOper = _bd.obtenerDatos(consulta, 45);
            if (drOper.Read())
            {
                if (!Information.IsDBNull(drOper["sistema"]))
                {
                    // The comparison is an exact text match on three spaces; any other value
                    // leaves the trigger enabled and the method returns false.
                    if (Operators.ConditionalCompareObjectEqual(drOper["sistema"], "   ", false))
                    {
                        // The BD connection is closed before the DISABLE command runs, while the
                        // reader opened here is closed afterwards.
                        _bd.CerrarBD();

                        consulta = "DISABLE TRIGGER dbo.conComprobante_Delete\r\nON dbo.conComprobantes;";
                        desactivoTrigger = _bd.EjecutarSQL(consulta, false, true);
                    }
                    drOper.Close();
                }
                else
                {
                    drOper.Close();
                }
            }
        }
        else
        {
            // Re-enabling runs without any check, so a modo other than 0 always tries to turn the
            // trigger back on.
            consulta = "ENABLE TRIGGER dbo.conComprobante_Delete\r\nON dbo.conComprobantes;";
            desactivoTrigger = _bd.EjecutarSQL(consulta, false, true);
        }
    }
    catch (Exception ex)
    {
        // Errors are swallowed and reported only as false.
        desactivoTrigger = false;

        ProjectData.ClearProjectError();
    }
    return desactivoTrigger;

}

    /// <summary>
    /// Turns null into an empty string and doubles single quotes, so O'Brien becomes O''Brien
    /// inside a quoted SQL literal.
    /// </summary>
    private static string SqlTexto(string valor)
    {
        return valor == null ? "" : valor.Replace("'", "''");
    }

    /// <summary>
    /// Converts through long and back to text, so any integer text is rewritten as a plain number,
    /// and non-numeric text throws InvalidCastException.
    /// </summary>
    private static string SqlEntero(string valor)
    {
        return Conversions.ToString(Conversions.ToLong(valor));
    }

    /// <summary>
    /// Returns the text unchanged after checking that it parses as an invariant-culture number;
    /// null or empty returns an empty string, which the callers turn into 0 with their leading 0.
    /// </summary>
    private static string SqlNumero(string valor)
    {
        if (string.IsNullOrEmpty(valor))
            return "";
        // The parse result is discarded and serves only as a check: 1500.75 and -3 pass, while 1,5
        // throws FormatException because thousands separators are not allowed.
        decimal.Parse(valor, NumberStyles.Float, CultureInfo.InvariantCulture);
        return valor;
    }
}
}
