/*
 * Shows a dialog where the user picks a subclass of the income statement plan for one period, and
 * hands back the account that matches it. On Load the form reads the code segment widths from the
 * accounting parameters and takes the period from its Tag. Carga_EstadoResultados then queries
 * three levels of ConPlanEstadoResultados rows and nests them under the single root node. Pressing
 * Enter or clicking Buscar reloads the tree and highlights the subclasses that match the search
 * text. Double-clicking a subclass parses its dashed code, resolves it through BuscarCuenta,
 * stores the result in MdlVariables.retornoString and closes the form, so callers read that
 * variable after the dialog returns.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated]
    public class ayuEstadoResultado : DevComponents.DotNetBar.Office2007Form
    {
        private global::System.ComponentModel.IContainer components;

        /// <summary>
        /// Period that filters all three tree queries and is passed to BuscarCuenta; its final
        /// value is set in the Load handler.
        /// </summary>
        private int periodo;
        /// <summary>
        /// Digit widths used to left-pad the nature, class, subclass and account segments when
        /// codes are built.
        /// </summary>
        private int lnatuIFRS;
        private int lclasIFRS;
        private int lsubIFRS;
        private int lcueIFRS;
        private ClsParametrosCon ParametrosCon;
        public int tipo;

        public ayuEstadoResultado()
        {
            // The handler is attached here, but the database is only read when the form actually
            // loads, after InitializeComponent has created the tree and its root node.
            this.Load += this.ayuEstadoResultado_Load;
            this.tipo = 1;
            this.InitializeComponent();
        }

        [global::System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                // The component container is disposed only on an explicit Dispose(true). The
                // finally block makes sure the base form is disposed even if that call throws.
                if (disposing && this.components != null)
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
        [global::System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.LblInfo = new DevComponents.DotNetBar.LabelX();
            this.ComboBox1 = new System.Windows.Forms.ComboBox();
            this.Button1 = new System.Windows.Forms.Button();
            this.TextBox1 = new System.Windows.Forms.TextBox();
            this.AdvTree2 = new DevComponents.AdvTree.AdvTree();
            this.Node2 = new DevComponents.AdvTree.Node();
            this.NodeConnector2 = new DevComponents.AdvTree.NodeConnector();
            this.ElementStyle2 = new DevComponents.DotNetBar.ElementStyle();
            ((System.ComponentModel.ISupportInitialize)(this.AdvTree2)).BeginInit();
            this.SuspendLayout();
            // 
            // LblInfo
            // 
            // 
            // 
            // 
            this.LblInfo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LblInfo.Location = new System.Drawing.Point(518, 494);
            this.LblInfo.Name = "LblInfo";
            this.LblInfo.Size = new System.Drawing.Size(75, 23);
            this.LblInfo.TabIndex = 15;
            this.LblInfo.Text = "LabelX1";
            // 
            // ComboBox1
            // 
            this.ComboBox1.FormattingEnabled = true;
            this.ComboBox1.Items.AddRange(new object[] {
            "Por Descripción",
            "Por Código"});
            this.ComboBox1.Location = new System.Drawing.Point(8, 12);
            this.ComboBox1.Name = "ComboBox1";
            this.ComboBox1.Size = new System.Drawing.Size(121, 21);
            this.ComboBox1.TabIndex = 11;
            // 
            // Button1
            // 
            this.Button1.Location = new System.Drawing.Point(510, 12);
            this.Button1.Name = "Button1";
            this.Button1.Size = new System.Drawing.Size(75, 23);
            this.Button1.TabIndex = 13;
            this.Button1.Text = "Buscar";
            this.Button1.UseVisualStyleBackColor = true;
            // 
            // TextBox1
            // 
            this.TextBox1.Location = new System.Drawing.Point(135, 12);
            this.TextBox1.Name = "TextBox1";
            this.TextBox1.Size = new System.Drawing.Size(360, 20);
            this.TextBox1.TabIndex = 12;
            // 
            // AdvTree2
            // 
            this.AdvTree2.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline;
            this.AdvTree2.AllowDrop = true;
            this.AdvTree2.BackColor = System.Drawing.SystemColors.Window;
            // 
            // 
            // 
            this.AdvTree2.BackgroundStyle.Class = "TreeBorderKey";
            this.AdvTree2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.AdvTree2.ColumnsVisible = false;
            this.AdvTree2.GridColumnLines = false;
            this.AdvTree2.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
            this.AdvTree2.Location = new System.Drawing.Point(8, 41);
            this.AdvTree2.Name = "AdvTree2";
            this.AdvTree2.Nodes.AddRange(new DevComponents.AdvTree.Node[] {
            this.Node2});
            this.AdvTree2.NodesConnector = this.NodeConnector2;
            this.AdvTree2.NodeStyle = this.ElementStyle2;
            this.AdvTree2.PathSeparator = ";";
            this.AdvTree2.Size = new System.Drawing.Size(581, 452);
            this.AdvTree2.Styles.Add(this.ElementStyle2);
            this.AdvTree2.TabIndex = 14;
            this.AdvTree2.Text = "AdvTree2";
            // 
            // Node2
            // 
            this.Node2.Expanded = true;
            this.Node2.Name = "Node2";
            this.Node2.Text = "PLAN ESTADO RESULTADO";
            // 
            // NodeConnector2
            // 
            this.NodeConnector2.LineColor = System.Drawing.SystemColors.ControlText;
            // 
            // ElementStyle2
            // 
            this.ElementStyle2.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ElementStyle2.Name = "ElementStyle2";
            this.ElementStyle2.TextColor = System.Drawing.SystemColors.ControlText;
            // 
            // ayuEstadoResultado
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(601, 528);
            this.Controls.Add(this.LblInfo);
            this.Controls.Add(this.ComboBox1);
            this.Controls.Add(this.Button1);
            this.Controls.Add(this.TextBox1);
            this.Controls.Add(this.AdvTree2);
            this.DoubleBuffered = true;
            this.EnableGlass = false;
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximumSize = new System.Drawing.Size(617, 567);
            this.MinimumSize = new System.Drawing.Size(617, 567);
            this.Name = "ayuEstadoResultado";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Plan Estado Resultado";
            ((System.ComponentModel.ISupportInitialize)(this.AdvTree2)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        private global::DevComponents.DotNetBar.LabelX _LblInfo;

        internal virtual global::DevComponents.DotNetBar.LabelX LblInfo
        {
            get
            {
                return this._LblInfo;
            }

            // Synchronized makes each assignment lock on the form instance.
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._LblInfo = value;
            }
        }

        private global::System.Windows.Forms.ComboBox _ComboBox1;

        internal virtual global::System.Windows.Forms.ComboBox ComboBox1
        {
            get
            {
                return this._ComboBox1;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._ComboBox1 = value;
            }
        }

        private global::System.Windows.Forms.Button _Button1;

        internal virtual global::System.Windows.Forms.Button Button1
        {
            get
            {
                return this._Button1;
            }

            // Assigning a new button moves the Click handler: it is removed from the previous
            // button, if there is one, and added to the new button. Button1_Click therefore stays
            // attached only to the current control.
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                global::System.EventHandler obj = this.Button1_Click;
                var withEventsField_Button1 = this._Button1;
                if (withEventsField_Button1 != null)
                {
                    withEventsField_Button1.Click -= obj;
                }

                this._Button1 = value;
                withEventsField_Button1 = this._Button1;
                if (withEventsField_Button1 != null)
                {
                    withEventsField_Button1.Click += obj;
                }
            }
        }

        private global::System.Windows.Forms.TextBox _TextBox1;

        internal virtual global::System.Windows.Forms.TextBox TextBox1
        {
            get
            {
                return this._TextBox1;
            }

            // The KeyPress handler follows the text box the same way the Click handler follows the
            // button.
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                global::System.Windows.Forms.KeyPressEventHandler obj = this.TextBox1_KeyPress;
                var withEventsField_TextBox1 = this._TextBox1;
                if (withEventsField_TextBox1 != null)
                {
                    withEventsField_TextBox1.KeyPress -= obj;
                }

                this._TextBox1 = value;
                withEventsField_TextBox1 = this._TextBox1;
                if (withEventsField_TextBox1 != null)
                {
                    withEventsField_TextBox1.KeyPress += obj;
                }
            }
        }

        private global::DevComponents.AdvTree.AdvTree _AdvTree2;

        internal virtual global::DevComponents.AdvTree.AdvTree AdvTree2
        {
            get
            {
                return this._AdvTree2;
            }

            // The NodeDoubleClick handler moves with the tree instance, so replacing AdvTree2
            // keeps the selection behaviour.
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                global::DevComponents.AdvTree.TreeNodeMouseEventHandler obj = this.AdvTree2_NodeDoubleClick;
                var withEventsField_AdvTree2 = this._AdvTree2;
                if (withEventsField_AdvTree2 != null)
                {
                    withEventsField_AdvTree2.NodeDoubleClick -= obj;
                }

                this._AdvTree2 = value;
                withEventsField_AdvTree2 = this._AdvTree2;
                if (withEventsField_AdvTree2 != null)
                {
                    withEventsField_AdvTree2.NodeDoubleClick += obj;
                }
            }
        }

        private global::DevComponents.AdvTree.Node _Node2;

        internal virtual global::DevComponents.AdvTree.Node Node2
        {
            get
            {
                return this._Node2;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Node2 = value;
            }
        }

        private global::DevComponents.AdvTree.NodeConnector _NodeConnector2;

        internal virtual global::DevComponents.AdvTree.NodeConnector NodeConnector2
        {
            get
            {
                return this._NodeConnector2;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._NodeConnector2 = value;
            }
        }

        private global::DevComponents.DotNetBar.ElementStyle _ElementStyle2;

        internal virtual global::DevComponents.DotNetBar.ElementStyle ElementStyle2
        {
            get
            {
                return this._ElementStyle2;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._ElementStyle2 = value;
            }
        }

        private void AdvTree2_NodeDoubleClick(object sender, DevComponents.AdvTree.TreeNodeMouseEventArgs e)
        {
            // The root is level 0, natures are level 1, classes level 2 and subclasses level 3, so
            // only subclass nodes react to a double-click.
            if (e.Node.Level == 3)
            {
                // A subclass node's text has the form "4-02-03-0000", which splits into four
                // parts. The last part is the zero-padded empty account segment, so imputacion is
                // always 0 here.
                string[] codigo = e.Node.Text.Split('-');
                int nat = Convert.ToInt32(codigo[0]);
                int clase = Convert.ToInt32(codigo[1]);
                int subclase = Convert.ToInt32(codigo[2]);
                int imputacion = Convert.ToInt32(codigo[3]);
                string res = BuscarCuenta(nat, clase, subclase, imputacion, periodo);
                // The result is passed back through the shared module variable rather than a
                // return value, and then the dialog closes.
                MdlVariables.retornoString = res;
                this.Close();
            }
        }

        /// <summary>
        /// The tree is rebuilt first, which discards highlights and expansion left by an earlier
        /// search before the new matches are counted.
        /// </summary>
        private void Button1_Click(object sender, EventArgs e)
        {
            AdvTree2.MultiSelect = true;
            Carga_EstadoResultados();
            // All matches share this one bold navy style instance, built from the tree's current
            // font family and size.
            var eS = new DevComponents.DotNetBar.ElementStyle();
            eS.TextColor = Color.Navy;
            eS.Font = new Font(AdvTree2.Font.FontFamily, AdvTree2.Font.Size, FontStyle.Bold);
            string descripcion, codigo;
            int n = 0;
            // The loops walk three levels below the root, and matches are looked for only at the
            // innermost (subclass) level.
            foreach (DevComponents.AdvTree.Node nodo in AdvTree2.Nodes[0].Nodes) // recorre las naturalezas
            {
                foreach (DevComponents.AdvTree.Node clase in nodo.Nodes)  // recorre las clases
                {
                    foreach (DevComponents.AdvTree.Node subC in clase.Nodes) // recorre las subclases 
                    {
                        DevComponents.AdvTree.Node subSubC = subC; // la subclase actual
                        {
                            // Index 0 ("Por Descripción") compares the description cell
                            // case-insensitively by upper-casing both sides.
                            if (ComboBox1.SelectedIndex == 0)
                            {
                                descripcion = subSubC.Cells[1].Text;
                                if (subSubC.Cells[1].Text.ToUpper().Contains(TextBox1.Text.ToUpper()))
                                {
                                    // Parent.Parent.Parent is the root node. Expanding all three
                                    // ancestors makes the matched subclass visible.
                                    subSubC.Parent.Parent.Parent.Expand();
                                    subSubC.Parent.Parent.Expand();
                                    subSubC.Parent.Expand();
                                    subSubC.Style = eS;
                                    n += 1;
                                }
                            }
                            else
                            {
                                // Any other index searches the code cell case-sensitively, against
                                // both the dashed and the dash-free form. For example, "40203"
                                // matches "4-02-03-0000" through the stripped "4020300000".
                                descripcion = subSubC.Cells[0].Text;
                                codigo = subSubC.Cells[0].Text.Replace("-", "");
                                // The non-short-circuit | evaluates both Contains calls; the
                                // result is the same as with ||.
                                if (descripcion.Contains(TextBox1.Text) | codigo.Contains(TextBox1.Text))
                                {
                                    subSubC.Parent.Parent.Parent.Expand();
                                    subSubC.Parent.Parent.Expand();
                                    subSubC.Parent.Expand();
                                    subSubC.Style = eS;
                                    n += 1;
                                }
                            }
                        }
                    }
                }
            }
            // Reports the number of matches, for example "3 Resultados", or "0 Resultados" when
            // nothing matched.
            LblInfo.Text = n.ToString() + " Resultados";
        }

        private void TextBox1_KeyPress(object sender, KeyPressEventArgs e)
        {
            // On Enter the key press is marked handled so the text box does not process it, and
            // the same search runs as a click on Buscar.
            if (e.KeyChar == '\r')
            {
                e.Handled = true;
                Button1.PerformClick();
            }
        }

        private void ayuEstadoResultado_Load(object sender, EventArgs e)
        {
            // Loads the accounting parameters from the database named by the shared connection
            // string.
            ParametrosCon = new ClsParametrosCon(MdlVariables.StrCon);
            ParametrosCon.Leer();
            periodo = ParametrosCon.Periodo;
            // The period used by every query comes from the form's Tag and replaces the value read
            // from the parameters. Callers set Tag to something convertible to an integer before
            // showing the form.
            periodo = Conversions.ToInteger(this.Tag);
            // The nature segment is fixed at one digit, while the other widths come from the
            // parameters.
            lnatuIFRS = 1;
            lclasIFRS = ParametrosCon.Largo_cla_IFRS;
            lsubIFRS = ParametrosCon.Largo_sub_IFRS;
            lcueIFRS = ParametrosCon.Largo_cta_IFRS;
            Carga_EstadoResultados();
            // Description search is the default mode, and the search box starts empty with focus,
            // ready for typing.
            ComboBox1.SelectedIndex = 0;
            TextBox1.Clear();
            TextBox1.Focus();
            TextBox1.Select();
            // Clears the designer placeholder text until a search reports a count.
            LblInfo.Text = "";
        }

        private void Carga_EstadoResultados()
        {
            // Only the root's children are removed, so the "PLAN ESTADO RESULTADO" root node
            // survives every reload.
            AdvTree2.Nodes[0].Nodes.Clear();
            // busca las naturalezas, clases y subclases de la tabla ConPlanEstadoResultados
            var withBlock = new System.Data.SqlClient.SqlConnection();
            withBlock.ConnectionString = MdlVariables.StrCon;
            // Rows with clase = 0 are natures, rows with clase > 0 and subclase = 0 are classes,
            // and rows with subclase > 0 and imputacion = 0 are subclasses, each limited to the
            // current period.
            string SQL = "SELECT * FROM ConPlanEstadoResultados WHERE naturaleza >0 AND  clase=0 AND Periodo = " + periodo;
            SQL = SQL + " order by naturaleza ";
            string SQL2 = "SELECT * FROM ConPlanEstadoResultados WHERE clase > 0 and subclase = 0  AND Periodo = " + periodo;
            SQL2 = SQL2 + "order by clase";
            string SQL3 = "SELECT * FROM ConPlanEstadoResultados WHERE subclase > 0 and imputacion = 0 AND Periodo = " + periodo;
            SQL3 = SQL3 + "order by subclase";
            withBlock.Open();
            var ds = new System.Data.DataSet();
            // One adapter is reused with three command texts on the already open connection. The
            // tables are filled in order, so Tables[0], [1] and [2] hold natures, classes and
            // subclasses.
            var SqlDat = new System.Data.SqlClient.SqlDataAdapter("", withBlock);
            SqlDat.SelectCommand.CommandText = SQL;
            SqlDat.Fill(ds, "Naturalezas");
            SqlDat.SelectCommand.CommandText = SQL2;
            SqlDat.Fill(ds, "Clases");
            SqlDat.SelectCommand.CommandText = SQL3;
            SqlDat.Fill(ds, "Subclases");
            withBlock.Close();
            var dtCon = ds.Tables[0];
            var dtCon1 = ds.Tables[1];
            var dtCon2 = ds.Tables[2];
            {
                AdvTree2.CellEdit = true;
                foreach (System.Data.DataRow dtrCon in dtCon.Rows)
                {
                    var nodo = new DevComponents.AdvTree.Node();
                    // This padded text is replaced further down by the full dashed code. Tag keeps
                    // only the padded nature segment.
                    nodo.Text = dtrCon["Naturaleza"].ToString().PadLeft(lnatuIFRS, '0');
                    nodo.Image = Contabilidad.My.Resources.Resources.FolderClosed;
                    nodo.Cells.Add(new DevComponents.AdvTree.Cell(dtrCon["descripcion"].ToString()));
                    nodo.Name = dtrCon["descripcion"].ToString();
                    nodo.Cells[0].Editable = false;
                    nodo.Cells[1].Editable = false;
                    nodo.Editable = true;
                    // For a nature row, clase and subclase are 0, so with class and subclass
                    // widths of 2 and an account width of 4 the text becomes, for example,
                    // "4-00-00-0000".
                    nodo.Text = this.arma_codigo_Estado(Conversions.ToString(dtrCon["Naturaleza"]), Conversions.ToString(dtrCon["Clase"]), Conversions.ToString(dtrCon["Subclase"]));
                    nodo.Tag = dtrCon["Naturaleza"].ToString().PadLeft(lnatuIFRS, '0');
                    AdvTree2.Nodes[0].Nodes.Add(nodo);
                    // Every class row is scanned for each nature. A class whose nature has no
                    // nature row in the same period never appears in the tree.
                    foreach (System.Data.DataRow dtrCon1 in dtCon1.Rows)
                    {
                        // comprueba igualdad de naturaleza entre la naturaleza y la clase
                        if (Operators.ConditionalCompareObjectEqual(dtrCon["Naturaleza"], dtrCon1["Naturaleza"], false))
                        {
                            var subnodo = new DevComponents.AdvTree.Node();
                            subnodo.Text = dtrCon1["clase"].ToString().PadLeft(lclasIFRS, '0');
                            subnodo.Image = Contabilidad.My.Resources.Resources.FolderClosed;
                            subnodo.Cells.Add(new DevComponents.AdvTree.Cell(dtrCon1["descripcion"].ToString()));
                            subnodo.Name = dtrCon1["descripcion"].ToString();
                            subnodo.Cells[0].Editable = false;
                            subnodo.Cells[1].Editable = false;
                            subnodo.Text = this.arma_codigo_Estado(Conversions.ToString(dtrCon1["Naturaleza"]), Conversions.ToString(dtrCon1["Clase"]), Conversions.ToString(dtrCon1["Subclase"]));
                            subnodo.Tag = dtrCon1["clase"].ToString().PadLeft(lclasIFRS, '0');
                            nodo.Nodes.Add(subnodo);
                            foreach (System.Data.DataRow dtrCon2 in dtCon2.Rows)
                            {
                                // comprueba igualdad de naturaleza y clase entre la clase y la subclase
                                if (Conversions.ToBoolean(Operators.AndObject(Operators.CompareObjectEqual(dtrCon1["Clase"], dtrCon2["Clase"], false), Operators.CompareObjectEqual(dtrCon1["Naturaleza"], dtrCon2["Naturaleza"], false))))
                                {
                                    var subnodo2 = new DevComponents.AdvTree.Node();
                                    subnodo2.Text = dtrCon2["subclase"].ToString().PadLeft(lsubIFRS, '0');
                                    subnodo2.Image = Contabilidad.My.Resources.Resources.FolderClosed;
                                    subnodo2.Cells.Add(new DevComponents.AdvTree.Cell(dtrCon2["descripcion"].ToString()));
                                    subnodo2.Name = dtrCon2["descripcion"].ToString();
                                    subnodo2.Cells[0].Editable = false;
                                    subnodo2.Cells[1].Editable = false;
                                    // The subclass node's text is the four-part code that the
                                    // double-click handler later splits and converts back to
                                    // integers.
                                    subnodo2.Text = this.arma_codigo_Estado(Conversions.ToString(dtrCon2["Naturaleza"]), Conversions.ToString(dtrCon2["Clase"]), Conversions.ToString(dtrCon2["Subclase"]));
                                    subnodo2.Tag = dtrCon2["subclase"].ToString().PadLeft(lclasIFRS, '0');
                                    subnodo.Nodes.Add(subnodo2);
                                }
                            }
                        }
                    }
                }
            }
            // Reordering and drag-and-drop are turned off after loading, so users cannot rearrange
            // the plan from this dialog.
            AdvTree2.AllowUserToReorderColumns = false;
            AdvTree2.MultiNodeDragDropAllowed = false;
            AdvTree2.DragDropEnabled = false;
        }

        /// <summary>
        /// Builds a dashed code from zero-padded segments. For example, nat "4", clase "2",
        /// subclase "3" with widths 1, 2, 2 and 4 gives "4-02-03-0000". The omitted cuenta becomes
        /// all zeros, and a segment longer than its width is kept whole.
        /// </summary>
        private string arma_codigo_Estado(string nat, string clase, string subclase, string cuenta = "")
        {
            // ***** Arma y devuelve el CODIGO DE ESTADO DE RESULTADO *****
            // COMPLETA CON CERO A LAS IZQUIERDAS SEGUN EL PARAMETRO CORRESPONDIENTE
            nat = nat.PadLeft(lnatuIFRS, '0');
            clase = clase.PadLeft(lclasIFRS, '0');
            subclase = subclase.PadLeft(lsubIFRS, '0');
            return nat + "-" + clase + "-" + subclase + "-" + cuenta.PadLeft(lcueIFRS, '0');
        }

        /// <summary>
        /// Resolves a full plan code and period to an account through the sp_conCuentaEstadoResul
        /// stored procedure. All five values are passed as integer parameters.
        /// </summary>
        public string BuscarCuenta(int nat, int clase, int subclase, int imputacion, int periodo)
        {
            var CnCuenta = new System.Data.SqlClient.SqlConnection(MdlVariables.StrCon);
            var Ds = new System.Data.DataSet();
            {
                const string SpCuentaEstadoResul = "sp_conCuentaEstadoResul";
                var ComCuenta = new System.Data.SqlClient.SqlDataAdapter(SpCuentaEstadoResul, CnCuenta);
                ComCuenta.SelectCommand.CommandType = System.Data.CommandType.StoredProcedure;
                ComCuenta.SelectCommand.Parameters.Add("@Naturaleza", System.Data.SqlDbType.Int).Value = nat;
                ComCuenta.SelectCommand.Parameters.Add("@Clase", System.Data.SqlDbType.Int).Value = clase;
                ComCuenta.SelectCommand.Parameters.Add("@Subclase", System.Data.SqlDbType.Int).Value = subclase;
                ComCuenta.SelectCommand.Parameters.Add("@imputacion", System.Data.SqlDbType.Int).Value = imputacion;
                ComCuenta.SelectCommand.Parameters.Add("@Periodo", System.Data.SqlDbType.Int).Value = periodo;
                // Fill opens the closed connection itself and closes it again afterwards.
                ComCuenta.Fill(Ds, "Cuenta");
            }
            var Dt = Ds.Tables[0];
            string cuenta;
            // Returns the first column of the first row as text. The procedure must return at
            // least one row, otherwise Rows[0] throws and the dialog does not close.
            cuenta = Dt.Rows[0].ItemArray[0].ToString();
            CnCuenta.Close();
            return cuenta;
        }
    }
}
