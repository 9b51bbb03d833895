// Stand-in for the Excel program as FrmFormulario29 (Contabilidad/FrmFormulario29.cs) starts it once the
// workbook is written: Process.Start("EXCEL", "\"file\""). The script EXCEL beside this file is what the PATH finds;
// it runs this program, which shows each sheet of the workbook (read with ClosedXML) as a grid of its used cells.
// The desktop's opener (xdg-open beside this file) starts it too with the ';'-separated .csv that Exportar writes.
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using ClosedXML.Excel;
using Microsoft.VisualBasic.FileIO;

namespace Excel
{
    public static class Programa
    {
        [STAThread]
        public static void Main(string[] args)
        {
            Application.EnableVisualStyles();
            Application.Run(new VentanaLibro(args[0]));
        }
    }

    // El libro abierto: una pestaña por hoja, con las celdas usadas como las muestra Excel (columnas A, B ...; filas 1, 2 ...).
    public class VentanaLibro : Form
    {
        public VentanaLibro(string archivo)
        {
            Text = Path.GetFileName(archivo) + " - Excel";
            Size = new Size(1000, 700);
            var hojas = new TabControl { Dock = DockStyle.Fill };
            using (var libro = archivo.EndsWith(".csv", StringComparison.OrdinalIgnoreCase) ? LibroCsv(archivo) : new XLWorkbook(archivo))
            {
                foreach (var hoja in libro.Worksheets)
                {
                    var grilla = new DataGridView { Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, RowHeadersWidth = 50 };
                    var usado = hoja.RangeUsed();
                    if (usado != null)
                    {
                        int filas = usado.LastRow().RowNumber(), columnas = usado.LastColumn().ColumnNumber();
                        for (int c = 1; c <= columnas; c++)
                            grilla.Columns.Add("C" + c, XLHelper.GetColumnLetterFromNumber(c));
                        for (int f = 1; f <= filas; f++)
                        {
                            var valores = new object[columnas];
                            for (int c = 1; c <= columnas; c++)
                                valores[c - 1] = hoja.Cell(f, c).GetFormattedString();
                            grilla.Rows[grilla.Rows.Add(valores)].HeaderCell.Value = f.ToString();
                        }
                    }
                    var pagina = new TabPage(hoja.Name);
                    pagina.Controls.Add(grilla);
                    hojas.TabPages.Add(pagina);
                }
            }
            var cerrar = new Button { Text = "Cerrar", Dock = DockStyle.Bottom };
            cerrar.Click += (s, e) => Close();
            Controls.Add(hojas);
            Controls.Add(cerrar);
            AcceptButton = cerrar;
            CancelButton = cerrar;
        }

        // Un .csv separado por ';' como lo abre Excel: un libro de una hoja con el nombre del archivo.
        private static XLWorkbook LibroCsv(string archivo)
        {
            var libro = new XLWorkbook();
            var nombre = Path.GetFileNameWithoutExtension(archivo);
            var hoja = libro.Worksheets.Add(nombre.Length > 31 ? nombre.Substring(0, 31) : nombre);
            using (var csv = new TextFieldParser(archivo) { Delimiters = new[] { ";" } })
                for (int f = 1; !csv.EndOfData; f++)
                {
                    var valores = csv.ReadFields();
                    for (int c = 0; c < valores.Length; c++)
                        hoja.Cell(f, c + 1).Value = valores[c];
                }
            return libro;
        }
    }
}
