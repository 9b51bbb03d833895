/*
 * Gathers stand-alone helpers for Windows Forms screens. Key filters return true for characters
 * outside an allowed set. A modulo 11 check compares a number against its check character, and a
 * pair of methods does reversible TripleDES encryption of text under a constant key. Other helpers
 * give date and month text, and two methods bind month and year lists to a ComboBox. No method
 * reads instance state, so each can be called on a new instance by itself.
 */
using System;
using System.Data;
using System.Text;
using System.Security.Cryptography;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;


namespace Contabilidad
{
    public class Cls_Utiles
    {
        private SymmetricAlgorithm alg;
        /// <summary>
        /// The MD5 digest of this text is the TripleDES key for both GenerateHashMD5 and
        /// DecryptTripleDES. Changing it leaves text encrypted earlier unreadable.
        /// </summary>
        const string sKey = "<SECRET_KEY>"; // simetrico
        public Cls_Utiles()
        {
        }
        /// <summary>
        /// Shows a file picker filtered to JPG and BMP and returns the chosen path. It returns an
        /// empty string when the dialog is cancelled or reading the name throws.
        /// </summary>
        public string BuscaImagenes()
        {
            string functionReturnValue;
            OpenFileDialog openFileDialog1 = new OpenFileDialog();
            functionReturnValue = "";
            openFileDialog1.InitialDirectory = "c:\\";
            openFileDialog1.Filter = "Archivos JPG (*.JPG)|*.JPG|Archivos BMP (*.BMP)|*.BMP";
            openFileDialog1.FilterIndex = 1;
            openFileDialog1.RestoreDirectory = true;
            if (openFileDialog1.ShowDialog() == DialogResult.OK)
            {
                try
                {
                    string sFileName = openFileDialog1.FileName;
                    if (sFileName != null)
                        functionReturnValue = sFileName;
                }
                catch (Exception ex)
                {
                    MessageBox.Show("No es Posible Leer Archivo desde el disco. Error Original : " + ex.Message);
                }
                finally
                {
                }
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Returns true for a character that is not allowed and is neither backspace (8) nor Enter
        /// (13). So '5', 'k' and backspace give false, while '-' gives true.
        /// </summary>
        public bool ValoresRut(char valor)
        {
            //Solo numeros y la letra K
            if (("0123456789kK".IndexOf(valor.ToString(), 0, StringComparison.Ordinal) == -1) & valor != 8 & valor != 13)
                return true;
            else
                return false;
        }
        /// <summary>
        /// Compares Dv with a modulo 11 check character computed from Rut after trimming it and
        /// removing dots. An empty, zero or non-numeric body returns false before any arithmetic.
        /// </summary>
        public bool ValidarRut(string Rut, string Dv)
        {
            int iPosi = 0;
            Rut = Rut.Trim();
            Rut = Rut.Replace(".", "");
            string rut = Rut;
            string dv = Dv;
            if ((Rut == "0") | (Rut == ""))
            {

                return false;
            }
            else 
            {
                if (Information.IsNumeric(rut))
                {
                    if (Conversions.ToDouble(rut) == 0)
                    {

                        return false;
                    }

                }
                else
                {

                    return false;
                }
            }


            // Weights are read from the right end of this string. The rightmost digit of the body
            // gets 2, the next gets 3, and so on up to 7, then 2 again, over twelve positions.
            string numbers = "765432765432";
            string largoRut = Conversions.ToString(rut.Length);
            string largoNumbers = Conversions.ToString(numbers.Length);
            int acum = 0;

            // For body 12345678, reading from the right: 8*2+7*3+6*4+5*5+4*6+3*7+2*2+1*3 = 138.
            for (iPosi = 1; iPosi <= Conversions.ToInteger(largoRut); iPosi += 1)
            {
                string ctt = rut.Substring(Conversions.ToInteger(Math.Round(Conversions.ToDouble(largoRut) - iPosi)), 1);
                string cNts = numbers.Substring(Conversions.ToInteger(Math.Round(Conversions.ToDouble(largoNumbers) - iPosi)), 1);
                acum += Conversions.ToInteger(ctt) * Conversions.ToInteger(cNts);
            }

            
            // Continuing the example, 138 % 11 is 6 and 11 - 6 is 5, so the expected character is
            // 5. A remainder of 0 gives 11, which maps to 0, and a remainder of 1 gives 10, which
            // maps to K.
            var dividiendo = acum % 11;
            var divisor = 11 - dividiendo;
            string digito;
            switch (divisor)
            {
                case 11:
                    digito = "0";
                    break;
                case 10:
                    digito = "K";
                    break;
                default:
                    digito = Conversions.ToString(divisor);
                    break;
            }


            // Dv is upper-cased first, so a lower-case k matches K.
            if ((dv.ToUpper() == digito))
            {

                return true;
            }
            else
            {

                return false;
            }





        }

        /// <summary>
        /// Returns no MD5 hash of the input. The MD5 digest of sKey becomes a 16-byte TripleDES
        /// key, and the ASCII bytes of input are encrypted in ECB mode with the provider's default
        /// padding. The result is returned as Base64, which DecryptTripleDES turns back into the
        /// text. Characters outside ASCII become '?' before encryption.
        /// </summary>
        public string GenerateHashMD5(string input)
        {
            TripleDESCryptoServiceProvider cryptDES = new TripleDESCryptoServiceProvider();
            MD5CryptoServiceProvider cryptMD5 = new MD5CryptoServiceProvider();
            cryptDES.Key = cryptMD5.ComputeHash(Encoding.ASCII.GetBytes(sKey));
            cryptDES.Mode = CipherMode.ECB;
            ICryptoTransform cifrado = cryptDES.CreateEncryptor();
            byte[] data = Encoding.ASCII.GetBytes(input);
            return Convert.ToBase64String(cifrado.TransformFinalBlock(data, 0, data.Length));
        }
        /// <summary>
        /// Reverses GenerateHashMD5 with the same derived key and mode. Input that is not valid
        /// Base64 throws FormatException before decryption starts.
        /// </summary>
        public string DecryptTripleDES(string sOut)
        {

            TripleDESCryptoServiceProvider cryptDES = new TripleDESCryptoServiceProvider();
            MD5CryptoServiceProvider cryptMD5 = new MD5CryptoServiceProvider();
            cryptDES.Key = cryptMD5.ComputeHash(Encoding.ASCII.GetBytes(sKey));
            cryptDES.Mode = CipherMode.ECB;
            ICryptoTransform desencriptar = cryptDES.CreateDecryptor();
            byte[] datos = Convert.FromBase64String(sOut);
            return Encoding.ASCII.GetString(desencriptar.TransformFinalBlock(datos, 0, datos.Length));
        }
        /// <summary>
        /// True means not allowed, as in ValoresRut, over lower-case letters, ñ and space. The
        /// character is lower-cased first, so 'A' and 'Ñ' give false and '1' gives true.
        /// </summary>
        public bool SoloLetras(char valor)
        {
            if (("qwertyuiopasdfghjklñzxcvbnm ".IndexOf(valor.ToString().ToLower(), 0, StringComparison.Ordinal) == -1) & valor != 8 & valor != 13)
                return true;
            else
                return false;
        }

        /// <summary>
        /// Backspace and Enter give false along with the digits, so only other characters are
        /// reported.
        /// </summary>
        public bool SoloNumeros(char valor)
        {
            //Solo deja pasar números 
            if (("0123456789".IndexOf(valor.ToString(), 0, StringComparison.Ordinal) == -1) & valor != 8 & valor != 13)
                return true;
            else
                return false;
        }

        /// <summary>
        /// Cuts the text after the decimal point down toward intCantDecimal digits and puts the
        /// cursor back where it was. Each call removes one trailing digit, so "12.345" with 2
        /// becomes "12.34", but "12.3456" becomes "12.345".
        /// </summary>
        public void Validar_Decimales(ref TextBox tbx_Texto, int intCantDecimal)
        {
            if (tbx_Texto.Text != "")
            {

                string strTexto = "";
                char PuntoDecimal = '.';
                int PosCursor = tbx_Texto.SelectionStart;

                if ((tbx_Texto.Text.LastIndexOf(PuntoDecimal) != -1))
                {
                    strTexto = tbx_Texto.Text.Substring(tbx_Texto.Text.LastIndexOf(PuntoDecimal) + 1, (tbx_Texto.Text.Length - 1) - tbx_Texto.Text.LastIndexOf(PuntoDecimal));
                    if (strTexto.Length > intCantDecimal)
                        strTexto = strTexto.Substring(0, Conversions.ToInteger(Interaction.IIf(strTexto.Length > intCantDecimal, strTexto.Length - 1, strTexto.Length))).ToString();
                    // The text up to and including the first point is joined with the digits after
                    // the last point, so "1.2.3" becomes "1.3".
                    strTexto = tbx_Texto.Text.Substring(0, tbx_Texto.Text.IndexOf(PuntoDecimal) + 1) + strTexto;
                }
                else
                {
                    strTexto = tbx_Texto.Text;
                }

                tbx_Texto.Text = strTexto;
                tbx_Texto.SelectionStart = PosCursor;
            }
        }

        /// <summary>
        /// Digits and the comma give false; a period gives true.
        /// </summary>
        public bool SoloNumerosDecimales(char valor)
        {
            if (("0123456789,".IndexOf(valor.ToString(), 0, StringComparison.Ordinal) == -1) & valor != 8 & valor != 13)
                return true;
            else
                return false;
        }

        /// <summary>
        /// The year is not padded, so years below 1000 give fewer than eight characters.
        /// </summary>
        public string strFechaToString(DateTime dtefecha)
        {
            // La fecha se retorna en el formato YYYYMMDD
            return dtefecha.Year.ToString() + dtefecha.Month.ToString().PadLeft(2, '0') + dtefecha.Day.ToString().PadLeft(2, '0');
        }

        /// <summary>
        /// Returns the date as text from Conversions.ToString. It returns null when the three
        /// numbers do not form a valid date, such as month 13 or day 31 in month 4, because the
        /// constructor's exception is caught.
        /// </summary>
        public string FechaToDate(int anio, int mes, int dia)
        {
            string sSalida;
            try
            {
                DateTime date = new DateTime(anio, mes, dia);
                sSalida = Conversions.ToString(date);
            }
            catch (Exception ex)
            {
                sSalida = null;
            }

            return sSalida;
        }

        /// <summary>
        /// Gives the Spanish month name for 1 to 12 and an empty string for any other number.
        /// </summary>
        public string NombreMes(int mes)
        {
            switch (mes)
            {
                case 1:
                    {
                        return "Enero";
                    }

                case 2:
                    {
                        return "Febrero";
                    }

                case 3:
                    {
                        return "Marzo";
                    }

                case 4:
                    {
                        return "Abril";
                    }

                case 5:
                    {
                        return "Mayo";
                    }

                case 6:
                    {
                        return "Junio";
                    }

                case 7:
                    {
                        return "Julio";
                    }

                case 8:
                    {
                        return "Agosto";
                    }

                case 9:
                    {
                        return "Septiembre";
                    }

                case 10:
                    {
                        return "Octubre";
                    }

                case 11:
                    {
                        return "Noviembre";
                    }

                case 12:
                    {
                        return "Diciembre";
                    }
            }

            return "";
        }

        public void Combo_Con_Meses(ref ComboBox cmb, int con_todos)
        {
            // parámetros
            // 1. Con Todos
            try
            {
                var dt = new DataTable();
                dt.Columns.Add("ID", Type.GetType("System.String"));
                dt.Columns.Add("DESCRIPCION", Type.GetType("System.String"));
                if (con_todos == 1)
                    dt.Rows.Add(new object[] { "0", "Todos" });
                dt.Rows.Add(new object[] { "1", "Enero" });
                dt.Rows.Add(new object[] { "2", "Febrero" });
                dt.Rows.Add(new object[] { "3", "Marzo" });
                dt.Rows.Add(new object[] { "4", "Abril" });
                dt.Rows.Add(new object[] { "5", "Mayo" });
                dt.Rows.Add(new object[] { "6", "Junio" });
                dt.Rows.Add(new object[] { "7", "Julio" });
                dt.Rows.Add(new object[] { "8", "Agosto" });
                dt.Rows.Add(new object[] { "9", "Septiempre" });
                dt.Rows.Add(new object[] { "10", "Ocubre" });
                dt.Rows.Add(new object[] { "11", "Noviembre" });
                dt.Rows.Add(new object[] { "12", "Diciembre" });
                cmb.DataSource = dt;
                if (con_todos == 1)
                {
                    cmb.SelectedIndex = 0;
                }
                else
                {
                    cmb.SelectedValue = DateAndTime.Now.Month;
                }
            }
            catch (Exception ex)
            {
            }
        }

        public void Combo_Con_Año(ref ComboBox cmb, int con_todos, int tope_inferior)
        {
            // parámetros
            // 1. Con Todos
            try
            {
                int i, aux;
                aux = DateAndTime.Now.Year;
                var dt = new DataTable();
                dt.Columns.Add("ID", Type.GetType("System.String"));
                dt.Columns.Add("DESCRIPCION", Type.GetType("System.String"));
                if (con_todos == 1)
                    dt.Rows.Add(new object[] { "0", "Todos" });
                for (i = DateAndTime.Now.Year - tope_inferior; i <= aux; i++)
                    dt.Rows.Add(new object[] { i.ToString(), i.ToString() });
                cmb.DataSource = dt;
                if (con_todos == 1)
                {
                    cmb.SelectedIndex = 0;
                }
                else
                {
                    cmb.SelectedValue = DateAndTime.Now.Year;
                }
            }
            catch (Exception ex)
            {
            }
        }

        /// <summary>
        /// Suppressing the key keeps it from reaching the control. The queued TAB keystroke then
        /// moves focus to the next control in tab order.
        /// </summary>
        public void tab(KeyEventArgs e)
        {
            e.SuppressKeyPress = true;
            SendKeys.Send("{TAB}");
        }
    }
}
