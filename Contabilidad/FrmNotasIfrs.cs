/*
 * Works on one note at a time, keyed by the integer in TxtCodigo, which every read, save and
 * attachment uses. Leer fills the text box through ClsFormula.LeerNota and binds the grid to the
 * files whose ficha equals that code in the company's files table. Guardar writes the text to
 * ConResultadoIfrsNotas, and Agregar inserts a chosen file's bytes and then calls Leer again. A
 * grid double-click passes the row's id to Leer_Archivo, which writes the stored bytes to the temp
 * folder and opens the copy.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.IO;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Notas de los estados IFRS (ConResultadoIfrsNotas: codigo y texto, ClsFormula.LeerNota) con sus archivos adjuntos
    /// (ConArchivosNotas del catalogo de archivos de la empresa, ficha = nota). El visor abre la nota de un grupo
    /// (TxtCodigo, Tag 1) o, si tiene un solo archivo, el archivo (Leer_Archivo).
    /// </summary>
    public partial class FrmNotasIfrs : DevComponents.DotNetBar.Office2007Form
    {
        /// <summary>
        /// Load is hooked before InitializeComponent, so a caller that sets TxtCodigo.Value before
        /// showing the form gets that note loaded on Load.
        /// </summary>
        public FrmNotasIfrs()
        {
            Load += FrmNotasIfrs_Load;
            InitializeComponent();
        }

        private string TablaArchivos()
        {
            // The table sits in a database named from the company, e.g. a bdempresa of "EMP" gives
            // EMP_ARCHIVOS.dbo.ConArchivosNotas.
            return MdlVariables.bdempresa + "_ARCHIVOS.dbo.ConArchivosNotas";
        }

        private void FrmNotasIfrs_Load(object sender, EventArgs e)
        {
            // A zero or negative code skips the read, which leaves the text box and the grid
            // empty.
            if (TxtCodigo.Value > 0)
                Leer();
        }

        private void TxtCodigo_Leave(object sender, EventArgs e)
        {
            // Runs on every leave, even when the code is unchanged or zero; a code with no note
            // clears the text and shows an empty list.
            Leer();
        }

        /// <summary>El texto de la nota y la lista de sus archivos.</summary>
        public void Leer()
        {
            var nota = new ClsFormula();
            nota.codigo = TxtCodigo.Value;
            // When LeerNota returns false, the box is cleared so the previous note's text does not
            // stay on screen.
            TxtDescripcion.Text = nota.LeerNota() ? nota.Descripcion : "";
            Text = "Nota " + TxtCodigo.Value.ToString();
            var tabla = new DataTable();
            using (var cnn = new SqlConnection(MdlVariables.StrCon))
            {
                // The id column must stay in this select, because the double-click handler reads
                // it to fetch the file.
                var da = new SqlDataAdapter("SELECT id, nombre_archivo, glosa, fecha_creacion FROM " + TablaArchivos() + " WHERE ficha = @ficha ORDER BY id", cnn);
                da.SelectCommand.Parameters.AddWithValue("@ficha", TxtCodigo.Value);
                da.Fill(tabla);
            }

            DgvArchivos.DataSource = tabla;
        }

        private void BtnGuardar_Click(object sender, EventArgs e)
        {
            if (TxtCodigo.Value <= 0)
            {
                MdlVariables.Alerta_Msgbox("Debe ingresar el codigo de la nota", "Alerta");
                return;
            }

            // A single batch: the existence check picks an update of the text or an insert, so
            // saving the same code again changes the existing row rather than adding one; a new
            // row gets idConcepto equal to codigo.
            string consulta = "IF EXISTS(SELECT 1 FROM ConResultadoIfrsNotas WHERE codigo = @codigo)";
            consulta += " UPDATE ConResultadoIfrsNotas SET descripcion = @descripcion WHERE codigo = @codigo";
            consulta += " ELSE INSERT INTO ConResultadoIfrsNotas (codigo, descripcion, idConcepto) VALUES (@codigo, @descripcion, @codigo)";
            using (var cnn = new SqlConnection(MdlVariables.StrCon))
            {
                cnn.Open();
                var cmd = new SqlCommand(consulta, cnn);
                cmd.Parameters.AddWithValue("@codigo", TxtCodigo.Value);
                cmd.Parameters.AddWithValue("@descripcion", TxtDescripcion.Text);
                cmd.ExecuteNonQuery();
            }

            MdlVariables.Info_Msgbox("Nota guardada", "Información");
        }

        /// <summary>Adjunta un archivo a la nota.</summary>
        public void Agregar_Archivo(string ruta)
        {
            // The whole file is read into memory first, so a missing or unreadable path throws
            // before anything is inserted.
            byte[] archivo = File.ReadAllBytes(ruta);
            string consulta = "INSERT INTO " + TablaArchivos() + " (ficha, nombre_archivo, tipo_archivo, fecha_creacion, size, archivo, loging, fecing)";
            consulta += " VALUES (@ficha, @nombre, @tipo, @fecha, @size, @archivo, @login, GETDATE())";
            using (var cnn = new SqlConnection(MdlVariables.StrCon))
            {
                cnn.Open();
                var cmd = new SqlCommand(consulta, cnn);
                cmd.Parameters.AddWithValue("@ficha", TxtCodigo.Value);
                cmd.Parameters.AddWithValue("@nombre", Path.GetFileName(ruta));
                // Both values come from the path, e.g. "docs/b.pdf" gives nombre "b.pdf" and tipo
                // ".pdf", with the dot.
                cmd.Parameters.AddWithValue("@tipo", Path.GetExtension(ruta));
                cmd.Parameters.AddWithValue("@fecha", File.GetLastWriteTime(ruta));
                cmd.Parameters.AddWithValue("@size", archivo.Length);
                // A size of -1 sends the bytes as varbinary(max), so large files are not cut to a
                // fixed length.
                cmd.Parameters.Add("@archivo", SqlDbType.VarBinary, -1).Value = archivo;
                cmd.Parameters.AddWithValue("@login", MdlVariables.login_id);
                cmd.ExecuteNonQuery();
            }
        }

        private void BtnAgregar_Click(object sender, EventArgs e)
        {
            if (TxtCodigo.Value <= 0)
            {
                MdlVariables.Alerta_Msgbox("Debe ingresar el codigo de la nota", "Alerta");
                return;
            }

            var dialogo = new OpenFileDialog();
            if (dialogo.ShowDialog() == DialogResult.OK)
            {
                Agregar_Archivo(dialogo.FileName);
                // Reloads so the new file shows up in the grid.
                Leer();
            }
        }

        /// <summary>
        /// Deja el archivo idArchivo en la carpeta temporal con su nombre y devuelve la ruta; con ver o editar lo abre con
        /// el programa que el sistema asocia a su tipo.
        /// </summary>
        public string Leer_Archivo(bool ver, bool editar, int idArchivo)
        {
            string ruta = "";
            using (var cnn = new SqlConnection(MdlVariables.StrCon))
            {
                cnn.Open();
                var cmd = new SqlCommand("SELECT nombre_archivo, archivo FROM " + TablaArchivos() + " WHERE id = @id", cnn);
                cmd.Parameters.AddWithValue("@id", idArchivo);
                var dr = cmd.ExecuteReader();
                if (dr.Read())
                {
                    // The copy uses the stored name, so two files with the same name overwrite the
                    // same temp copy.
                    ruta = Path.Combine(Path.GetTempPath(), Conversions.ToString(dr["nombre_archivo"]));
                    File.WriteAllBytes(ruta, (byte[])dr["archivo"]);
                }

                dr.Close();
            }

            // An empty path means no row had that id.
            if (ruta == "")
                MdlVariables.Alerta_Msgbox("No existe el archivo", "Alerta");
            else if (ver || editar)
                System.Diagnostics.Process.Start("xdg-open", "\"" + ruta + "\"");
            return ruta;
        }

        private void DgvArchivos_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            // Double-clicks on the header give a RowIndex of -1 and are ignored.
            if (e.RowIndex >= 0)
                Leer_Archivo(true, false, Conversions.ToInteger(DgvArchivos.Rows[e.RowIndex].Cells["id"].Value));
        }
    }
}
