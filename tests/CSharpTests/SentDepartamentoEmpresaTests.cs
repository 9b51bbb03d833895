/*
 * Runs one insert, update and delete cycle of DepartamentoEmpresa for company 9028. The
 * constructor deletes that company's departments before each test, so the first row read back is
 * the one just inserted.
 */
using System.Data;
using SentDepartamentoEmpresa;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class SentDepartamentoEmpresaTests
    {
        const long Emp = 9028;

        public SentDepartamentoEmpresaTests()
        {
            SentBaseDatos.Preparar();
            SentBaseDatos.Ejecutar("DELETE FROM DEPARTAMENTOEMPRESA WHERE CODEMPRESA = @p0", Emp);
        }

        [Fact]
        public void InsertaModificaYElimina()
        {
            var d = new DepartamentoEmpresa();
            Assert.True(d.Insertar("D01", "Ventas", 1, Emp));
            long cod = System.Convert.ToInt64(d.DsRecorrerCodigo(Emp).Tables[0].Rows[0][0]);
            Assert.True(d.Modificar((int)cod, 2, Emp.ToString(), "D01", "Compras"));
            DataRow fila = d.DsRecorrerDescripcion(cod, Emp).Tables[0].Rows[0];
            // Both text columns are trimmed before comparing, so padding in the stored values
            // doesn't fail the check.
            Assert.Equal("Compras", ((string)fila["DESDEPARTAMENTO"]).Trim());
            Assert.Equal("D01", ((string)fila["NUMDEPARTAMENTO"]).Trim());
            Assert.True(d.Eliminar(cod.ToString()));
            Assert.Equal(0, d.DsRecorrerCodigo(Emp).Tables[0].Rows.Count);
        }
    }
}
