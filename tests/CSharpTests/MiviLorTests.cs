/*
 * Round-trips an OfflineDataDto through OfflineDataHandler's JSON writer and reader in a temporary
 * file. It also checks that reading a configuration from a file not yet written, and then from
 * malformed text, gives null and a non-empty error message.
 */
using System;
using System.IO;
using MiviLor;
using Xunit;

namespace CSharpTests
{
    public class MiviLorTests
    {
        [Fact]
        public void DtoEscritoSeLeeIgual()
        {
            // A fresh Guid name keeps parallel or repeated runs from reading each other's file;
            // the Uri's LocalPath is what gets deleted at the end.
            var ruta = new Uri(Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".json"));
            var dto = new OfflineDataDto { TipoDte = 33, Folio = "1501", FechaEmision = new DateTime(2024, 3, 15), Hash = "abc" };
            Assert.True(OfflineDataHandler.WriteClassLikeJsonToDisc(ruta, dto));
            var leido = OfflineDataHandler.GetOfflineDataDto(ruta, out string error);
            Assert.Equal("", error);
            Assert.Equal(33, leido.TipoDte);
            Assert.Equal("1501", leido.Folio);
            Assert.Equal(new DateTime(2024, 3, 15), leido.FechaEmision);
            File.Delete(ruta.LocalPath);
        }

        [Fact]
        public void ConfigIlegibleDevuelveNuloYMensaje()
        {
            var ruta = new Uri(Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".json"));
            var config = OfflineDataHandler.GetOfflineDataConfig(ruta, out string error);
            Assert.Null(config);
            Assert.NotEqual("", error);
            // The same path that failed as absent now holds text that is not JSON, so the second
            // read fails on parsing rather than on a missing file.
            File.WriteAllText(ruta.LocalPath, "{ no es json");
            Assert.Null(OfflineDataHandler.GetOfflineDataConfig(ruta, out error));
            Assert.NotEqual("", error);
            File.Delete(ruta.LocalPath);
        }
    }
}
