/*
 * Data record filled from a JSON file by OfflineDataHandler; JSON keys missing from the file leave
 * properties null, zero or DateTime.MinValue.
 */
using System;
using Newtonsoft.Json;

namespace MiviLor
{
    public class OfflineDataDto
    {
        public int TipoDte { get; set; }
        public string Folio { get; set; }
        public DateTime FechaEmision { get; set; }
        public string CorreoComercial { get; set; }
        public string NombreFormato { get; set; }
        public string Hash { get; set; }
        public string PathDte { get; set; }
        public string A { get; set; }
        public string B { get; set; }
    }
}
