using System;
using System.Data;
using System.IO;
using SentEmpresa;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class SentEmpresaTests
    {
        public SentEmpresaTests()
        {
            SentBaseDatos.Preparar();
            SentBaseDatos.Ejecutar("DELETE FROM EMPRESA WHERE NOMFANTASIA LIKE 'Prueba Sent%'");
        }

        [Fact]
        public void InsertaLeeYElimina()
        {
            var e = new Empresa();
            int cod = e.Insertar(0, "1", "Prueba Sent SA", "Prueba Sent Sociedad", "80012345-6", "Ana Pérez", "1234567-8",
                                 "Comercial", "Av. España 123", "021 555", "a@b.py", "77", 1);
            // Insertar returns the new company's code, so a positive value means a row was
            // created.
            Assert.True(cod > 0);
            DataRow fila = e.DsRecorrerDescripcion(cod).Tables[0].Rows[0];
            Assert.Equal("Prueba Sent Sociedad", fila["NOMCONTRIBUYENTE"]);
            Assert.Equal("80012345-6", fila["RUCCONTRIBUYENTE"]);
            using (var dr = e.TodosLasEmpresas())
            {
                bool esta = false;
                while (dr.Read()) esta |= Convert.ToInt32(dr["Codigo"]) == cod;
                Assert.True(esta);
            }
            Assert.True(e.Eliminar(cod.ToString()));
            Assert.Equal(0, e.DsRecorrerDescripcion(cod).Tables[0].Rows.Count);
        }

        [Fact]
        public void ModificarGuardaTextosYMembretes()
        {
            var e = new Empresa();
            int cod = e.Insertar(0, "1", "Prueba Sent Dos", "X", "1-1", "Y", "2-2", "", "", "", "", "", 0);
            // A three-byte temporary file is passed as both letterhead paths; the count below only
            // requires MEMBRETE and MEMBRETE2 to be non-null for this code.
            string img = Path.GetTempFileName();
            File.WriteAllBytes(img, new byte[] { 1, 2, 3 });
            Assert.True(e.Modificar(cod, 2, "Prueba Sent Dos", "Z", "3-3", "Y", "2-2", "", "", "", "", "", 0, img, img));
            Assert.Equal("Z", e.DsRecorrerDescripcion(cod).Tables[0].Rows[0]["NOMCONTRIBUYENTE"]);
            Assert.Equal(1, Convert.ToInt32(SentBaseDatos.Ejecutar("SELECT COUNT(*) FROM EMPRESA WHERE CODEMPRESA = @p0 AND MEMBRETE IS NOT NULL AND MEMBRETE2 IS NOT NULL", cod)));
            File.Delete(img);
            // If an assertion above fails, this delete doesn't run, and the constructor's LIKE
            // delete removes the leftover company on the next run.
            e.Eliminar(cod.ToString());
        }
    }
}
