/*
 * Shows a lookup grid of everything that has settled one document of one customer, and hands the
 * chosen row back to the caller. The caller sets rut, tipdoc and numdoc before the form is shown.
 * FILTRAR merges three sources with UNION ALL into one row shape: FinPago payments with their
 * detail rows, cheques linked through FinCancelaciones, and credit notes from cyvEncabezado.
 * Typing a printable key in the grid opens a search box that filters on the column the cursor was
 * in. Enter or double-click returns the row: credit notes through esNotaCredito and datosNC,
 * cheques through a named-pipe request, and other payments through MdlVariables fields; then the
 * form closes.
 */
namespace Contabilidad
{
    using DevComponents.DotNetBar;
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Data;
    using System.Data.SqlClient;
    using System.Diagnostics;
    using System.Drawing;
    using System.Windows.Forms;

    [DesignerGenerated()]
    public class AyuPagosFin : Office2007Form
    {
        private System.ComponentModel.IContainer components;
        internal Bar Bar2;
        internal LabelItem LabelItem2;
        internal LabelItem lblnombrefantasia;
        internal DataGridView dgvAyuda;
        internal Panel Pn_Buscar;
        internal ButtonX ButtonX5;
        internal TextBox txtBuscar;
        /// <summary>
        /// Grid column index, kept as text, captured when a key opens the search box; FILTRAR
        /// matches it against "0", "1", "2", "3" and "5" to pick the filter clause.
        /// </summary>
        private string colum;
        /// <summary>
        /// Column index of the current cell. It is refreshed only when the grid has rows, so with
        /// an empty grid the last value (initially 0) is reused.
        /// </summary>
        private int Col;
        public string id_cuenta;
        private int tipo;
        /// <summary>
        /// numdoc, tipdoc and rut are inputs that FILTRAR splices into every branch of the query;
        /// they must be set before the form loads, because Load runs FILTRAR.
        /// </summary>
        public int numdoc;
        public int tipdoc;
        public int rut;
        /// <summary>
        /// Output for credit-note rows: when true, datosNC holds the note's key and the
        /// MdlVariables payment fields were not written.
        /// </summary>
        public bool esNotaCredito;
        public string[] datosNC;

        /// <summary>
        /// Load is wired before InitializeComponent; it fires only when the form is shown, so the
        /// query runs after the caller has set rut, tipdoc and numdoc.
        /// </summary>
        public AyuPagosFin()
        {
            this.Load += new EventHandler(this.AyuPagosFin_Load);

            // This call is required by the designer.
            InitializeComponent();
        }

        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                // Only designer components are disposed here; the finally ensures the base form is
                // disposed even if that throws.
                if (disposing && this.components is object)
                    this.components.Dispose();
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.Bar2 = new Bar();
            this.LabelItem2 = new LabelItem();
            this.lblnombrefantasia = new LabelItem();
            this.dgvAyuda = new DataGridView();
            this.dgvAyuda.KeyPress += new KeyPressEventHandler(this.dgvAyuda_KeyPress);
            this.dgvAyuda.CellDoubleClick += new DataGridViewCellEventHandler(this.dgvAyuda_CellDoubleClick);
            this.dgvAyuda.KeyDown += new KeyEventHandler(this.dgvAyuda_KeyDown);
            this.Pn_Buscar = new Panel();
            this.ButtonX5 = new ButtonX();
            this.ButtonX5.Click += new EventHandler(this.ButtonX5_Click);
            this.txtBuscar = new TextBox();
            this.txtBuscar.KeyPress += new KeyPressEventHandler(this.txtBuscar_KeyPress);
            ((System.ComponentModel.ISupportInitialize)this.Bar2).BeginInit();
            ((System.ComponentModel.ISupportInitialize)this.dgvAyuda).BeginInit();
            this.Pn_Buscar.SuspendLayout();
            this.SuspendLayout();
            // 
            // Bar2
            // 
            this.Bar2.AntiAlias = true;
            this.Bar2.CanAutoHide = false;
            this.Bar2.CanCustomize = false;
            this.Bar2.Dock = DockStyle.Bottom;
            this.Bar2.FadeEffect = true;
            this.Bar2.Font = new Font("Segoe UI", 9.0f);
            this.Bar2.Items.AddRange(new BaseItem[] { this.LabelItem2, this.lblnombrefantasia });
            this.Bar2.Location = new Point(0, 134);
            this.Bar2.Name = "Bar2";
            this.Bar2.PaddingBottom = 0;
            this.Bar2.PaddingLeft = 0;
            this.Bar2.PaddingRight = 0;
            this.Bar2.PaddingTop = 0;
            this.Bar2.Size = new Size(961, 17);
            this.Bar2.Stretch = true;
            this.Bar2.Style = eDotNetBarStyle.StyleManagerControlled;
            this.Bar2.TabIndex = 139;
            this.Bar2.TabStop = false;
            this.Bar2.Text = "Bar2";
            // 
            // LabelItem2
            // 
            this.LabelItem2.Name = "LabelItem2";
            this.LabelItem2.Text = "    ";
            // 
            // lblnombrefantasia
            // 
            this.lblnombrefantasia.ItemAlignment = eItemAlignment.Far;
            this.lblnombrefantasia.Name = "lblnombrefantasia";
            this.lblnombrefantasia.Text = "LabelItem2";
            // 
            // dgvAyuda
            // 
            this.dgvAyuda.AllowUserToAddRows = false;
            this.dgvAyuda.AllowUserToDeleteRows = false;
            this.dgvAyuda.AllowUserToOrderColumns = true;
            this.dgvAyuda.AllowUserToResizeRows = false;
            this.dgvAyuda.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvAyuda.Dock = DockStyle.Fill;
            this.dgvAyuda.Location = new Point(0, 0);
            this.dgvAyuda.MultiSelect = false;
            this.dgvAyuda.Name = "dgvAyuda";
            this.dgvAyuda.ReadOnly = true;
            this.dgvAyuda.RowHeadersVisible = false;
            this.dgvAyuda.ScrollBars = ScrollBars.Vertical;
            this.dgvAyuda.SelectionMode = DataGridViewSelectionMode.CellSelect;
            this.dgvAyuda.ShowEditingIcon = false;
            this.dgvAyuda.Size = new Size(961, 134);
            this.dgvAyuda.TabIndex = 140;
            // 
            // Pn_Buscar
            // 
            this.Pn_Buscar.BorderStyle = BorderStyle.Fixed3D;
            this.Pn_Buscar.Controls.Add(this.ButtonX5);
            this.Pn_Buscar.Controls.Add(this.txtBuscar);
            this.Pn_Buscar.Location = new Point(122, 35);
            this.Pn_Buscar.Name = "Pn_Buscar";
            this.Pn_Buscar.Size = new Size(245, 40);
            this.Pn_Buscar.TabIndex = 141;
            this.Pn_Buscar.Visible = false;
            // 
            // ButtonX5
            // 
            this.ButtonX5.AccessibleRole = AccessibleRole.PushButton;
            this.ButtonX5.BackColor = Color.Transparent;
            this.ButtonX5.ColorTable = eButtonColor.OrangeWithBackground;
            this.ButtonX5.Cursor = Cursors.Hand;
            this.ButtonX5.Image = My.Resources.Resources._Error;
            this.ButtonX5.ImageFixedSize = new Size(24, 22);
            this.ButtonX5.ImagePosition = eImagePosition.Right;
            this.ButtonX5.Location = new Point(213, 8);
            this.ButtonX5.Name = "ButtonX5";
            this.ButtonX5.Size = new Size(23, 20);
            this.ButtonX5.Style = eDotNetBarStyle.StyleManagerControlled;
            this.ButtonX5.TabIndex = 7;
            // 
            // txtBuscar
            // 
            this.txtBuscar.CharacterCasing = CharacterCasing.Upper;
            this.txtBuscar.Location = new Point(7, 8);
            this.txtBuscar.Name = "txtBuscar";
            this.txtBuscar.Size = new Size(200, 20);
            this.txtBuscar.TabIndex = 0;
            // 
            // AyuPagosFin
            // 
            this.AutoScaleDimensions = new SizeF(6.0f, 13.0f);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new Size(961, 151);
            this.Controls.Add(this.Pn_Buscar);
            this.Controls.Add(this.dgvAyuda);
            this.Controls.Add(this.Bar2);
            this.DoubleBuffered = true;
            this.EnableGlass = false;
            this.FlattenMDIBorder = false;
            this.MaximizeBox = false;
            this.MinimumSize = new Size(665, 190);
            this.Name = "AyuPagosFin";
            this.ShowIcon = false;
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Text = "Pagos";
            ((System.ComponentModel.ISupportInitialize)this.Bar2).EndInit();
            ((System.ComponentModel.ISupportInitialize)this.dgvAyuda).EndInit();
            this.Pn_Buscar.ResumeLayout(false);
            this.Pn_Buscar.PerformLayout();
            this.ResumeLayout(false);
        }

        /// <summary>
        /// Resets all outputs and shared return strings, then queries and focuses the grid so keys
        /// go straight to the search and selection handlers.
        /// </summary>
        private void AyuPagosFin_Load(object sender, EventArgs e)
        {
            // The company name comes from the main menu's loaded record and is wrapped in <b> tags
            // for the bar label's text markup; that record's nombrefantasia must be non-null, or
            // ToUpper throws before the grid loads.
            lblnombrefantasia.Text = "<b>" + My.MyProject.Forms.FrmMenuPrincipal.unRegistro.nombrefantasia.ToUpper() + "</b>";
            Tag = null;
            tipo = MdlVariables.tipoPagoFin;
            MdlVariables.retornoString = "";
            txtBuscar.Clear();

            // Inicializar propiedades de NC
            esNotaCredito = false;
            // Reset on every load so a credit note chosen in an earlier showing of the same
            // instance is not returned again.
            datosNC = null;

            FILTRAR();
            dgvAyuda.Focus();
            // Both shared return strings end up empty once the dialog is ready, whatever FILTRAR
            // did.
            MdlVariables.retornoString = "";
            MdlVariables.retornoString2 = "";
        }

        /// <summary>
        /// Rebuilds the grid from the database. Each UNION ALL branch must return the same 19
        /// columns in the same order and with compatible types; the union is wrapped as derived
        /// table pagos so the outer filter and ORDER BY can use the shared aliases.
        /// </summary>
        public void FILTRAR()
        {
            // Unbinding first means that if the query throws, the grid is left empty rather than
            // showing the previous result.
            dgvAyuda.DataSource = null;
            var cx = new ClsConexion();
            SqlConnection cnn = new SqlConnection(MdlVariables.StrCon);
            string Sql = "";
            try
            {
                cnn.Open();

                Sql = "SELECT * FROM ( ";

                Sql += " SELECT ";
                Sql += "   FinPago.IDPAGO, ";
                Sql += "   FinPago.RUT, ";
                Sql += "   conCtacte.nomcte, ";
                Sql += "   FinPago.TOTPAGO, ";
                Sql += "   convert(date, FinPago.FECHA) as fecha, ";
                Sql += "   FinPago.GLOSA, ";
                // FinPago.Tipo 1 and 2 get labels; any other value gives a NULL label, while
                // codtipo still carries the raw code that the selection handlers test.
                Sql += "   CASE FinPago.Tipo ";
                Sql += "        WHEN 1 THEN 'PAGOS BANCARIOS' ";
                Sql += "        WHEN 2 THEN 'EFECTIVO' ";
                Sql += "   END as tipo, ";
                Sql += "   FinPago.Tipo as codtipo, ";
                Sql += "   FinPago.IDBANCO, ";
                // ISNULL guards only the account number; when no bank row matches, nomban is NULL
                // and the whole label comes out NULL.
                Sql += "   cobMisBancos.nomban + ' - ' + ISNULL(cobMisBancos.ctacorriente, '') AS nomBanco, ";
                Sql += "   FinPago.CONCEPTO, ";
                Sql += "   finConceptos.descripcion AS nomConcepto, ";
                Sql += "   FinPagoDetalle.NUMDOCTO, ";
                // Placeholder columns keep this branch aligned with the cheque and credit-note
                // branches, which fill numCheque and the NC key columns.
                Sql += "   '' AS numCheque, ";
                Sql += "   0 AS mesNC, 0 AS periodoNC, 0 AS tipoIngresoNC, 0 AS tipoDocumentoNC, 0 AS correlativoNC ";

                Sql += " FROM FinPago ";
                Sql += "   INNER JOIN FinPagoDetalle ON FinPago.IDPAGO = FinPagoDetalle.IDPAGO ";
                Sql += "   INNER JOIN conCtacte ON FinPago.rut = conCtacte.rutcte ";
                Sql += "   LEFT JOIN cobMisBancos ON FinPago.IDBANCO = cobMisBancos.id_MisBancos ";
                // The concept type test sits in the join condition, not in WHERE, so a payment
                // without a matching concept still appears, with a NULL concept name.
                Sql += "   LEFT JOIN finConceptos ON FinPago.CONCEPTO = finConceptos.codigo AND finConceptos.tipo = 2 ";

                // rut, tipdoc and numdoc are ints, so the spliced text is only digits and an
                // optional minus sign.
                Sql += " WHERE FinPago.RUT = " + Conversions.ToString(rut);
                Sql += "   AND FinPagoDetalle.TIPODOCTO = " + Conversions.ToString(tipdoc);
                Sql += "   AND FinPagoDetalle.NUMDOCTO = " + Conversions.ToString(numdoc);

                // Every non-constant selected column is grouped, which collapses duplicates from
                // the detail join; for example, payment 10 with two FinPagoDetalle lines for the
                // same document becomes one row.
                Sql += " GROUP BY FinPago.IDPAGO, FinPago.RUT, conCtacte.nomcte, FinPago.TOTPAGO, ";
                Sql += "          FinPago.FECHA, FinPago.GLOSA, FinPago.Tipo, FinPago.IDBANCO, ";
                Sql += "          cobMisBancos.nomban, cobMisBancos.ctacorriente, FinPago.CONCEPTO, finConceptos.descripcion, FinPagoDetalle.NUMDOCTO ";

                Sql += " UNION ALL ";

                Sql += " SELECT ";
                // The cheque id occupies the IDPAGO column; the selection handlers read it back
                // from there as the id to send to Finanzas.
                Sql += "   FinCheques.id_cheque AS IDPAGO, ";
                Sql += "   FinCheques.rut AS RUT, ";
                Sql += "   conCtacte.nomcte, ";
                Sql += "   FinCheques.monto AS TOTPAGO, ";
                Sql += "   convert(date, FinCheques.fecha_cheque) as fecha, ";
                Sql += "   ISNULL(FinCheques.glosa, '') AS GLOSA, ";
                Sql += "   'CHEQUES' as tipo, ";
                Sql += "   3 as codtipo, ";
                Sql += "   FinCheques.id_misbancos AS IDBANCO, ";
                Sql += "   cobMisBancos.nomban + ' - ' + ISNULL(cobMisBancos.ctacorriente, '') AS nomBanco, ";
                Sql += "   ISNULL(FinCheques.concepto_pago, 0) AS CONCEPTO, ";
                Sql += "   ISNULL(finConceptos.descripcion, '') AS nomConcepto, ";
                Sql += "   FinCancelaciones.Num_Documento AS NUMDOCTO, ";
                // Converted to text so the column type matches the '' placeholders in the other
                // two branches.
                Sql += "   CONVERT(varchar(20), FinCheques.Num_Cheque) AS numCheque, ";
                Sql += "   0 AS mesNC, 0 AS periodoNC, 0 AS tipoIngresoNC, 0 AS tipoDocumentoNC, 0 AS correlativoNC ";

                Sql += " FROM FinCheques ";
                Sql += "   INNER JOIN FinCancelaciones ON FinCheques.id_cheque = FinCancelaciones.id_cheque ";
                Sql += "   INNER JOIN conCtacte ON FinCheques.rut = conCtacte.rutcte ";
                Sql += "   LEFT JOIN cobMisBancos ON FinCheques.id_misbancos = cobMisBancos.id_MisBancos ";
                Sql += "   LEFT JOIN finConceptos ON FinCheques.concepto_pago = finConceptos.codigo AND finConceptos.tipo = 2 ";

                Sql += " WHERE FinCheques.rut = " + Conversions.ToString(rut);
                Sql += "   AND FinCancelaciones.Tipo_Documento = " + Conversions.ToString(tipdoc);
                Sql += "   AND FinCancelaciones.Num_Documento = " + Conversions.ToString(numdoc);

                Sql += " UNION ALL ";

                // Notas de Crédito
                Sql += " SELECT ";
                // Credit notes have no payment id. SQL Server sorts NULLs first in ascending
                // order, so these rows come first, and an Id Pago search never matches them.
                Sql += "   NULL AS IDPAGO, ";
                Sql += "   cyvEncabezado.rut AS RUT, ";
                Sql += "   conCtacte.nomcte, ";
                Sql += "   cyvEncabezado.monto_total AS TOTPAGO, ";
                Sql += "   convert(date, cyvEncabezado.fecha_ing) as fecha, ";
                Sql += "   ISNULL(cyvEncabezado.glosa, '') AS GLOSA, ";
                Sql += "   'NOTA DE CRÉDITO' as tipo, ";
                Sql += "   4 as codtipo, ";
                Sql += "   0 AS IDBANCO, ";
                Sql += "   '' AS nomBanco, ";
                Sql += "   0 AS CONCEPTO, ";
                Sql += "   '' AS nomConcepto, ";
                Sql += "   cyvEncabezado.num_documento AS NUMDOCTO, ";
                Sql += "   '' AS numCheque, ";
                // These five values are the credit note's key; ExtraerDatosNC copies them into
                // datosNC together with NUMDOCTO and RUT.
                Sql += "   cyvEncabezado.mes AS mesNC, cyvEncabezado.periodo AS periodoNC, cyvEncabezado.tipo_ingreso AS tipoIngresoNC, cyvEncabezado.tipo_documento AS tipoDocumentoNC, cyvEncabezado.correlativo AS correlativoNC ";

                Sql += " FROM cyvEncabezado ";
                Sql += "   INNER JOIN conCtacte ON cyvEncabezado.rut = conCtacte.rutcte ";
                Sql += " WHERE cyvEncabezado.tipo_documento IN (60, 61) ";
                Sql += "   AND cyvEncabezado.rut = " + Conversions.ToString(rut);
                // A credit note belongs to this document through its reference fields: doc_ref
                // must equal tipdoc and num_doc_ref must equal numdoc.
                Sql += "   AND cyvEncabezado.doc_ref = " + Conversions.ToString(tipdoc);
                Sql += "   AND cyvEncabezado.num_doc_ref = " + Conversions.ToString(numdoc);

                Sql += " ) AS pagos ";

                // FILTRO
                Sql += " WHERE 1 = 1 ";
                // The filter is added only when the trimmed search text is non-empty; the
                // comparison is binary because of the false argument.
                if (Operators.CompareString(Strings.Trim(txtBuscar.Text), "", false) != 0)
                {
                    // colum is the current cell's ColumnIndex, which follows the DataTable column
                    // order (0 IDPAGO, 1 RUT, 2 nomcte, 3 TOTPAGO, 5 GLOSA) regardless of
                    // DisplayIndex. Any other index, or a null colum, adds no clause and every row
                    // returns. Example: cursor on Nombre, type "JU", Enter gives nomcte LIKE
                    // '%JU%'.
                    switch (colum ?? "")
                    {
                        case var @case when @case == Conversions.ToString(0):
                            {
                                Sql = Sql + " AND IDPAGO = @buscar";
                                break;
                            }

                        case var case1 when case1 == Conversions.ToString(1):
                            {
                                Sql = Sql + " AND RUT = @buscar";
                                break;
                            }

                        case var case2 when case2 == Conversions.ToString(2):
                            {
                                // The wildcards are concatenated in SQL, so the typed text still
                                // travels only as the @buscar parameter.
                                Sql = Sql + " AND nomcte LIKE '%' + @buscar + '%'";
                                break;
                            }

                        case var case3 when case3 == Conversions.ToString(3):
                            {
                                // @buscar is a string parameter compared with a numeric column, so
                                // SQL Server converts the text; text that is not a number makes
                                // the query fail, and the catch shows the message.
                                Sql = Sql + " AND TOTPAGO = @buscar";
                                break;
                            }

                        case var case4 when case4 == Conversions.ToString(5):
                            {
                                Sql = Sql + " AND GLOSA LIKE '%' + @buscar + '%'";
                                break;
                            }
                    }
                }
                Sql = Sql + " ORDER BY IDPAGO ASC";

                SqlDataAdapter mydatasetCuentas0 = new SqlDataAdapter(Sql, cnn);
                // The parameter is always added; when no clause uses @buscar it is simply ignored.
                mydatasetCuentas0.SelectCommand.Parameters.AddWithValue("@buscar", Strings.Trim(txtBuscar.Text));
                DataSet ds = new DataSet();
                mydatasetCuentas0.Fill(ds);
                dgvAyuda.DataSource = ds.Tables[0];
                FormatGrid();
                Pn_Buscar.Visible = false;
                dgvAyuda.Focus();
                cnn.Close();
            }
            catch (Exception ex)
            {
                // Any failure (connection, SQL or conversion) is shown in a message box and leaves
                // the grid empty.
                Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly);
            }
        }

        /// <summary>
        /// Applies the grid's look, then hides every column and re-shows a chosen set in a fixed
        /// order, so new query columns stay hidden until they are listed here.
        /// </summary>
        private void FormatGrid()
        {
            {
                var withBlock = dgvAyuda;
                withBlock.AllowUserToAddRows = false;
                withBlock.AllowUserToDeleteRows = false;
                withBlock.AllowUserToOrderColumns = true;
                withBlock.AllowUserToResizeRows = false;
                withBlock.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige;
                withBlock.BackColor = Color.White;
                withBlock.BackgroundColor = Color.Lavender;
                withBlock.BorderStyle = BorderStyle.None;
                withBlock.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
                withBlock.DisplayedRowCount(true);
                withBlock.Dock = DockStyle.Fill;
                withBlock.Font = new Font("Tahoma", 8.0f);
                withBlock.MultiSelect = false;
                withBlock.ReadOnly = true;
                withBlock.RowHeadersVisible = false;
                withBlock.RowsDefaultCellStyle.BackColor = Color.LightSteelBlue;
                withBlock.SelectionMode = DataGridViewSelectionMode.CellSelect;
                withBlock.ShowEditingIcon = false;
                withBlock.ScrollBars = ScrollBars.Both;
            }

            // Hiding everything first keeps the five NC key columns and codtipo, IDBANCO and
            // CONCEPTO out of view while their values stay readable from the cells.
            foreach (DataGridViewColumn columna in dgvAyuda.Columns)
                columna.Visible = false;

            {
                // Each name here must match an alias from FILTRAR; DisplayIndex 0 to 13 sets the
                // visible order independently of the DataTable order used by the search.
                var withBlock1 = dgvAyuda.Columns["IDPAGO"];
                withBlock1.HeaderText = "Id Pago";
                withBlock1.Visible = false;
                withBlock1.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                withBlock1.DisplayIndex = 13;
            }

            {
                var withBlock2 = dgvAyuda.Columns["rut"];
                withBlock2.HeaderText = "RUT";
                withBlock2.Visible = true;
                withBlock2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                // Group separators follow the current culture; for example, 12345678 shows as
                // 12,345,678 under en-US.
                withBlock2.DefaultCellStyle.Format = "###,###,##0";
                withBlock2.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                withBlock2.DisplayIndex = 0;
            }

            {
                var withBlock3 = dgvAyuda.Columns["nomcte"];
                withBlock3.MinimumWidth = 80;
                withBlock3.HeaderText = "Nombre";
                withBlock3.Visible = true;
                withBlock3.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                withBlock3.DisplayIndex = 1;
            }

            {
                var withBlock4 = dgvAyuda.Columns["TOTPAGO"];
                withBlock4.HeaderText = "Monto";
                withBlock4.Visible = true;
                withBlock4.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                withBlock4.DefaultCellStyle.Format = "###,###,###,##0";
                withBlock4.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                withBlock4.DisplayIndex = 2;
            }

            {
                var withBlock5 = dgvAyuda.Columns["fecha"];
                withBlock5.HeaderText = "Fecha Pago";
                withBlock5.Visible = true;
                // "d" is the culture's short date pattern, so the time part that convert(date,
                // ...) already removed is not shown.
                withBlock5.DefaultCellStyle.Format = "d";
                withBlock5.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
                withBlock5.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                withBlock5.DisplayIndex = 3;
            }

            {
                var withBlock6 = dgvAyuda.Columns["GLOSA"];
                withBlock6.HeaderText = "Glosa";
                withBlock6.Visible = true;
                withBlock6.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                withBlock6.DisplayIndex = 4;
            }

            {
                var withBlock7 = dgvAyuda.Columns["Tipo"];
                withBlock7.HeaderText = "Tipo Pago";
                withBlock7.Visible = true;
                withBlock7.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                withBlock7.DisplayIndex = 5;
            }

            {
                var withBlock8 = dgvAyuda.Columns["codtipo"];
                withBlock8.Width = 30;
                withBlock8.HeaderText = "codtipo";
                withBlock8.Visible = false;
                withBlock8.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet;
                withBlock8.DisplayIndex = 6;
            }

            {
                var withBlock9 = dgvAyuda.Columns["IDBANCO"];
                withBlock9.Width = 30;
                withBlock9.HeaderText = "idbanco";
                withBlock9.Visible = false;
                withBlock9.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet;
                withBlock9.DisplayIndex = 7;
            }

            {
                var withBlock10 = dgvAyuda.Columns["CONCEPTO"];
                withBlock10.Width = 30;
                withBlock10.HeaderText = "concepto";
                withBlock10.Visible = false;
                withBlock10.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet;
                withBlock10.DisplayIndex = 8;
            }

            {
                var withBlock11 = dgvAyuda.Columns["NUMDOCTO"];
                withBlock11.HeaderText = "N° Documento";
                withBlock11.Visible = true;
                withBlock11.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                // Plain integer format, so document numbers show without group separators.
                withBlock11.DefaultCellStyle.Format = "0";
                withBlock11.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                withBlock11.DisplayIndex = 9;
            }

            {
                var withBlock12 = dgvAyuda.Columns["nomBanco"];
                withBlock12.HeaderText = "Banco";
                withBlock12.Visible = true;
                withBlock12.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                withBlock12.DisplayIndex = 10;
            }

            {
                var withBlock13 = dgvAyuda.Columns["nomConcepto"];
                withBlock13.HeaderText = "Concepto";
                withBlock13.Visible = true;
                withBlock13.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                withBlock13.DisplayIndex = 11;
            }

            {
                var withBlock14 = dgvAyuda.Columns["numCheque"];
                withBlock14.HeaderText = "N° Cheque";
                withBlock14.Visible = true;
                withBlock14.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                withBlock14.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                withBlock14.DisplayIndex = 12;
            }
        }

        /// <summary>
        /// A printable ASCII key (codes 32 to 126) opens the search panel, seeds it with that
        /// character and records which column to search. Control keys such as Enter and Escape fall
        /// outside the range and go to KeyDown.
        /// </summary>
        private void dgvAyuda_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (dgvAyuda.RowCount > 0)
            {
                DataGridViewRow row = dgvAyuda.CurrentRow;
                Col = dgvAyuda.CurrentCell.ColumnIndex;
                char tecla = e.KeyChar;
                if (tecla >= (char)32 && tecla <= (char)126)
                {
                    colum = Conversions.ToString(Col);
                    Pn_Buscar.Visible = true;
                    txtBuscar.Text = Conversions.ToString(e.KeyChar);
                    txtBuscar.Focus();
                    // The caret goes after the seeded character, so the next keystroke appends to
                    // it.
                    txtBuscar.SelectionStart = 1;
                }
            }
            else
            {
                // With no rows, CurrentCell may be null, so this branch does not read the column
                // and reuses the last Col.
                DataGridViewRow row = dgvAyuda.CurrentRow;
                char tecla = e.KeyChar;
                if (tecla >= (char)32 && tecla <= (char)126)
                {
                    colum = Conversions.ToString(Col);
                    Pn_Buscar.Visible = true;
                    txtBuscar.Text = Conversions.ToString(e.KeyChar);
                    txtBuscar.Focus();
                    txtBuscar.SelectionStart = 1;
                }
            }
        }

        /// <summary>
        /// Double-click returns the current row; the row comes from CurrentRow, not from e, so a
        /// click on a header also acts on the current row.
        /// </summary>
        private void dgvAyuda_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            if (dgvAyuda.RowCount > 0)
            {
                DataGridViewRow row = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
                // Credit note: only esNotaCredito and datosNC are set; the caller has to check
                // esNotaCredito to know the MdlVariables payment fields were not written.
                if (Conversions.ToInteger(row.Cells["codtipo"].Value) == 4) // NOTA DE CRÉDITO
                {
                    esNotaCredito = true;
                    datosNC = ExtraerDatosNC(row);
                    Close();
                    return;
                }
                else if (Conversions.ToInteger(row.Cells["codtipo"].Value) == 3) // CHEQUES
                {
                    // Cheque: the IDPAGO cell holds id_cheque. The form closes whether or not
                    // Finanzas answered, because AbrirChequeEnFinanzas handles its own errors.
                    AbrirChequeEnFinanzas(Conversions.ToLong(row.Cells["IDPAGO"].Value));
                    Close();
                    return;
                }
                // Any other codtipo is a FinPago row; these shared variables are what the caller
                // reads after the dialog closes.
                MdlVariables.idPagoFin = Conversions.ToInteger(row.Cells["IDPAGO"].Value);
                MdlVariables.fechaPagoFin = Conversions.ToDate(row.Cells["fecha"].Value);
                MdlVariables.montoPagoFin = Conversions.ToDecimal(row.Cells["TOTPAGO"].Value);
                MdlVariables.glosaPagoFin = Conversions.ToString(row.Cells["GLOSA"].Value);
                MdlVariables.tipoPagoFin2 = Conversions.ToInteger(row.Cells["codtipo"].Value);
                MdlVariables.idBancoFin = Conversions.ToInteger(row.Cells["IDBANCO"].Value);
                MdlVariables.idConceptoFin = Conversions.ToInteger(row.Cells["CONCEPTO"].Value);
                Close();
            }
        }

        /// <summary>
        /// Enter in the search box re-queries with the typed text.
        /// </summary>
        private void txtBuscar_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == Conversions.ToChar(Constants.vbCr))
            {
                FILTRAR();
                // FILTRAR hides the panel only on success, so this line also hides it when the
                // query fails.
                Pn_Buscar.Visible = false;
            }
        }

        /// <summary>
        /// These keys are handled only when the grid has rows, so with an empty grid Escape does
        /// not close the form here.
        /// </summary>
        private void dgvAyuda_KeyDown(object sender, KeyEventArgs e)
        {
            if (dgvAyuda.RowCount > 0)
            {
                // Enter confirms the current row; Escape closes without confirming it.
                if (e.KeyCode == Keys.Return)
                {
                    DataGridViewRow row = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
                    // Same three-way dispatch on codtipo as the double-click handler; a change to
                    // one should be mirrored in the other.
                    if (Conversions.ToInteger(row.Cells["codtipo"].Value) == 4) // NOTA DE CRÉDITO
                    {
                        esNotaCredito = true;
                        datosNC = ExtraerDatosNC(row);
                        Close();
                        return;
                    }
                    else if (Conversions.ToInteger(row.Cells["codtipo"].Value) == 3) // CHEQUES
                    {
                        AbrirChequeEnFinanzas(Conversions.ToLong(row.Cells["IDPAGO"].Value));
                        Close();
                        return;
                    }
                    MdlVariables.idPagoFin = Conversions.ToInteger(row.Cells["IDPAGO"].Value);
                    MdlVariables.fechaPagoFin = Conversions.ToDate(row.Cells["fecha"].Value);
                    MdlVariables.montoPagoFin = Conversions.ToDecimal(row.Cells["TOTPAGO"].Value);
                    MdlVariables.glosaPagoFin = Conversions.ToString(row.Cells["GLOSA"].Value);
                    MdlVariables.tipoPagoFin2 = Conversions.ToInteger(row.Cells["codtipo"].Value);
                    MdlVariables.idBancoFin = Conversions.ToInteger(row.Cells["IDBANCO"].Value);
                    MdlVariables.idConceptoFin = Conversions.ToInteger(row.Cells["CONCEPTO"].Value);
                    Close();
                }
                else if (e.KeyCode == Keys.Escape)
                    Close();
            }
        }

        /// <summary>
        /// Packs a credit note's key into positions 0 to 6 (mes, periodo, tipo_ingreso,
        /// tipo_documento, correlativo, num_documento, rut). The array has 11 slots, and positions
        /// 7 to 10 stay null.
        /// </summary>
        private string[] ExtraerDatosNC(DataGridViewRow row)
        {
            string[] datos = new string[11];
            datos[0] = Conversions.ToString(row.Cells["mesNC"].Value);
            datos[1] = Conversions.ToString(row.Cells["periodoNC"].Value);
            datos[2] = Conversions.ToString(row.Cells["tipoIngresoNC"].Value);
            datos[3] = Conversions.ToString(row.Cells["tipoDocumentoNC"].Value);
            datos[4] = Conversions.ToString(row.Cells["correlativoNC"].Value);
            datos[5] = Conversions.ToString(row.Cells["NUMDOCTO"].Value);
            datos[6] = Conversions.ToString(row.Cells["RUT"].Value);
            return datos;
        }

        /// <summary>
        /// Asks a separate Finanzas process to open a cheque by sending a single-line request over
        /// a local named pipe. The pipe name is built from rutempresa, so the server must listen
        /// under exactly that name.
        /// </summary>
        private void AbrirChequeEnFinanzas(long idCheque)
        {
            try
            {
                string pipeName = "Finanzas - " + MdlVariables.rutempresa;
                var pipeClient = new System.IO.Pipes.NamedPipeClientStream(".", pipeName, System.IO.Pipes.PipeDirection.InOut);
                // Waits at most 1500 ms for the server; if no server is found, the
                // TimeoutException lands in the catch and the user is told to start Finanzas.
                pipeClient.Connect(1500);
                var reader = new System.IO.StreamReader(pipeClient);
                var writer = new System.IO.StreamWriter(pipeClient);
                // AutoFlush pushes the request out on WriteLine; without it the line could stay
                // buffered while ReadLine waits, and both ends would block.
                writer.AutoFlush = true;

                // Example: cheque 42 produces the line "CON@FIN@ABRIR_CHEQUE@42@".
                string charChe = "CON@FIN@ABRIR_CHEQUE@" + idCheque.ToString() + "@";
                writer.WriteLine(charChe);
                // Blocks until the server sends a line; null means the server closed the pipe
                // without replying.
                string respuesta = reader.ReadLine();

                if (respuesta != null)
                {
                    if (respuesta.Contains("ERROR"))
                    {
                        // A reply containing "ERROR" brings the main menu forward; any other reply
                        // is not inspected.
                        My.MyProject.Forms.FrmMenuPrincipal.Activate();
                    }
                }
                pipeClient.Close();
            }
            catch (Exception ex)
            {
                Interaction.MsgBox("Debe iniciar Finanzas para abrir el cheque." + Constants.vbCrLf + ex.Message, MsgBoxStyle.Exclamation, "Abrir cheque");
            }
        }

        /// <summary>
        /// Hides the search box without re-querying, so the grid keeps its current contents and
        /// filter.
        /// </summary>
        private void ButtonX5_Click(object sender, EventArgs e)
        {
            Pn_Buscar.Visible = false;
        }
    }
}
