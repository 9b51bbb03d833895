// Stand-in for Excel.Application as CreateObject("Excel.Application") makes it (the ProgId below),
// written from its caller Contabilidad/FrmFormulario29.cs. There is no Excel here: the
// workbook is opened, written and saved through ClosedXML; nothing is shown (no window, Hwnd 0).
using System;
using System.Runtime.InteropServices;
using ClosedXML.Excel;

namespace Microsoft.Office.Interop.Excel
{
    [ProgId("Excel.Application")]
    public class AplicacionExcel : Application
    {
        private LibroExcel activo;

        public Application Application
        {
            get { return this; }
        }

        /// <summary>
        /// DisplayAlerts and Visible are only kept in this stub and change nothing. In Excel,
        /// DisplayAlerts turns off its prompts and Visible shows the application window.
        /// </summary>
        public bool DisplayAlerts { get; set; }

        public bool Visible { get; set; }

        public int Hwnd
        {
            get { return 0; }
        }

        public Workbooks Workbooks
        {
            get { return new LibrosExcel(this); }
        }

        public Workbook ActiveWorkbook
        {
            get { return activo; }
        }

        // Las hojas del libro activo.
        public Sheets Worksheets
        {
            get { return activo == null ? null : new HojasExcel(activo.Libro); }
        }

        public void Quit()
        {
            if (activo != null)
                activo.Libro.Dispose();
            activo = null;
        }

        internal void Activar(LibroExcel libro)
        {
            activo = libro;
        }
    }

    public class LibrosExcel : Workbooks
    {
        private readonly AplicacionExcel aplicacion;

        internal LibrosExcel(AplicacionExcel aplicacion)
        {
            this.aplicacion = aplicacion;
        }

        /// <summary>
        /// UpdateLinks and ReadOnly are ignored, and the file is loaded through ClosedXML. In
        /// Excel, ReadOnly opens the workbook read-only.
        /// </summary>
        public Workbook Open(string Filename, object UpdateLinks = null, object ReadOnly = null)
        {
            var libro = new LibroExcel(new XLWorkbook(Filename));
            aplicacion.Activar(libro);
            return libro;
        }
    }

    public class LibroExcel : Workbook
    {
        internal LibroExcel(XLWorkbook libro)
        {
            Libro = libro;
        }

        internal XLWorkbook Libro { get; private set; }

        // Guarda sobre el mismo archivo que se abrió.
        public void Save()
        {
            Libro.Save();
        }
    }

    public class HojasExcel : Sheets
    {
        private readonly XLWorkbook libro;

        internal HojasExcel(XLWorkbook libro)
        {
            this.libro = libro;
        }

        public object this[object Index]
        {
            get
            {
                var nombre = Index as string;
                return new HojaExcel(nombre != null ? libro.Worksheet(nombre) : libro.Worksheet(Convert.ToInt32(Index)));
            }
        }
    }

    public class HojaExcel : Worksheet
    {
        private readonly IXLWorksheet hoja;

        internal HojaExcel(IXLWorksheet hoja)
        {
            this.hoja = hoja;
        }

        public Range Cells
        {
            get { return new RangoExcel(hoja, 1, 1); }
        }

        // Range["R4"]: la celda de esa dirección.
        public DireccionesExcel Range
        {
            get { return new DireccionesExcel(hoja); }
        }
    }

    public class DireccionesExcel
    {
        private readonly IXLWorksheet hoja;

        internal DireccionesExcel(IXLWorksheet hoja)
        {
            this.hoja = hoja;
        }

        public RangoExcel this[string Cell1]
        {
            get
            {
                var celda = hoja.Cell(Cell1);
                return new RangoExcel(hoja, celda.Address.RowNumber, celda.Address.ColumnNumber);
            }
        }
    }

    // Un rango que empieza en (Row, Column); su Value es el de esa celda.
    public class RangoExcel : Range
    {
        private readonly IXLWorksheet hoja;

        internal RangoExcel(IXLWorksheet hoja, int fila, int columna)
        {
            this.hoja = hoja;
            Row = fila;
            Column = columna;
        }

        public int Row { get; private set; }

        public int Column { get; private set; }

        public object this[object RowIndex, object ColumnIndex]
        {
            get { return new RangoExcel(hoja, Row + Convert.ToInt32(RowIndex) - 1, Column + Convert.ToInt32(ColumnIndex) - 1); }
        }

        public object Value
        {
            get
            {
                var valor = hoja.Cell(Row, Column).Value;
                switch (valor.Type)
                {
                    case XLDataType.Blank: return null;
                    case XLDataType.Boolean: return valor.GetBoolean();
                    case XLDataType.Number: return valor.GetNumber();
                    case XLDataType.DateTime: return valor.GetDateTime();
                    case XLDataType.TimeSpan: return valor.GetTimeSpan();
                    default: return valor.ToString();
                }
            }
            set { hoja.Cell(Row, Column).Value = XLCellValue.FromObject(value); }
        }
    }
}
