/*
 * Tests the ActivoFijo data class against the database, keeping every row under one company code.
 * Before each test the constructor clears the company's rows from four tables. It then inserts one
 * branch and one cost center, which the assets refer to. Each test inserts an asset through
 * ActivoFijo and checks the result by reading it back through the class or with direct SQL.
 */
using System;
using System.Data;
using SentActivoFijo;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class SentActivoFijoTests
    {
        /// <summary>
        /// Used as the company code, and also as the code of the branch and of the cost center
        /// inserted in the constructor.
        /// </summary>
        const int Emp = 9045;

        /// <summary>
        /// Runs before each test, so every test starts with no assets or revaluations for company
        /// Emp.
        /// </summary>
        public SentActivoFijoTests()
        {
            SentBaseDatos.Preparar();
            foreach (string t in new[] { "ACTIVOFIJO", "REVALUO", "SUCURSAL", "CENTROCOSTO" })
                SentBaseDatos.Ejecutar("DELETE FROM " + t + " WHERE CODEMPRESA = @p0", Emp);
            // The branch and the cost center both take Emp as their own code. The asset's fields
            // pass Emp in these places.
            SentBaseDatos.Ejecutar("INSERT INTO SUCURSAL(CODSUCURSAL, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL) VALUES (@p0, @p0, '1', 'Central')", Emp);
            SentBaseDatos.Ejecutar("INSERT INTO CENTROCOSTO(CODCENTRO, CODEMPRESA, NUMCENTRO, DESCENTRO) VALUES (@p0, @p0, '1', 'Administracion')", Emp);
        }

        /// <summary>
        /// Inserts the same asset each time: "Camioneta" with cost "150000000". It returns the new
        /// CODACTIVO.
        /// </summary>
        private int Insertar(ActivoFijo a) =>
            a.Insertar(1, Emp, Emp, "A-1", "Camioneta", "15/03/2024", 1, "1", "1", "0", "0", "0", 0, "150000000", "1",
                       0, "0", "", Emp, "", 0, "10");

        [Fact]
        public void InsertaLeeModificaYElimina()
        {
            var a = new ActivoFijo();
            int cod = Insertar(a);
            Assert.True(cod > 0);
            // The row read back carries DESCENTRO from the cost center, so the asset is linked to
            // the center inserted in the constructor.
            DataRow fila = a.DsRecorrerDescripcion(cod, Emp).Tables[0].Rows[0];
            Assert.Equal("Camioneta", fila["DESACTIVO"]);
            Assert.Equal(150000000m, Convert.ToDecimal(fila["COSTO"]));
            Assert.Equal("Administracion", fila["DESCENTRO"]);
            Assert.True(a.Modificar(1, Emp, Emp, cod, "A-1", "Camioneta 4x4", "15/03/2024", 1, "1", "1", "0", "0", "0", 0, "150000000", "1",
                                    0, "0", "", "", Emp, 0, "10"));
            Assert.Equal("Camioneta 4x4", a.DsRecorrerDescripcion(cod, Emp).Tables[0].Rows[0]["DESACTIVO"]);
            Assert.True(a.Eliminar(cod.ToString(), Emp));
            // No asset rows are left for the company.
            Assert.Equal(0, a.DsRecorrerCodigo(Emp).Tables[0].Rows.Count);
        }

        [Fact]
        public void InsertaSinComprobanteConElCodigoVacio()
        {
            var a = new ActivoFijo();
            // An empty string where Insertar passes "0" leaves the asset without a voucher.
            int cod = a.Insertar(1, Emp, Emp, "A-2", "Notebook", "15/03/2024", 1, "1", "1", "0", "0", "0", 0, "900000", "1",
                                 0, "", "", Emp, "", 0, "10");
            Assert.True(cod > 0);
            // CODCOMPROBANTE is stored as NULL, not as 0.
            Assert.Equal(DBNull.Value, SentBaseDatos.Ejecutar("SELECT CODCOMPROBANTE FROM ACTIVOFIJO WHERE CODACTIVO = @p0", cod));
        }

        [Fact]
        public void EliminarBorraTambienSusRevaluos()
        {
            var a = new ActivoFijo();
            int cod = Insertar(a);
            Assert.True(cod > 0);
            // A revaluation with CODREVALUO equal to the asset code, linked to the asset.
            SentBaseDatos.Ejecutar("INSERT INTO REVALUO(CODREVALUO, CODACTIVO, CODEMPRESA) VALUES (@p0, @p0, @p1)", cod, Emp);
            Assert.True(a.Eliminar(cod.ToString(), Emp));
            // Eliminar also removes the asset's revaluations.
            Assert.Equal(0, Convert.ToInt32(SentBaseDatos.Ejecutar("SELECT COUNT(*) FROM REVALUO WHERE CODACTIVO = @p0", cod)));
        }
    }
}
