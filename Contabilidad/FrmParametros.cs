/*
 * Settings form for the accounting module. It keeps five add-on slots, each a path and a
 * description, in the ini file named by MdlVariables.dirini, copies them into the MdlVariables
 * fields and shows them in paired text boxes. It loads and saves a company logo in the empresas
 * table, keyed by MdlVariables.rutempresa. It checks account-code text boxes against the chart of
 * accounts and opens report designer windows, bringing back an open one of the same kind. Add-on
 * changes always follow one order: write the ini, reload the MdlVariables fields from it, then
 * refresh the text boxes, because the text boxes only ever read from MdlVariables.
 */
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using PeldarexUtilesModulos.ayudantes;
using PeldarexUtilesModulos.ayudantes.implementaciones;
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Drawing;
using System.IO;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace Contabilidad
{
        public partial class FrmParametros : DevComponents.DotNetBar.Office2007RibbonForm
    {
        #region metodos privados

        /// <summary>
        /// Clears one add-on slot (1 to 5) in the ini file after the user confirms. A slot whose
        /// path box is already empty is left alone. A number outside 1 to 5 matches no case but
        /// still reloads the fields and text boxes.
        /// </summary>
        private void BORRAR_ADDON(int addon)
        {
            DialogResult response = MessageBoxEx.Show("¿Esta Seguro?", "Alerta", MessageBoxButtons.YesNo, MessageBoxIcon.Question);
            if(response == DialogResult.No) return;

            // Ini.Archivo is shared by every Ini call, so it is pointed at the settings file
            // before any read or write.
            Ini.Archivo = MdlVariables.dirini;

            switch(addon)
            {
                case 1:
                    if(Operators.CompareString(TxtRutaAddon1.Text, "", false) != 0)
                    {
                        Ini.Archivo = MdlVariables.dirini;
                        // Both keys are written as empty strings instead of being removed.
                        // Actualiza_Variables_Addon then reads them back as "", the same value it
                        // uses as the default for a missing key.
                        Ini.GrabaIni("ADD_ON_1", "RUTA", "");
                        Ini.GrabaIni("ADD_ON_1", "DESCRIPCION", "");
                    }

                    break;
                case 2:
                    if(Operators.CompareString(TxtRutaAddon2.Text, "", false) != 0)
                    {
                        Ini.Archivo = MdlVariables.dirini;
                        Ini.GrabaIni("ADD_ON_2", "RUTA", "");
                        Ini.GrabaIni("ADD_ON_2", "DESCRIPCION", "");
                    }

                    break;
                case 3:
                    if(Operators.CompareString(TxtRutaAddon3.Text, "", false) != 0)
                    {
                        Ini.Archivo = MdlVariables.dirini;
                        Ini.GrabaIni("ADD_ON_3", "RUTA", "");
                        Ini.GrabaIni("ADD_ON_3", "DESCRIPCION", "");
                    }

                    break;
                case 4:
                    if(Operators.CompareString(TxtRutaAddon4.Text, "", false) != 0)
                    {
                        Ini.Archivo = MdlVariables.dirini;
                        Ini.GrabaIni("ADD_ON_4", "RUTA", "");
                        Ini.GrabaIni("ADD_ON_4", "DESCRIPCION", "");
                    }

                    break;
                case 5:
                    if(Operators.CompareString(TxtRutaAddon5.Text, "", false) != 0)
                    {
                        Ini.Archivo = MdlVariables.dirini;
                        Ini.GrabaIni("ADD_ON_5", "RUTA", "");
                        Ini.GrabaIni("ADD_ON_5", "DESCRIPCION", "");
                    }

                    break;
            }

            // Reload the fields from the ini before lee_ini copies them into the text boxes.
            // Otherwise the cleared slot would still show its old path.
            Actualiza_Variables_Addon();
            lee_ini();
        }

        /// <summary>
        /// Rebuilds all ten MdlVariables add-on fields from the ini file, giving "" for any missing
        /// key. GRABAR_INI and BORRAR_ADDON call it after they write, so other code that reads
        /// these fields sees the saved state.
        /// </summary>
        private void Actualiza_Variables_Addon()
        {
            Ini.Archivo = MdlVariables.dirini;
            MdlVariables.ruta_addon1 = Ini.LeeIni("ADD_ON_1", "RUTA", "");
            MdlVariables.ruta_addon2 = Ini.LeeIni("ADD_ON_2", "RUTA", "");
            MdlVariables.ruta_addon3 = Ini.LeeIni("ADD_ON_3", "RUTA", "");
            MdlVariables.ruta_addon4 = Ini.LeeIni("ADD_ON_4", "RUTA", "");
            MdlVariables.ruta_addon5 = Ini.LeeIni("ADD_ON_5", "RUTA", "");

            MdlVariables.desc_addon1 = Ini.LeeIni("ADD_ON_1", "DESCRIPCION", "");
            MdlVariables.desc_addon2 = Ini.LeeIni("ADD_ON_2", "DESCRIPCION", "");
            MdlVariables.desc_addon3 = Ini.LeeIni("ADD_ON_3", "DESCRIPCION", "");
            MdlVariables.desc_addon4 = Ini.LeeIni("ADD_ON_4", "DESCRIPCION", "");
            MdlVariables.desc_addon5 = Ini.LeeIni("ADD_ON_5", "DESCRIPCION", "");
        }

        /// <summary>
        /// Copies the MdlVariables add-on fields into the text boxes and reads nothing from disk.
        /// For current values, call it after Actualiza_Variables_Addon.
        /// </summary>
        private void lee_ini()
        {
            TxtRutaAddon1.Text = MdlVariables.ruta_addon1;
            TxtRutaAddon2.Text = MdlVariables.ruta_addon2;
            TxtRutaAddon3.Text = MdlVariables.ruta_addon3;
            TxtRutaAddon4.Text = MdlVariables.ruta_addon4;
            TxtRutaAddon5.Text = MdlVariables.ruta_addon5;
            TxtDesc1.Text = MdlVariables.desc_addon1;
            TxtDesc2.Text = MdlVariables.desc_addon2;
            TxtDesc3.Text = MdlVariables.desc_addon3;
            TxtDesc4.Text = MdlVariables.desc_addon4;
            TxtDesc5.Text = MdlVariables.desc_addon5;
        }

        /// <summary>
        /// On a right click, reads the sender's name through late binding and keeps only its last
        /// character, so "TxtRutaAddon3" gives "3". The result goes into i. Any failure, such as a
        /// sender with no name property, sets i to "0".
        /// </summary>
        private void TxtRutaAddon_MouseDown(object sender, MouseEventArgs e)
        {
            if(e.Button == MouseButtons.Right)
            {
                try
                {
                    string nombre = NewLateBinding.LateGet(sender, null, "name", new object[0], null, null, null).ToString();
                    // Only one character is kept, which works for slot numbers 1 to 9. A name
                    // shorter than one character makes Substring throw, and the catch handles it.
                    nombre = nombre.Substring(nombre.Length - 1);
                    i = nombre;
                }
                catch(Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    i = Conversions.ToString(0);
                    ProjectData.ClearProjectError();
                }
            }
        }

        /// <summary>
        /// Lets the user pick an image file and shows it in the logo box. Cancelling changes
        /// nothing, and nothing is saved to the database here.
        /// </summary>
        private void ButtonX2_Click(object sender, EventArgs e)
        {
            var Ruta = "";
            OpenFileDialog dialog = new OpenFileDialog
            {
                Filter = "Archivos de Imágenes|*.bmp;*.jpg;*.png;*.gif"
            };
            string filter = dialog.Filter;
            dialog.Title = "Seleccione Logo Para Documento";
            if(dialog.ShowDialog() == DialogResult.OK)
            {
                Ruta = dialog.FileName;
                mostrar_imagen(Ruta);
            }
            else
            {
            }
        }

        /// <summary>
        /// Reads the whole image file into memory, then builds the Bitmap from that buffer and
        /// shows it in PicLogoDocumento.
        /// </summary>
        private void mostrar_imagen(object ruta_imagen)
        {
            byte[] buf;
            using(FileStream fileStream = new FileStream(Conversions.ToString(ruta_imagen), FileMode.Open, FileAccess.Read))
            {
                FileInfo fileInfo = new FileInfo(Conversions.ToString(ruta_imagen));
                long length = fileInfo.Length;
                // Convert.ToInt32 throws OverflowException for a file larger than int.MaxValue
                // bytes, so very large files fail before any buffer is allocated.
                long len = Convert.ToInt32(length);
                // The buffer is one byte longer than the file, and Read fills only the first len
                // bytes, so the last byte stays zero.
                buf = new byte[checked((int)len + 1)];
                fileStream.Read(buf, 0, checked((int)len));
                fileStream.Close();
            }
            // The Bitmap is built from a MemoryStream over the copied bytes, not from the
            // FileStream, which is already closed here.
            MemoryStream memoryStream = new MemoryStream(buf);
            Image foto = new Bitmap(memoryStream);
            Bitmap bitmap = new Bitmap(245, 58);
            using(Graphics p = Graphics.FromImage(bitmap))
            {
                p.DrawImage(foto, 0, 0, bitmap.Width, bitmap.Height);
            }

            PicLogoDocumento.Image = foto;
        }

        /// <summary>
        /// Loads the logo stored in imagen1 for the current company. If there is no matching row,
        /// the column is DBNull, or the bytes are not a valid image, the exception is caught and
        /// the picture box is cleared.
        /// </summary>
        private void CargarImagenCot()
        {
            try
            {
                string str3;
                SqlConnection sqlConnection1 = new SqlConnection(MdlVariables.StrCon);
                sqlConnection1.Open();
                str3 = "Select imagen1 from peldarex.dbo.empresas Where rut = @rut";
                SqlDataAdapter sqlDataAdapter = new SqlDataAdapter(str3, sqlConnection1);
                sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@rut", MdlVariables.rutempresa);
                DataSet dataSet = new DataSet();
                sqlDataAdapter.Fill(dataSet);
                // Takes the first column of the first row only. A DBNull value cannot be cast to
                // byte[] and throws into the catch.
                byte[] buf = (byte[])dataSet.Tables[0].Rows[0][0];
                MemoryStream memoryStream = new MemoryStream(buf);
                Image foto = new Bitmap(memoryStream);
                PicLogoDocumento.Image = foto;
                dataSet.Dispose();
            }
            catch(Exception ex)
            {
                ProjectData.SetProjectError(ex);
                PicLogoDocumento.Image = null;
                PicLogoDocumento.Refresh();
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Writes the logo in the picture box into Imagen1 of the current company's row. If no
        /// image is loaded, Image is null and the call throws. The catch then shows the exception
        /// message.
        /// </summary>
        private bool GrabarImagen()
        {
            bool Result = false;
            try
            {
                MemoryStream memoryStream = new MemoryStream();
                string str3 = "";
                // Saving with the image's own RawFormat keeps the original encoding, such as JPEG
                // or PNG, instead of converting it.
                PicLogoDocumento.Image.Save(memoryStream, PicLogoDocumento.Image.RawFormat);
                byte[] buf = memoryStream.ToArray();
                SqlConnection sqlConnection1 = new SqlConnection(MdlVariables.StrCon);
                sqlConnection1.Open();
                str3 = "UPDATE Peldarex.dbo.empresaS SET Imagen1 = @Imagen Where rut = @rut";
                SqlCommand cmd = new SqlCommand(str3, sqlConnection1);
                int num = 0;
                // The parameter is typed SqlDbType.Image so the byte array is sent as a binary
                // large object.
                cmd.Parameters.Add(new SqlParameter("@Imagen", SqlDbType.Image)).Value = buf;
                cmd.Parameters.AddWithValue("@rut", MdlVariables.rutempresa);
                num = cmd.ExecuteNonQuery();
            }
            catch(Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MessageBox.Show(ex.Message);
                Result = false;
                ProjectData.ClearProjectError();
            }
            return Result;
        }

        #endregion metodos privados

        #region eventos botones

        /// <summary>
        /// Shows the value of Slider1 as a day count: 0 gives an empty label, 1 gives "1 Día" and 5
        /// gives "5 Días".
        /// </summary>
        private void Slider2_ValueChanged(object sender, EventArgs e)
        {
            if(Slider1.Value == 0)
                Label2.Text = "";
            else
            {
                Label2.Text = Conversions.ToString(Operators.ConcatenateObject(Slider1.Value.ToString(), Interaction.IIf(Slider1.Value == 1, " Día", " Días")));
            }
        }

        /// <summary>
        /// Fills add-on slot 1 from a folder chosen by the user, derives its description from the
        /// file name, then saves every non-empty slot. If obtener_archivo returns "", nothing
        /// changes.
        /// </summary>
        private void BtnDirectorio1_Click(object sender, EventArgs e)
        {
            string Archivo = obtener_archivo();
            if(Operators.CompareString(Archivo, "", false) == 0) return;

            TxtRutaAddon1.Text = Archivo;
            var Nombre = My.MyProject.Computer.FileSystem.GetFileInfo(Archivo);
            // The description is the text after the first '-' in the file name, with ".exe"
            // removed. "Peldarex-AddonVentas.exe" gives "AddonVentas", and a name with no dash
            // keeps the whole name minus ".exe". Only the part between the first and second dash
            // is kept.
            string[] Desc = Nombre.Name.Split(new char[] { '-' });
            string Descripcion;
            if(Desc.Length > 1) Descripcion = Desc[1]; else
            {
                Descripcion = Desc[0];
            }

            Descripcion = Descripcion.Replace(".exe", "");
            TxtDesc1.Text = Descripcion;

            // GRABAR_INI writes every slot that has a path, not only this one, and then reloads
            // the MdlVariables fields.
            GRABAR_INI();
        }

        /// <summary>
        /// Same steps as BtnDirectorio1_Click, for slot 2.
        /// </summary>
        private void BtnDirectorio2_Click(object sender, EventArgs e)
        {
            string Archivo = obtener_archivo();
            if(Operators.CompareString(Archivo, "", false) == 0) return;
            TxtRutaAddon2.Text = Archivo;
            var Nombre = My.MyProject.Computer.FileSystem.GetFileInfo(Archivo);
            // Same dash split as slot 1. A name with two or more dashes keeps only the second
            // piece.
            string[] Desc = Nombre.Name.Split(new char[] { '-' });
            string Descripcion;
            if(Desc.Length > 1) Descripcion = Desc[1]; else
            {
                Descripcion = Desc[0];
            }

            Descripcion = Descripcion.Replace(".exe", "");
            TxtDesc2.Text = Descripcion;

            GRABAR_INI();
        }

        /// <summary>
        /// Same steps as BtnDirectorio1_Click, for slot 3.
        /// </summary>
        private void BtnDirectorio3_Click(object sender, EventArgs e)
        {
            string Archivo = obtener_archivo();
            if(Operators.CompareString(Archivo, "", false) == 0) return;
            TxtRutaAddon3.Text = Archivo;
            var Nombre = My.MyProject.Computer.FileSystem.GetFileInfo(Archivo);
            string[] Desc = Nombre.Name.Split(new char[] { '-' });
            string Descripcion;
            if(Desc.Length > 1) Descripcion = Desc[1]; else
            {
                Descripcion = Desc[0];
            }

            Descripcion = Descripcion.Replace(".exe", "");
            TxtDesc3.Text = Descripcion;

            GRABAR_INI();
        }

        /// <summary>
        /// Same steps as BtnDirectorio1_Click, for slot 4.
        /// </summary>
        private void BtnDirectorio4_Click(object sender, EventArgs e)
        {
            string Archivo = obtener_archivo();
            if(Operators.CompareString(Archivo, "", false) == 0) return;
            TxtRutaAddon4.Text = Archivo;
            var Nombre = My.MyProject.Computer.FileSystem.GetFileInfo(Archivo);
            string[] Desc = Nombre.Name.Split(new char[] { '-' });
            string Descripcion;
            if(Desc.Length > 1) Descripcion = Desc[1]; else
            {
                Descripcion = Desc[0];
            }

            Descripcion = Descripcion.Replace(".exe", "");
            TxtDesc4.Text = Descripcion;

            GRABAR_INI();
        }

        /// <summary>
        /// Same steps as BtnDirectorio1_Click, for slot 5.
        /// </summary>
        private void BtnDirectorio5_Click(object sender, EventArgs e)
        {
            string Archivo = obtener_archivo();
            if(Operators.CompareString(Archivo, "", false) == 0) return;
            TxtRutaAddon5.Text = Archivo;
            var Nombre = My.MyProject.Computer.FileSystem.GetFileInfo(Archivo);
            string[] Desc = Nombre.Name.Split(new char[] { '-' });
            string Descripcion;
            if(Desc.Length > 1) Descripcion = Desc[1]; else
            {
                Descripcion = Desc[0];
            }

            Descripcion = Descripcion.Replace(".exe", "");
            TxtDesc5.Text = Descripcion;

            GRABAR_INI();
        }

        /// <summary>
        /// Saves the path and description of each slot whose path box is non-empty. Slots with an
        /// empty path are not written, so an earlier value stays in the ini file. Only BORRAR_ADDON
        /// clears a slot.
        /// </summary>
        private void GRABAR_INI()
        {
            Ini.Archivo = MdlVariables.dirini;
            if(Operators.CompareString(TxtRutaAddon1.Text, "", false) != 0)
            {
                Ini.Archivo = MdlVariables.dirini;
                Ini.GrabaIni("ADD_ON_1", "RUTA", TxtRutaAddon1.Text);
                Ini.GrabaIni("ADD_ON_1", "DESCRIPCION", TxtDesc1.Text);
            }

            if(Operators.CompareString(TxtRutaAddon2.Text, "", false) != 0)
            {
                Ini.Archivo = MdlVariables.dirini;
                Ini.GrabaIni("ADD_ON_2", "RUTA", TxtRutaAddon2.Text);
                Ini.GrabaIni("ADD_ON_2", "DESCRIPCION", TxtDesc2.Text);
            }

            if(Operators.CompareString(TxtRutaAddon3.Text, "", false) != 0)
            {
                Ini.Archivo = MdlVariables.dirini;
                Ini.GrabaIni("ADD_ON_3", "RUTA", TxtRutaAddon3.Text);
                Ini.GrabaIni("ADD_ON_3", "DESCRIPCION", TxtDesc3.Text);
            }

            if(Operators.CompareString(TxtRutaAddon4.Text, "", false) != 0)
            {
                Ini.Archivo = MdlVariables.dirini;
                Ini.GrabaIni("ADD_ON_4", "RUTA", TxtRutaAddon4.Text);
                Ini.GrabaIni("ADD_ON_4", "DESCRIPCION", TxtDesc4.Text);
            }

            if(Operators.CompareString(TxtRutaAddon5.Text, "", false) != 0)
            {
                Ini.Archivo = MdlVariables.dirini;
                Ini.GrabaIni("ADD_ON_5", "RUTA", TxtRutaAddon5.Text);
                Ini.GrabaIni("ADD_ON_5", "DESCRIPCION", TxtDesc5.Text);
            }

            // Refreshes the shared fields so they match what was just written.
            Actualiza_Variables_Addon();
        }

        /// <summary>
        /// Asks for a folder and returns the full path of the first top-level .exe in it, or ""
        /// when the dialog is cancelled, the folder has no .exe, or that first file fails the name
        /// check.
        /// </summary>
        private string obtener_archivo()
        {
            string Ruta = "";
            FolderBrowserDialog DialogForm = new FolderBrowserDialog
            {
                Description = "Selecciona la Carpeta donde se encuentra el Add-On"
            };
            string Cadena = "";
            string Valores = "";
            if(DialogForm.ShowDialog() == DialogResult.OK) Ruta = DialogForm.SelectedPath;
            // A cancelled dialog leaves SelectedPath empty, so Ruta is reset to "" here whatever
            // happened above.
            if(Operators.CompareString(DialogForm.SelectedPath, "", false) == 0 || Information.IsDBNull(DialogForm.SelectedPath)) Ruta = ""; else
            {
                // GetFiles returns the top-level files whose names end in ".exe".
                ReadOnlyCollection<string> Archivos = My.MyProject.Computer.FileSystem.GetFiles(DialogForm.SelectedPath, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "*.exe");
                if(Archivos.Count == 0)
                {
                    MessageBox.Show("No se encontraron Archivos", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    Ruta = "";
                }
                else
                {
                    // Only the first file in the collection is checked. Other executables in the
                    // same folder are never looked at.
                    string Archivo = Archivos[0];

                    // The check runs on the full path in upper case, so a match anywhere counts.
                    // "C:\Addons\tool.exe" passes because of the folder name, and
                    // "c:\x\addon-caja.exe" passes because of the file name.
                    if(!Archivo.ToUpper().Contains("ADDON"))
                    {
                        MessageBox.Show("No existen Ningun Add-on Peldarex en el Directorio Seleccionado", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                        Ruta = "";
                    }
                    else
                    {
                        Ruta = Archivos[0];
                    }
                }
            }

            return Ruta;
        }

        private void SuperTabControlPanel6_Click(object sender, EventArgs e)
        {
        }

        #endregion eventos botones

        #region metodos privados de las cuentas

        /// <summary>
        /// Opens the chart-of-accounts lookup for the selected year and puts the chosen code into
        /// the sending TextBoxX.
        /// </summary>
        private void AyuCuentas(object sender, EventArgs e)
        {
            TextBoxX obj = (TextBoxX)sender;
            // retornoString is cleared first, so a closed or cancelled lookup leaves "" and the
            // text box keeps its text.
            MdlVariables.retornoString = "";
            // The Tag array passes the year from TxtAño and "0" as its first two entries. The
            // other three are null.
            Contabilidad.My.MyProject.Forms.ayuPlandeCuenta.Tag = new string[] { Conversions.ToString(TxtAño.Value), Conversions.ToString(0), null, null, null };
            Contabilidad.My.MyProject.Forms.ayuPlandeCuenta.ShowDialog();
            // The dialog is disposed after use. The chosen code is already in
            // MdlVariables.retornoString, so it is not lost.
            Contabilidad.My.MyProject.Forms.ayuPlandeCuenta.Dispose();
            Application.DoEvents();
            if(Operators.CompareString(MdlVariables.retornoString, "", false) != 0) obj.Text = MdlVariables.retornoString;
        }

        /// <summary>
        /// Checks an account code when its text box loses focus. A blank or whitespace-only entry
        /// is cleared and accepted. A code that exists in the current period gets a tooltip with
        /// its description. An unknown code is rejected.
        /// </summary>
        private void Cuenta_Validating(object sender, CancelEventArgs e)
        {
            TextBoxX obj = (TextBoxX)sender;
            if(Operators.CompareString(obj.Text.Trim(), "", false) == 0) obj.Text = ""; else
            {
                unacuenta.Cuenta = obj.Text;
                unacuenta.Periodo = ParametrosCon.Periodo;
                // Leer(4) looks up the code set in unacuenta.Cuenta for the period from
                // ParametrosCon.Periodo and returns whether it was found.
                if(unacuenta.Leer(4))
                {
                    SuperTooltipInfo info = new SuperTooltipInfo
                    {
                        HeaderText = unacuenta.Cuenta,
                        BodyText = unacuenta.Descripcion,
                        FooterText = ""
                    };
                    SuperTooltip1.SetSuperTooltip(obj, info);
                    // Tag keeps the last valid code for this box, so a later bad entry can be put
                    // back to it.
                    obj.Tag = obj.Text;
                }
                else
                {
                    MdlVariables.Alerta_Msgbox("Cuenta No Existe", "Alerta");
                    // On a bad code the box reverts to the last valid code, or to "" if it never
                    // held one. e.Cancel then keeps focus in the box even though its text is now
                    // the reverted value.
                    if(RuntimeHelpers.GetObjectValue(obj.Tag) == null) obj.Text = ""; else
                    {
                        obj.Text = Conversions.ToString(obj.Tag);
                    }

                    e.Cancel = true;
                }
            }
        }

        #endregion metodos privados de las cuentas

        /// <summary>
        /// Opens, or brings back, the voucher designer (tipo 1).
        /// </summary>
        private void ButtonX3_Click(object sender, EventArgs e)
        {
            abrirDiseñosContabilidad(1);
        }

        /// <summary>
        /// Sets the global Stimulsoft designer options, then shows the FrmDiseñaComprobante for the
        /// given tipo. An open one with the same tipo is shown and activated. Otherwise a new one
        /// is created.
        /// </summary>
        private void abrirDiseñosContabilidad(int tipo)
        {
            // StiOptions are static, so these settings hold for every Stimulsoft designer opened
            // afterwards in the process, not just this one.
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowFileReportNew = false;
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ProductHomePage = "www.alremex.example";
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowSelectLanguage = true;
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowHelpSupport = false;
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowTools = false;
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowHelpFaqPage = false;
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowFileReportOpen = false;
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowFileReportOpenFromGoogleDocs = false;
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowFileReportSaveAsToGoogleDocs = false;
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowFilePageSaveAs = false;
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowFileReportSaveAs = false;
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowHelpFaqPage = true;
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowHelp = false;
            Stimulsoft.Report.StiOptions.Designer.Toolbars.StandardToolbar.ShowReportNew = false;
            Stimulsoft.Report.StiOptions.Designer.DontAskSaveReport = true;
            Stimulsoft.Report.StiOptions.Designer.CodeTabVisible = false;
            Stimulsoft.Report.StiOptions.Designer.HtmlPreviewReportVisible = false;

            try
            {
                // An open form matches only when its Name equals the designer form's name and its
                // tipo equals the requested one, so designers of different tipos can be open at
                // the same time.
                foreach(Form FRM in Contabilidad.My.MyProject.Application.OpenForms)
                {
                    if(Operators.CompareString(FRM.Name, Contabilidad.My.MyProject.Forms.FrmDiseñaComprobante.Name, false) == 0)
                    {
                        if(((FrmDiseñaComprobante)FRM).tipo == tipo)
                        {
                            FRM.Show();
                            FRM.Activate();
                            return;
                        }
                    }
                }

                FrmDiseñaComprobante Dise = new FrmDiseñaComprobante();
                // Only tipos 1 to 3 set a title. Any other value opens a designer that keeps its
                // default caption.
                switch(tipo)
                {
                    case 1:
                        Dise.Text = "Diseñador de Comprobante";
                        break;
                    case 2:
                        Dise.Text = "Diseñador Balance Clasificado";
                        break;

                    case 3:
                        Dise.Text = "Diseñador Estado de Resultado";
                        break;
                }

                Dise.tipo = tipo;
                Dise.Show();
            }
            catch(Exception ex)
            {
                ProjectData.SetProjectError(ex);
                // Errors are reported with the stack trace as the message text, not ex.Message.
                MdlVariables.Alerta_Msgbox(ex.StackTrace.ToString(), "Alerta");
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Works like AyuCuentas, but when a code is chosen it also passes the box to
        /// ConsultaCuentaContable. Cancelling skips that call.
        /// </summary>
        private void Txthonctabruto_ButtonCustomClick(object sender, EventArgs e)
        {
            TextBoxX obj = (TextBoxX)sender;
            MdlVariables.retornoString = "";
            Contabilidad.My.MyProject.Forms.ayuPlandeCuenta.Tag = new string[] { Conversions.ToString(TxtAño.Value), Conversions.ToString(0), null, null, null };
            Contabilidad.My.MyProject.Forms.ayuPlandeCuenta.ShowDialog();
            Contabilidad.My.MyProject.Forms.ayuPlandeCuenta.Dispose();
            Application.DoEvents();
            if(Operators.CompareString(MdlVariables.retornoString, "", false) != 0)
            {
                obj.Text = MdlVariables.retornoString;
                ConsultaCuentaContable(obj);
            }
        }

        /// <summary>
        /// Works like abrirDiseñosContabilidad, but for FrmDiseñadorDocumentos with tipos 1 to 5.
        /// It sets the same static designer options, reuses an open window with the same name and
        /// tipo, and otherwise opens a new one with the matching title.
        /// </summary>
        private void Abrirdiseño(int tipo)
        {
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowFileReportNew = false;
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ProductHomePage = "www.alremex.example";
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowSelectLanguage = true;
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowHelpSupport = false;
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowTools = false;
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowHelpFaqPage = false;
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowFileReportOpen = false;
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowFileReportOpenFromGoogleDocs = false;
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowFileReportSaveAsToGoogleDocs = false;
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowFilePageSaveAs = false;
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowFileReportSaveAs = false;
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowHelpFaqPage = true;
            Stimulsoft.Report.StiOptions.Designer.MainMenu.ShowHelp = false;
            Stimulsoft.Report.StiOptions.Designer.Toolbars.StandardToolbar.ShowReportNew = false;
            Stimulsoft.Report.StiOptions.Designer.DontAskSaveReport = true;
            Stimulsoft.Report.StiOptions.Designer.CodeTabVisible = false;
            Stimulsoft.Report.StiOptions.Designer.HtmlPreviewReportVisible = false;
            try
            {
                // The reuse check compares both the form name and tipo, so asking again for an
                // open tipo brings that window forward instead of opening a second one.
                foreach(Form FRM in Contabilidad.My.MyProject.Application.OpenForms)
                {
                    if(Operators.CompareString(FRM.Name, Contabilidad.My.MyProject.Forms.FrmDiseñadorDocumentos.Name, false) == 0)
                    {
                        if(((FrmDiseñadorDocumentos)FRM).tipo == tipo)
                        {
                            FRM.Show();
                            FRM.Activate();
                            return;
                        }
                    }
                }

                FrmDiseñadorDocumentos Dise = new FrmDiseñadorDocumentos();
                switch(tipo)
                {
                    case 1:
                        Dise.Text = "Diseñador Estado de Resultado IFRS";
                        break;
                    case 2:
                        Dise.Text = "Diseñador Estado de Cambios en el Patrimonio";
                        break;

                    case 3:
                        Dise.Text = "Diseñador Estado de Flujo de Efectivo";
                        break;

                    case 4:
                        Dise.Text = "Diseñador Balance Clasificado";
                        break;

                    case 5:
                        Dise.Text = "Diseñador Estado de Resultado";
                        break;
                }

                Dise.tipo = tipo;
                Dise.Show();
            }
            catch(Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox(ex.StackTrace.ToString(), "Alerta");
                ProjectData.ClearProjectError();
            }
        }
    }
}
