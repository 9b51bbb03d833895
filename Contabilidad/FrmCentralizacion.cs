/*
 * Collects the purchase or sales documents of one month that are not voided and not yet posted,
 * and turns them into one balanced transfer voucher. Calcular runs the query with the screen
 * filters and adds up signed amounts per tax concept. It turns each non-zero sum into a debit or
 * credit line of the shared Lineas table through Agregar, shows the table in the grid, and rejects
 * blank accounts or an unbalanced result. Generar always calls Calcular again, checks that the
 * month is open and takes the next voucher number. It then writes every line under one batch id,
 * confirms the batch and marks the source documents with the new number.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Globalization;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Centralizacion del libro de compras o de ventas de un mes: los documentos (cyvEncabezado) aun
    /// no centralizados pasan a un comprobante de traspaso sobre las cuentas por defecto de
    /// ClsParametrosCon (afecto, exento, IVA, especifico, adicional, retenido y total; el total por
    /// documento cuando cyvCentporDocumento) y quedan marcados con el (MarcaCentralizadoCYV).
    /// </summary>
    public partial class FrmCentralizacion : DevComponents.DotNetBar.Office2007Form
    {
        /// <summary>
        /// Loaded at form load for default accounts, period and month; Generar later sets agno and
        /// reads that year's closing flags into the same object.
        /// </summary>
        private ClsParametrosCon Parametros;
        private ClsComprobante Comprobante;
        /// <summary>
        /// Replaced on every Calcular; the grid and Generar both read the latest instance.
        /// </summary>
        private DataTable Lineas;

        public FrmCentralizacion()
        {
            Load += FrmCentralizacion_Load;
            InitializeComponent();
        }

        private void FrmCentralizacion_Load(object sender, EventArgs e)
        {
            Parametros = new ClsParametrosCon(MdlVariables.StrCon);
            Comprobante = new ClsComprobante(MdlVariables.StrCon);
            Parametros.Leer();
            CmbLibro.Items.Clear();
            CmbLibro.Items.AddRange(new object[] { "Compras", "Ventas" });
            CmbLibro.SelectedIndex = 0;
            CmbMes.Items.Clear();
            for (int m = 1; m <= 12; m++)
                CmbMes.Items.Add(m.ToString("00"));
            // A period of 0 falls back to the current year and a month outside 1..12 to the
            // current month; the month becomes an index, so month 3 selects index 2.
            TxtPeriodo.Value = Parametros.Periodo > 0 ? Parametros.Periodo : DateTime.Today.Year;
            CmbMes.SelectedIndex = (Parametros.Mes >= 1 && Parametros.Mes <= 12 ? Parametros.Mes : DateTime.Today.Month) - 1;
            // Zero in these filters means no filter: the query skips the correlative range when
            // Hasta is 0 and the unit when it is 0 or less.
            TxtUnidad.Text = "0";
            TxtCorrDesde.Text = "0";
            TxtCorrHasta.Text = "0";
        }

        /// <summary>
        /// Compras (index 0) gives 1 and Ventas gives 2; the value filters tipo_ingreso and is
        /// passed on when documents are marked.
        /// </summary>
        private int TipoIngreso { get { return CmbLibro.SelectedIndex + 1; } }
        private int Mes { get { return CmbMes.SelectedIndex + 1; } }
        /// <summary>
        /// Blank or non-numeric text gives 0, which the query treats as no filter.
        /// </summary>
        private int Entero(string texto) { return Conversions.ToInteger(Conversion.Val(texto)); }

        /// <summary>
        /// Lines with a zero amount are dropped, so unused tax concepts and an empty total never
        /// become voucher lines.
        /// </summary>
        private void Agregar(string cuenta, decimal monto, bool alDebe, string glosa, long ctacte, int tipoDocto, long numDocto, string vencimiento = "")
        {
            if (monto == 0m)
                return;
            // Un monto negativo (notas de credito) va al otro lado
            if (monto < 0m)
            {
                // A -1190 meant for the debit side is added as 1190 on the credit side.
                monto = -monto;
                alDebe = !alDebe;
            }
            // Values are given by position and must follow the column order defined in Calcular.
            Lineas.Rows.Add(cuenta, alDebe ? monto : 0m, alDebe ? 0m : monto, glosa, ctacte, tipoDocto, numDocto, vencimiento);
        }

        /// <summary>Arma las lineas del comprobante con los documentos del mes que falta centralizar.</summary>
        private bool Calcular()
        {
            // A new table on each call keeps repeated calculations from piling up lines.
            Lineas = new DataTable();
            Lineas.Columns.Add("cuenta", typeof(string));
            Lineas.Columns.Add("debe", typeof(decimal));
            Lineas.Columns.Add("haber", typeof(decimal));
            Lineas.Columns.Add("glosa_linea", typeof(string));
            Lineas.Columns.Add("ctacte", typeof(long));
            Lineas.Columns.Add("tipo_docto", typeof(int));
            Lineas.Columns.Add("num_docto", typeof(long));
            Lineas.Columns.Add("vencimiento", typeof(string));
            DataTable docs = new DataTable();
            using (SqlConnection cnn = new SqlConnection(MdlVariables.StrCon))
            {
                // ISNULL turns missing amounts into 0, and only documents with nulo and num_compro
                // equal to 0 are taken; ordering by correlativo fixes the order of per-document
                // lines.
                string sql = "SELECT tipo_documento, num_documento, rut, ISNULL(monto_afecto, 0) AS afecto, ISNULL(monto_exento, 0) AS exento,"
                           + " ISNULL(monto_iva, 0) AS iva, ISNULL(imp_especifico, 0) AS especifico, ISNULL(monto_adicional, 0) AS adicional,"
                           + " ISNULL(iva_ret, 0) AS retenido, ISNULL(monto_total, 0) AS total, fecha_vto"
                           + " FROM cyvEncabezado"
                           + " WHERE tipo_ingreso = @tiping AND periodo = @periodo AND mes = @mes AND ISNULL(nulo, 0) = 0 AND ISNULL(num_compro, 0) = 0"
                           + " AND (@corfin = 0 OR correlativo BETWEEN @corini AND @corfin)"
                           + " AND (@unidad <= 0 OR ISNULL(unidad_negocio, 0) = @unidad)"
                           + " ORDER BY correlativo";
                // Fill opens and closes the connection itself.
                SqlDataAdapter da = new SqlDataAdapter(sql, cnn);
                da.SelectCommand.Parameters.AddWithValue("@tiping", TipoIngreso);
                da.SelectCommand.Parameters.AddWithValue("@periodo", TxtPeriodo.Value);
                da.SelectCommand.Parameters.AddWithValue("@mes", Mes);
                da.SelectCommand.Parameters.AddWithValue("@corini", Entero(TxtCorrDesde.Text));
                // With Hasta 0 the range is ignored even if Desde is set, while Desde 0 and Hasta
                // 10 takes correlatives 0 to 10.
                da.SelectCommand.Parameters.AddWithValue("@corfin", Entero(TxtCorrHasta.Text));
                da.SelectCommand.Parameters.AddWithValue("@unidad", Entero(TxtUnidad.Text));
                da.Fill(docs);
            }
            // The grid is not rebound here, so it keeps showing the previous result.
            if (docs.Rows.Count == 0)
            {
                MdlVariables.Alerta_Msgbox("No hay documentos por centralizar", "Alerta");
                return false;
            }
            bool compras = TipoIngreso == 1;
            // When the parameter reads as 1, each document gets its own total line with its rut,
            // number and due date; otherwise all totals go into one line.
            bool porDocumento = Conversion.Val(Parametros.cyvCentporDocumento) == 1d;
            decimal afecto = 0m, exento = 0m, iva = 0m, especifico = 0m, adicional = 0m, retenido = 0m, total = 0m;
            // Month 3 gives "03/" followed by the period.
            string glosa = (compras ? "Centralización Compras " : "Centralización Ventas ") + Mes.ToString("00") + "/" + TxtPeriodo.Value.ToString();
            foreach (DataRow d in docs.Rows)
            {
                int tipoDoc = Conversions.ToInteger(d["tipo_documento"]);
                // Document types 60 and 61 subtract: a document totalling 1000 plus a type 61
                // totalling 200 leaves 800.
                decimal signo = tipoDoc == 60 || tipoDoc == 61 ? -1m : 1m;
                afecto += signo * Conversions.ToDecimal(d["afecto"]);
                exento += signo * Conversions.ToDecimal(d["exento"]);
                iva += signo * Conversions.ToDecimal(d["iva"]);
                especifico += signo * Conversions.ToDecimal(d["especifico"]);
                adicional += signo * Conversions.ToDecimal(d["adicional"]);
                retenido += signo * Conversions.ToDecimal(d["retenido"]);
                if (porDocumento)
                    Agregar(compras ? Parametros.TotDefcompra : Parametros.TotDefventa, signo * Conversions.ToDecimal(d["total"]), !compras,
                        glosa, Information.IsDBNull(d["rut"]) ? 0L : Conversions.ToLong(d["rut"]), tipoDoc, Conversions.ToLong(d["num_documento"]),
                        Information.IsDBNull(d["fecha_vto"]) ? "" : Conversions.ToDate(d["fecha_vto"]).ToShortDateString());
                else
                    total += signo * Conversions.ToDecimal(d["total"]);
            }
            // Compras: netos e impuestos al debe, retenido y total al haber; ventas al reves
            Agregar(compras ? Parametros.Afedefcompra : Parametros.Afedefventa, afecto, compras, glosa, 0L, 0, 0L);
            // Each concept goes to the default account of the selected book, on the side chosen by
            // compras.
            Agregar(compras ? Parametros.Exedefcompra : Parametros.Exedefventa, exento, compras, glosa, 0L, 0, 0L);
            Agregar(compras ? Parametros.Ivadefcompra : Parametros.Ivadefventa, iva, compras, glosa, 0L, 0, 0L);
            Agregar(compras ? Parametros.Espdefcompra : Parametros.Espdefventa, especifico, compras, glosa, 0L, 0, 0L);
            Agregar(compras ? Parametros.Adidefcompra : Parametros.Adidefventa, adicional, compras, glosa, 0L, 0, 0L);
            // The withheld amount sits on the side opposite the other taxes, the same side as the
            // total.
            Agregar(compras ? Parametros.Retdefcompra : Parametros.Retdefventa, retenido, !compras, glosa, 0L, 0, 0L);
            // In per-document mode total stays 0, so Agregar adds no line here.
            Agregar(compras ? Parametros.TotDefcompra : Parametros.TotDefventa, total, !compras, glosa, 0L, 0, 0L);
            // Bound before the checks, so rejected lines can still be seen.
            DgvLineas.DataSource = Lineas;
            foreach (DataRow l in Lineas.Rows)
            {
                // Zero amounts never reach this check, so a missing default account only matters
                // when its concept has an amount.
                if (Strings.Trim(Conversions.ToString(l["cuenta"])) == "")
                {
                    MdlVariables.Alerta_Msgbox("Falta la cuenta por defecto del libro en Parámetros", "Alerta");
                    return false;
                }
            }
            decimal debe = Conversions.ToDecimal(Lineas.Compute("SUM(debe)", ""));
            decimal haber = Conversions.ToDecimal(Lineas.Compute("SUM(haber)", ""));
            // A purchase with afecto 1000 and iva 190 on the debit side and a total of 1190 on the
            // credit side balances; any difference stops the process here.
            if (debe != haber)
            {
                MdlVariables.Alerta_Msgbox("Comprobante Descuadrado: Debe " + debe.ToString("N0") + " Haber " + haber.ToString("N0"), "Alerta");
                return false;
            }
            return true;
        }

        /// <summary>Graba el comprobante de traspaso del ultimo dia del mes y marca sus documentos; devuelve su numero (0 si no se grabo).</summary>
        private int Generar()
        {
            // The lines posted come from a fresh query with the current filters, not from what the
            // grid showed earlier.
            if (!Calcular())
                return 0;
            int periodo = TxtPeriodo.Value;
            // Day 0 of the next month is the last day of Mes, so month 12 gives
            // DateSerial(periodo, 13, 0), which is 31 December of periodo.
            DateTime fecha = DateAndTime.DateSerial(periodo, Mes + 1, 0);
            Parametros.agno = periodo.ToString();
            // agno must be set first so that the closing flags of the right year are read.
            Parametros.Leer_Periodo();
            bool[] cerrados = { Parametros.mes01, Parametros.mes02, Parametros.mes03, Parametros.mes04, Parametros.mes05, Parametros.mes06,
                                Parametros.mes07, Parametros.mes08, Parametros.mes09, Parametros.mes10, Parametros.mes11, Parametros.mes12 };
            // The flags are indexed from zero, so month 1 checks mes01.
            if (cerrados[Mes - 1])
            {
                MdlVariables.Alerta_Msgbox("Mes Cerrado", "Alerta");
                return 0;
            }
            Comprobante.tipo = "3";
            Comprobante.UltimoDocto(periodo.ToString(), Parametros.Foliacion);
            // The new number is the value left in Comprobante.numero plus one, so 41 gives 42.
            int numero = Conversions.ToInteger(Conversion.Val(Comprobante.numero)) + 1;
            // Every line and the later Confirmar share this id, which ties them into one batch.
            string idinsert = Guid.NewGuid().ToString("N");
            int linea = 0;
            foreach (DataRow l in Lineas.Rows)
            {
                linea++;
                Comprobante.tipo = "3";
                Comprobante.clasificacion = "0";
                Comprobante.numero = numero.ToString();
                Comprobante.fecha = fecha.ToShortDateString();
                Comprobante.glosa = Conversions.ToString(l["glosa_linea"]);
                Comprobante.linea = linea.ToString();
                Comprobante.cuenta = Conversions.ToString(l["cuenta"]);
                // The invariant culture writes a dot as decimal separator whatever the regional
                // settings.
                Comprobante.debe = Conversions.ToDecimal(l["debe"]).ToString(CultureInfo.InvariantCulture);
                Comprobante.haber = Conversions.ToDecimal(l["haber"]).ToString(CultureInfo.InvariantCulture);
                Comprobante.glosa_linea = Conversions.ToString(l["glosa_linea"]);
                Comprobante.ctacte = Conversions.ToString(l["ctacte"]);
                Comprobante.item = "0";
                Comprobante.tipo_docto = Conversions.ToString(l["tipo_docto"]);
                Comprobante.num_docto = Conversions.ToString(l["num_docto"]);
                Comprobante.vencimiento = Conversions.ToString(l["vencimiento"]);
                Comprobante.analisis = "0";
                // Every line carries the unit filter, or 0 when there is none.
                Comprobante.uni_negocio = Entero(TxtUnidad.Text);
                Comprobante.moneda = "0";
                Comprobante.tasa_cambio = "1";
                Comprobante.grupo = "";
                Comprobante.flujo = "";
                Comprobante.Loging = MdlVariables.login_id;
                Comprobante.Fecing = DateTime.Now;
                Comprobante.sistema = "CYV";
                // The second argument is true only for the first line; a failed line stops before
                // Confirmar and before any document is marked.
                if (!Comprobante.GrabarComprobante(true, linea == 1, idinsert))
                    return 0;
            }
            // Documents are marked only after the batch has been confirmed.
            if (!Comprobante.Confirmar(idinsert))
                return 0;
            DateTime fecini = DateAndTime.DateSerial(periodo, Mes, 1);
            // Receives the month's first and last day, the same correlative range, book, period,
            // month and unit used by the query, plus type 3 and the new number.
            Comprobante.MarcaCentralizadoCYV(fecini.ToShortDateString(), fecha.ToShortDateString(), Entero(TxtCorrDesde.Text), Entero(TxtCorrHasta.Text),
                TipoIngreso, 3, numero, periodo, Mes, Entero(TxtUnidad.Text));
            return numero;
        }

        private void BtnCalcular_Click(object sender, EventArgs e)
        {
            // The result is ignored; Calcular shows its own alerts and fills the grid.
            Calcular();
        }

        private void BtnGenerar_Click(object sender, EventArgs e)
        {
            int numero = Generar();
            // Zero means nothing was posted, so no success message is shown.
            if (numero > 0)
                MdlVariables.Info_Msgbox("Comprobante de Traspaso N° " + numero.ToString() + " Generado", "Información");
        }
    }
}
