// Stand-in for the Excel object model (Microsoft.Office.Interop.Excel), written from its caller
// Contabilidad/FrmFormulario29.cs: only the interfaces and members that form uses.
namespace Microsoft.Office.Interop.Excel
{
    public interface Application
    {
        Application Application { get; }
        bool DisplayAlerts { get; set; }
        bool Visible { get; set; }
        int Hwnd { get; }
        Workbooks Workbooks { get; }
        Workbook ActiveWorkbook { get; }
        Sheets Worksheets { get; }
        void Quit();
    }

    public interface Workbooks
    {
        Workbook Open(string Filename, object UpdateLinks = null, object ReadOnly = null);
    }

    public interface Workbook
    {
        void Save();
    }

    public interface Sheets
    {
        // Index: número de hoja (desde 1) o su nombre.
        object this[object Index] { get; }
    }

    public interface Worksheet
    {
        Range Cells { get; }
    }

    public interface Range
    {
        // La celda en la fila y columna dadas, contadas desde la esquina de este rango (desde 1).
        object this[object RowIndex, object ColumnIndex] { get; }
        int Row { get; }
        int Column { get; }
        object Value { get; set; }
    }
}
