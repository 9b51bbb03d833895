/*
 * Holds a payment condition's type and depositable value, looked up by codpag in the
 * VenCondicionPago table. Set codpag first, then call Leer, which queries through the BD object
 * built from the connection string given to the constructor.
 */
using System;

namespace Contabilidad
{
    public class ClsDatosPago
    {
        public int tippag
        {
            get { return _tippag; }
            set { _tippag = value; }
        }

        public int codpag
        {
            get { return _codpag; }
            set { _codpag = value; }
        }

        private int _tippag;
        private int _codpag;
        /// <summary>
        /// Returns true only when a row matches; a NULL column leaves that field's previous value
        /// unchanged.
        /// </summary>
        public bool Leer()
        {
            try
            {
                var strSQL = "select tippag, depositable from VenCondicionPago where codpag = " + _codpag;
                var reader = _bd.obtenerDatos(strSQL, 45);
                if (reader.Read())
                {
                    if (!Convert.IsDBNull(reader["tippag"])) _tippag = Convert.ToInt32(reader["tippag"]);

                    if (!Convert.IsDBNull(reader["depositable"])) _depositable = Convert.ToInt32(reader["depositable"]);
                    // The reader is closed on both the found and not-found paths before returning.
                    reader.Close();
                    return true;
                }

                reader.Close();
                return false;
            }
            catch (Exception)
            {
                // Any exception is swallowed and reported as false, the same result as no matching
                // row.
                return false;
            }
        }


        public int depositable
        {
            get { return _depositable; }
            set { _depositable = value; }
        }

        private int _depositable;
        private BD _bd;

        public ClsDatosPago(string strCon)
        {
            // Each instance creates its own BD from strCon.
            _bd = new BD(strCon);
        }
    }
}
