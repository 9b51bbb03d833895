/*
 * Reads and rewrites a simple INI text file named by Archivo. Every call loads all lines into
 * memory, and a change writes the whole file back. LeeIni and GrabaIni share the section and key
 * matchers, which trim spaces and ignore case, so "[ datos ]" and "Ruta = x" match section "DATOS"
 * and key "ruta".
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;

namespace Contabilidad
{
    /// <summary>
    /// Lectura y grabacion del archivo de configuracion (CONFIG.INI): secciones [SECCION] y
    /// lineas CLAVE=VALOR. Secciones y claves sin distinguir mayusculas.
    /// </summary>
    public class CIniClass
    {
        public string Archivo = "";

        public CIniClass()
        {
        }

        private List<string> Lineas()
        {
            // A missing file gives an empty list, so LeeIni returns its default and GrabaIni
            // writes a new file that holds only the new section.
            if (string.IsNullOrEmpty(Archivo) || !File.Exists(Archivo))
                return new List<string>();
            return new List<string>(File.ReadAllLines(Archivo, Encoding.Default));
        }

        private static bool EsSeccion(string linea, string seccion)
        {
            string l = linea.Trim();
            return l.StartsWith("[") && l.EndsWith("]") && string.Equals(l.Substring(1, l.Length - 2).Trim(), seccion, StringComparison.OrdinalIgnoreCase);
        }

        private static bool EsClave(string linea, string clave)
        {
            int igual = linea.IndexOf('=');
            // igual > 0 rejects lines with no '=' and lines that start with one, such as "=x".
            return igual > 0 && string.Equals(linea.Substring(0, igual).Trim(), clave, StringComparison.OrdinalIgnoreCase);
        }

        /// <summary>El valor de la clave en la seccion, o porDefecto si no esta.</summary>
        public string LeeIni(string seccion, string clave, string porDefecto)
        {
            bool dentro = false;
            foreach (string linea in Lineas())
            {
                string l = linea.Trim();
                if (l.StartsWith("["))
                    dentro = EsSeccion(l, seccion);
                else if (dentro && EsClave(l, clave))
                    return l.Substring(l.IndexOf('=') + 1).Trim();
            }
            return porDefecto;
        }

        /// <summary>Graba (o reemplaza) la clave en la seccion; crea la seccion si no existe.</summary>
        public void GrabaIni(string seccion, string clave, string valor)
        {
            List<string> lineas = Lineas();
            int inicio = lineas.FindIndex(l => EsSeccion(l, seccion));
            if (inicio < 0)
            {
                lineas.Add("[" + seccion + "]");
                lineas.Add(clave + "=" + valor);
            }
            else
            {
                int i = inicio + 1;
                while (i < lineas.Count && !lineas[i].Trim().StartsWith("["))
                {
                    if (EsClave(lineas[i], clave))
                    {
                        lineas[i] = clave + "=" + valor;
                        File.WriteAllLines(Archivo, lineas.ToArray(), Encoding.Default);
                        return;
                    }
                    i++;
                }
                // When the key is not in the section, it goes just before the next header, or at
                // the end of the file for the last section.
                lineas.Insert(i, clave + "=" + valor);
            }
            File.WriteAllLines(Archivo, lineas.ToArray(), Encoding.Default);
        }
    }
}
