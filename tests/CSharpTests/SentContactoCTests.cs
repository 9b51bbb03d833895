/*
 * Checks one full insert, read, update and delete cycle of ContactoC against the test database. A
 * position row and a client row are seeded first so the contact's read-back can join their
 * descriptions. The constructor runs before each test: it clears the company's contacts and the
 * seeded rows, then inserts them again, so every run starts from the same state.
 */
using System;
using System.Data;
using SentContactoC;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class SentContactoCTests
    {
        /// <summary>
        /// Company code for every contact this class writes; 9047 is also reused below as the
        /// position code and the client code.
        /// </summary>
        const int Emp = 9047;

        public SentContactoCTests()
        {
            SentBaseDatos.Preparar();
            SentBaseDatos.Ejecutar("DELETE FROM NOMBRECONTACTO2 WHERE CODEMPRESA = @p0", Emp);
            // These deletes come before the inserts so a row left by an earlier run can't collide
            // with the same keys.
            SentBaseDatos.Ejecutar("DELETE FROM CARGOCONTACTO WHERE CODCARGO = @p0", 9047);
            SentBaseDatos.Ejecutar("DELETE FROM CLIENTES WHERE CODCLIENTE = @p0", 9047);
            SentBaseDatos.Ejecutar("INSERT INTO CARGOCONTACTO(CODCARGO, CODEMPRESA, NUMCARGO, DESCARGO) VALUES (@p0, @p0, 'G', 'Gerente')", 9047);
            SentBaseDatos.Ejecutar("INSERT INTO CLIENTES(CODCLIENTE, CODEMPRESA, NUMCLIENTE, NOMBRE) VALUES (@p0, @p0, 'C1', 'Cliente Uno')", 9047);
        }

        [Fact]
        public void InsertaLeeModificaYElimina()
        {
            var c = new ContactoC();
            Assert.Equal(9047, c.Insertar("1", "Juan Gómez", 1, Emp, 9047, 9047));
            // The new contact's code is taken from the first row of DsRecorrerCodigo, which is
            // only right because the constructor left this company with no other contacts.
            int cod = Convert.ToInt32(c.DsRecorrerCodigo(Emp).Tables[0].Rows[0][0]);
            DataRow fila = c.DsRecorrerDescripcion(cod, Emp).Tables[0].Rows[0];
            Assert.Equal("Juan Gómez", fila["DESNOMBRECONTACTO2"]);
            Assert.Equal("Gerente", fila["DESCARGO"]);
            Assert.Equal("Cliente Uno", fila["NOMBRE"]);
            Assert.True(c.Modificar(cod, "1", "Juan P. Gómez", 1, Emp, 9047, 9047));
            Assert.Equal("Juan P. Gómez", c.DsRecorrerDescripcion(cod, Emp).Tables[0].Rows[0]["DESNOMBRECONTACTO2"]);
            Assert.True(c.Eliminar(cod.ToString()));
            // After Eliminar the company must have no contacts left, which again depends on the
            // constructor's delete.
            Assert.Equal(0, c.DsRecorrerCodigo(Emp).Tables[0].Rows.Count);
        }
    }
}
