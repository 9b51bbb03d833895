/*
 * Tests PrecioPrioridad for company 9025. It covers next-number generation, the insert, read,
 * update and delete cycle, and how an insert at an order that is already taken moves the rows
 * holding it. The constructor clears the company's rows before each test, so numbering and order
 * start from an empty table.
 */
using System;
using System.Data;
using SentPrecioPrioridad;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class SentPrecioPrioridadTests
    {
        const long Emp = 9025;

        public SentPrecioPrioridadTests()
        {
            SentBaseDatos.Preparar();
            SentBaseDatos.Ejecutar("DELETE FROM PRECIOPRIORIDAD WHERE CODEMPRESA = @p0", Emp);
        }

        [Fact]
        public void InsertaLeeModificaYElimina()
        {
            var p = new PrecioPrioridad();
            // With no rows the next number is 1; after one insert it must be 2, which is checked a
            // few lines below.
            Assert.Equal(1L, p.NuevoRegistro(Emp));
            int cod = p.Insertar(0, 1, Emp.ToString(), "P1", "Mayorista", 1, 0);
            Assert.True(cod > 0);
            DataRow fila = p.DsRecorrerDescripcion(cod, Emp).Tables[0].Rows[0];
            Assert.Equal("Mayorista", fila["DESPrioridad"]);
            Assert.Equal(2L, p.NuevoRegistro(Emp));
            Assert.True(p.Modificar(cod, 1, "P1", "Minorista", 1, 1));
            Assert.Equal("Minorista", p.DsRecorrerDescripcion(cod, Emp).Tables[0].Rows[0]["DESPrioridad"]);
            Assert.True(p.Eliminar(cod.ToString()));
            Assert.Equal(0, p.DsRecorrerCodigo(Emp).Tables[0].Rows.Count);
        }

        [Fact]
        public void InsertarEnUnOrdenOcupadoCorreLosSiguientes()
        {
            var p = new PrecioPrioridad();
            int primero = p.Insertar(0, 1, Emp.ToString(), "P1", "Uno", 1, 0);
            // The second insert ends at order 1, which the first row already held, so the first
            // row is expected to move up to order 2.
            int segundo = p.Insertar(0, 1, Emp.ToString(), "P2", "Dos", 1, 2);
            Assert.Equal(2, Convert.ToInt32(p.DsRecorrerDescripcion(primero, Emp).Tables[0].Rows[0]["ORDEN"]));
            Assert.Equal(1, Convert.ToInt32(p.DsRecorrerDescripcion(segundo, Emp).Tables[0].Rows[0]["ORDEN"]));
        }

        [Fact]
        public void InsertarEnUnOrdenOcupadoNoCorreLosDeOtraEmpresa()
        {
            var p = new PrecioPrioridad();
            // The neighbouring company 9026 is cleared before and after this test, since the
            // constructor only clears 9025.
            SentBaseDatos.Ejecutar("DELETE FROM PRECIOPRIORIDAD WHERE CODEMPRESA = @p0", Emp + 1);
            int otra = p.Insertar(0, 1, (Emp + 1).ToString(), "P1", "Otra", 1, 0);
            p.Insertar(0, 1, Emp.ToString(), "P1", "Uno", 1, 0);
            p.Insertar(0, 1, Emp.ToString(), "P2", "Dos", 1, 2);
            // The other company's only row must keep order 1, so the shift caused by 9025's
            // inserts stays within that company.
            Assert.Equal(1, Convert.ToInt32(p.DsRecorrerDescripcion(otra, Emp + 1).Tables[0].Rows[0]["ORDEN"]));
            SentBaseDatos.Ejecutar("DELETE FROM PRECIOPRIORIDAD WHERE CODEMPRESA = @p0", Emp + 1);
        }
    }
}
