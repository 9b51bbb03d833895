/*
 * Converts between JSON files and objects with Newtonsoft.Json. Both readers load the whole file,
 * deserialize it, and report any failure through the out error text instead of throwing, returning
 * null; a file holding only null JSON also yields null with empty error. The writer lets failures
 * throw.
 */
using System;
using System.IO;
using Newtonsoft.Json;

namespace MiviLor
{
    public static class OfflineDataHandler
    {
        public static OfflineDataDto GetOfflineDataDto(Uri datosPeldarexPath, out string error)
        {
            OfflineDataDto dto = null;
            error = "";
            try
            {
                // LocalPath throws for a relative Uri; that failure is caught below just like a
                // missing file.
                string dataFile = File.ReadAllText(datosPeldarexPath.LocalPath);

                dto = JsonConvert.DeserializeObject<OfflineDataDto>(dataFile);
            }
            catch (Exception ex)
            {
                error = ex.Message;
            }
            return dto;
        }

        public static OfflineDataConfig GetOfflineDataConfig(Uri datosPeldarexPath, out string error)
        {
            OfflineDataConfig dto = null;
            error = "";
            try
            {
                string dataFile = File.ReadAllText(datosPeldarexPath.LocalPath);

                dto = JsonConvert.DeserializeObject<OfflineDataConfig>(dataFile);
            }
            catch (Exception ex)
            {
                error = ex.Message;
            }
            return dto;
        }

        public static bool WriteClassLikeJsonToDisc(Uri targetPath, object objeto)
        {
            bool resp = false;
            string dataString = JsonConvert.SerializeObject(objeto, Newtonsoft.Json.Formatting.Indented);
            // Overwrites any existing file; exceptions here reach the caller.
            File.WriteAllText(targetPath.LocalPath, dataString);
            resp = dataString.Length > 1;
            return resp;
        }
    }
}
