/*
 * Tests RangoComprobante: registering, renaming and removing a PC by its IP, and the
 * PANTALLA_RANGOS listing of voucher ranges. The constructor clears four tables for company 9039.
 * It then seeds a branch and a voucher type, both with code 9039, so the joins in the read-backs
 * find their descriptions.
 */
using System.Data;
using SentRangoComprobante;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class SentRangoComprobanteTests
    {
        const long Emp = 9039;

        public SentRangoComprobanteTests()
        {
            SentBaseDatos.Preparar();
            // Table names are concatenated only from this fixed list; the company code is still
            // passed as a parameter.
            foreach (string t in new[] { "PC", "RANGOSACTIVOS", "SUCURSAL", "TIPOCOMPROBANTE" })
                SentBaseDatos.Ejecutar("DELETE FROM " + t + " WHERE CODEMPRESA = @p0", Emp);
            SentBaseDatos.Ejecutar("INSERT INTO SUCURSAL(CODSUCURSAL, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL) VALUES (@p0, @p0, '1', 'Central')", Emp);
            SentBaseDatos.Ejecutar("INSERT INTO TIPOCOMPROBANTE(CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES (@p0, @p0, 'FC', 'Factura Contado')", Emp);
        }

        [Fact]
        public void InsertaLeeModificaYEliminaPc()
        {
            var r = new RangoComprobante();
            Assert.True(r.Insertar("10.0.0.5", "Caja uno", "CAJA1", 1, Emp, Emp));
            // Here DsRecorrerCodigo and DsRecorrerDescripcion return tables directly, so rows are
            // read without Tables[0], unlike the other Sent classes.
            Assert.Equal("10.0.0.5", r.DsRecorrerCodigo(Emp).Rows[0]["IP"]);
            Assert.True(r.Modificar("10.0.0.5", "CAJA2", "Caja dos", 1, Emp, Emp));
            DataRow fila = r.DsRecorrerDescripcion(Emp, "10.0.0.5", Emp).Rows[0];
            Assert.Equal("CAJA2", fila["NOMBRE"]);
            Assert.Equal("Central", fila["DESSUCURSAL"]);
            Assert.True(r.Eliminar("10.0.0.5", Emp));
            Assert.Equal(0, r.DsRecorrerCodigo(Emp).Rows.Count);
        }

        [Fact]
        public void PantallaRangosMuestraElRangoActivo()
        {
            // Seeds an active range from 1 to 500 with last number 20. The listing is expected to
            // show ACTIVO as the text "SI" and to join the branch and voucher descriptions.
            SentBaseDatos.Ejecutar("INSERT INTO RANGOSACTIVOS(CODRANGO, CODEMPRESA, CODSUCURSAL, CODCOMPROBANTE, RANGO1, RANGO2, ULTIMO, ACTIVO, NROTIMBRADO) " +
                                   "VALUES (@p0, @p0, @p0, @p0, 1, 500, 20, 1, '12345678')", Emp);
            DataRow fila = new RangoComprobante().PANTALLA_RANGOS(Emp, Emp).Rows[0];
            Assert.Equal("Factura Contado", fila["DESCOMPROBANTE"]);
            Assert.Equal("SI", fila["ACTIVO"]);
            Assert.Equal("Central", fila["DESCSUCURSAL"]);
        }
    }
}
