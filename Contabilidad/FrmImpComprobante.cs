/*
 * Imports accounting vouchers from a semicolon-separated text file. BtnExaminar_Click loads the
 * file through Leer into the Datos table shown in the grid, and BtnImportar_Click runs Importar
 * over those rows. Consecutive rows that share the key built by Clave form one voucher. Importar
 * makes two passes: the first validates accounts, closed months, existing numbers and balance, and
 * returns 0 before anything is written; the second writes each line through the shared Comprobante
 * object and confirms each group under its own insert id.
 */
using System;
using System.Data;
using System.Globalization;
using System.IO;
using System.Text;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Importador de comprobantes: un archivo de texto separado por ";" con encabezado de columnas
    /// (las de conComprobantes: tipo, numero, fecha, glosa, cuenta, debe, haber, glosa_linea, ctacte,
    /// tipo_docto, num_docto, vencimiento) se revisa en la grilla y cada comprobante (lineas seguidas
    /// con el mismo tipo, numero y fecha) se graba con GrabarComprobante y Confirmar; numero 0 toma
    /// el siguiente.
    /// </summary>
    public partial class FrmImpComprobante : DevComponents.DotNetBar.Office2007Form
    {
        private ClsParametrosCon Parametros;
        /// <summary>
        /// One instance is reused for every row and group, so any field not reassigned, such as
        /// numero within a group, carries over from earlier rows.
        /// </summary>
        private ClsComprobante Comprobante;
        private ClsPlandeCuentas Cuenta;
        /// <summary>
        /// Null until a file is read, and replaced on each read; BtnImportar_Click treats null or
        /// empty as nothing to import.
        /// </summary>
        private DataTable Datos;

        public FrmImpComprobante()
        {
            // Load is subscribed before InitializeComponent, so the helpers below exist before any
            // button can be clicked.
            Load += FrmImpComprobante_Load;
            InitializeComponent();
        }

        private void FrmImpComprobante_Load(object sender, EventArgs e)
        {
            Parametros = new ClsParametrosCon(MdlVariables.StrCon);
            Comprobante = new ClsComprobante(MdlVariables.StrCon);
            Cuenta = new ClsPlandeCuentas(MdlVariables.StrCon);
            // Loads the parameters whose Foliacion is passed to Existe and UltimoDocto during
            // import.
            Parametros.Leer();
        }

        /// <summary>Lee el archivo a la grilla (todas las columnas como texto).</summary>
        private bool Leer(string ruta)
        {
            Datos = new DataTable();
            // A file with only a header line, or empty, returns false with no message.
            string[] lineas = File.ReadAllLines(ruta, Encoding.UTF8);
            if (lineas.Length < 2)
                return false;
            foreach (string columna in lineas[0].Split(';'))
                Datos.Columns.Add(Strings.Trim(columna).ToLower(), typeof(string));
            foreach (string nombre in new[] { "tipo", "fecha", "cuenta", "debe", "haber" })
            {
                if (!Datos.Columns.Contains(nombre))
                {
                    MdlVariables.Alerta_Msgbox("Falta la columna " + nombre, "Alerta");
                    return false;
                }
            }
            for (int i = 1; i < lineas.Length; i++)
            {
                // Blank lines are skipped; extra values past the last header are dropped, and
                // missing ones leave the cell DBNull.
                if (Strings.Trim(lineas[i]) == "") continue;
                string[] valores = lineas[i].Split(';');
                DataRow fila = Datos.NewRow();
                for (int c = 0; c < Datos.Columns.Count && c < valores.Length; c++)
                    fila[c] = Strings.Trim(valores[c]);
                Datos.Rows.Add(fila);
            }
            DgvDatos.DataSource = Datos;
            return true;
        }

        private string Valor(DataRow fila, string columna, string omision)
        {
            // Absent column, DBNull and empty text all yield the default, so optional columns can
            // be left out entirely.
            if (!Datos.Columns.Contains(columna) || Information.IsDBNull(fila[columna]) || Conversions.ToString(fila[columna]) == "")
                return omision;
            return Conversions.ToString(fila[columna]);
        }

        private decimal Monto(DataRow fila, string columna)
        {
            string texto = Valor(fila, columna, "0");
            // Non-numeric text counts as 0 instead of failing, so "abc" in debe adds nothing to
            // the balance.
            return Information.IsNumeric(texto) ? Conversions.ToDecimal(texto) : 0m;
        }

        private string Clave(DataRow fila)
        {
            // With an empty numero the key uses "0", so a row with tipo 2, empty numero and its
            // fecha gives "2|0|" followed by the fecha text; two adjacent numero-0 groups with the
            // same tipo and fecha merge into one voucher.
            return Valor(fila, "tipo", "") + "|" + Valor(fila, "numero", "0") + "|" + Valor(fila, "fecha", "");
        }

        /// <summary>
        /// Graba los comprobantes leidos; devuelve cuantos (ninguno si uno esta descuadrado, tiene una cuenta que no
        /// existe o no es de imputacion, cae en un mes cerrado o trae un numero que ya existe, como en el ingreso de
        /// comprobantes).
        /// </summary>
        private int Importar()
        {
            // Primero se revisa que cada comprobante cuadre
            string clave = null;
            decimal diferencia = 0m;
            foreach (DataRow fila in Datos.Rows)
            {
                // An empty or unparsable fecha makes Conversions.ToDate throw.
                DateTime fechaFila = Conversions.ToDate(Valor(fila, "fecha", ""));
                Cuenta.Periodo = fechaFila.Year;
                Cuenta.Cuenta = Valor(fila, "cuenta", "0");
                if (!Cuenta.Leer(4))
                {
                    MdlVariables.Alerta_Msgbox("Cuenta " + Cuenta.Cuenta + " no existe o no es de imputación", "Alerta");
                    return 0;
                }
                if (frmComprobante.MesCerrado(Parametros, fechaFila))
                    return 0;
                // When the key changes while the previous group is unbalanced, the loop stops and
                // the check after it reports that group, since clave still holds its key.
                if (clave != null && Clave(fila) != clave && diferencia != 0m)
                    break;
                // Only nonzero numbers are checked for existence; a 0 gets the next number in the
                // second pass.
                if (Clave(fila) != clave && Conversion.Val(Valor(fila, "numero", "0")) != 0d)
                {
                    Comprobante.tipo = Valor(fila, "tipo", "3");
                    Comprobante.numero = Valor(fila, "numero", "0");
                    if (Comprobante.Existe(fechaFila.Year.ToString(), Parametros.Foliacion.ToString()))
                    {
                        MdlVariables.Alerta_Msgbox("Comprobante N° " + Comprobante.numero + " ya existe", "Alerta");
                        return 0;
                    }
                }
                if (Clave(fila) != clave)
                    diferencia = 0m;
                clave = Clave(fila);
                // Balance is debe minus haber per group: debe 100 on one line and haber 100 on the
                // next leaves 0.
                diferencia += Monto(fila, "debe") - Monto(fila, "haber");
            }
            if (diferencia != 0m)
            {
                MdlVariables.Alerta_Msgbox("Comprobante Descuadrado: " + clave.Replace("|", " "), "Alerta");
                return 0;
            }
            int grabados = 0;
            int linea = 0;
            string idinsert = "";
            clave = null;
            foreach (DataRow fila in Datos.Rows)
            {
                DateTime fecha = Conversions.ToDate(Valor(fila, "fecha", ""));
                if (Clave(fila) != clave)
                {
                    // The previous group is confirmed before idinsert is replaced; only a
                    // successful Confirmar counts.
                    if (clave != null && Comprobante.Confirmar(idinsert))
                        grabados++;
                    clave = Clave(fila);
                    // Each group gets a fresh 32-character hex id that ties its lines to its
                    // Confirmar call.
                    idinsert = Guid.NewGuid().ToString("N");
                    linea = 0;
                    Comprobante.tipo = Valor(fila, "tipo", "3");
                    Comprobante.numero = Valor(fila, "numero", "0");
                    if (Conversion.Val(Comprobante.numero) == 0d)
                    {
                        Comprobante.UltimoDocto(fecha.Year.ToString(), Parametros.Foliacion);
                        // The number is whatever UltimoDocto leaves in numero plus one, so "57"
                        // becomes "58".
                        Comprobante.numero = (Conversion.Val(Comprobante.numero) + 1d).ToString();
                    }
                }
                linea++;
                Comprobante.tipo = Valor(fila, "tipo", "3");
                Comprobante.clasificacion = "0";
                // Dates and amounts are rewritten: the date in the current culture's short form,
                // the amounts with a period as decimal separator.
                Comprobante.fecha = fecha.ToShortDateString();
                Comprobante.glosa = Valor(fila, "glosa", "");
                Comprobante.linea = linea.ToString();
                Comprobante.cuenta = Valor(fila, "cuenta", "0");
                Comprobante.debe = Monto(fila, "debe").ToString(CultureInfo.InvariantCulture);
                Comprobante.haber = Monto(fila, "haber").ToString(CultureInfo.InvariantCulture);
                // A line without its own glosa_linea takes the glosa of the same row.
                Comprobante.glosa_linea = Valor(fila, "glosa_linea", Comprobante.glosa);
                Comprobante.ctacte = Valor(fila, "ctacte", "0");
                Comprobante.item = "0";
                Comprobante.tipo_docto = Valor(fila, "tipo_docto", "0");
                Comprobante.num_docto = Valor(fila, "num_docto", "0");
                Comprobante.vencimiento = Valor(fila, "vencimiento", "");
                Comprobante.analisis = "0";
                Comprobante.uni_negocio = 0L;
                Comprobante.moneda = "0";
                Comprobante.tasa_cambio = "1";
                Comprobante.grupo = "";
                Comprobante.flujo = "";
                Comprobante.Loging = MdlVariables.login_id;
                Comprobante.Fecing = DateTime.Now;
                Comprobante.sistema = "IMP";
                // The second argument is true only for the first line of a group. On failure the
                // current group is left unconfirmed and only earlier confirmed groups are counted.
                if (!Comprobante.GrabarComprobante(true, linea == 1, idinsert))
                    return grabados;
            }
            // The last group has no following key change, so it is confirmed here.
            if (clave != null && Comprobante.Confirmar(idinsert))
                grabados++;
            return grabados;
        }

        private void BtnExaminar_Click(object sender, EventArgs e)
        {
            using (OpenFileDialog dialogo = new OpenFileDialog { Filter = "Archivos de texto (*.csv;*.txt)|*.csv;*.txt" })
            {
                if (dialogo.ShowDialog() == DialogResult.OK)
                {
                    TxtArchivo.Text = dialogo.FileName;
                    // The result of Leer is ignored; a failed read leaves an empty or column-only
                    // Datos, which the import button skips.
                    Leer(TxtArchivo.Text);
                }
            }
        }

        private void BtnImportar_Click(object sender, EventArgs e)
        {
            if (Datos == null || Datos.Rows.Count == 0)
                return;
            int grabados = Importar();
            // A result of 0 shows nothing here, since Importar has already shown any alert.
            if (grabados > 0)
                MdlVariables.Info_Msgbox(grabados.ToString() + " Comprobantes Importados", "Información");
        }
    }
}
