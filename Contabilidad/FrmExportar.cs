/*
 * Writes the rows of a DataGridView to a semicolon-separated CSV file. The caller sets archivo and
 * dgv before the form loads. Load proposes a timestamped path in My Documents, and the browse
 * button can replace it. The export button runs Exportar on the path in the text box and reports
 * success or any exception in a message box. Exportar collects the visible columns in on-screen
 * order, writes one header line and then one line per data row, and passes every field through
 * EscaparCsv.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Exporta la grilla dgv a un archivo CSV (columnas visibles en su orden, separadas por ";",
    /// fechas dd-MM-yyyy), como FrmMenuPrincipal.GridAExcel; archivo es el nombre propuesto.
    /// </summary>
    public partial class FrmExportar : DevComponents.DotNetBar.Office2007Form
    {
        public string archivo = "";
        /// <summary>
        /// Must be set before export; if it is null, Exportar throws and the alert in
        /// BtnExportar_Click shows the error.
        /// </summary>
        public DataGridView dgv;

        public FrmExportar()
        {
            Load += FrmExportar_Load;
            InitializeComponent();
        }

        private void FrmExportar_Load(object sender, EventArgs e)
        {
            // Runs on Load rather than in the constructor, so an archivo set after construction is
            // included. The stamp to the second, in yyyyMMdd_HHmmss form, gives each export its
            // own name.
            TxtArchivo.Text = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments),
                archivo + "_" + DateAndTime.Now.ToString("yyyyMMdd_HHmmss") + ".csv");
        }

        private static string EscaparCsv(string valor)
        {
            // A field holding the separator, a quote or a newline is wrapped in quotes with inner
            // quotes doubled, so a"b;c is written as "a""b;c".
            if (valor.Contains(";") || valor.Contains("\"") || valor.Contains("\n"))
                return "\"" + valor.Replace("\"", "\"\"") + "\"";
            return valor;
        }

        /// <summary>Escribe las columnas visibles de dgv en la ruta (encabezados en mayusculas).</summary>
        private bool Exportar(string ruta)
        {
            List<DataGridViewColumn> columnas = new List<DataGridViewColumn>();
            foreach (DataGridViewColumn c in dgv.Columns)
                if (c.Visible)
                    columnas.Add(c);
            // Orders the columns as the user sees them. Ties on DisplayIndex fall back to Index,
            // so the order is always fixed.
            columnas.Sort((a, b) => a.DisplayIndex != b.DisplayIndex ? a.DisplayIndex.CompareTo(b.DisplayIndex) : a.Index.CompareTo(b.Index));
            // Overwrites any existing file. The UTF-8 preamble lets spreadsheet programs read
            // accented text correctly.
            using (StreamWriter writer = new StreamWriter(ruta, false, new UTF8Encoding(true)))
            {
                List<string> linea = new List<string>();
                foreach (DataGridViewColumn c in columnas)
                    linea.Add(EscaparCsv(c.HeaderText.ToUpper()));
                writer.WriteLine(string.Join(";", linea));
                foreach (DataGridViewRow fila in dgv.Rows)
                {
                    // Skips the grid's blank new-row placeholder.
                    if (fila.IsNewRow) continue;
                    linea.Clear();
                    foreach (DataGridViewColumn c in columnas)
                    {
                        // Reads the cell by the column's own Index rather than its display
                        // position, so each value stays under its header after the sort.
                        object valor = fila.Cells[c.Index].Value;
                        string texto;
                        // Null and DBNull become empty fields. Dates keep only the day as
                        // dd-MM-yyyy, and other values use ToString in the current culture.
                        if (valor == null || Information.IsDBNull(valor))
                            texto = "";
                        else if (valor is DateTime)
                            texto = Conversions.ToDate(valor).ToString("dd-MM-yyyy");
                        else
                            texto = valor.ToString();
                        linea.Add(EscaparCsv(texto));
                    }
                    writer.WriteLine(string.Join(";", linea));
                }
            }
            // Returns true whenever it finishes; failures arrive as exceptions instead.
            return true;
        }

        private void BtnExaminar_Click(object sender, EventArgs e)
        {
            using (SaveFileDialog dialogo = new SaveFileDialog { Filter = "Archivos CSV (*.csv)|*.csv", DefaultExt = "csv", FileName = Path.GetFileName(TxtArchivo.Text) })
            {
                if (dialogo.ShowDialog() == DialogResult.OK)
                    TxtArchivo.Text = dialogo.FileName;
            }
        }

        private void BtnExportar_Click(object sender, EventArgs e)
        {
            try
            {
                // A bad path, a locked file or a missing grid is shown as an alert, and the form
                // stays open so the user can retry.
                if (Exportar(TxtArchivo.Text))
                {
                    MdlVariables.Info_Msgbox("Archivo generado " + TxtArchivo.Text, "Información");
                    Close();
                }
            }
            catch (Exception ex)
            {
                MdlVariables.Alerta_Msgbox(ex.Message, "Alerta");
            }
        }

        private void BtnCancelar_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
