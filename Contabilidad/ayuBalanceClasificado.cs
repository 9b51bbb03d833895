/*
 * Shows a modal picker that loads the classified-balance chart for one period from SQL Server into
 * a three-level tree (naturaleza, clase, subclase) and lets the user pick a subclase. On load it
 * reads the IFRS code-length parameters, and Carga_Balance builds the tree from three queries,
 * nesting rows by matching key columns. Button1_Click reloads the tree and highlights subclase
 * nodes whose description or code contains the search text. Double-clicking a subclase node splits
 * its code into numbers, resolves them to a single value through a stored procedure, stores that
 * value in MdlVariables.retornoString and closes the form.
 */
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Fixed-size dialog; the caller passes the period in Tag and reads the chosen value from
    /// MdlVariables.retornoString once the form closes.
    /// </summary>
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public class ayuBalanceClasificado : DevComponents.DotNetBar.Office2007Form
    {
        public ayuBalanceClasificado()
        {
            // The Load handler is attached before InitializeComponent, but it only runs later,
            // when the form is first shown, so the controls already exist by then.
            Load += new System.EventHandler(ayuBalanceClasificado_Load);
            tipo = 1;
            InitializeComponent();
        }

        [global::System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components is object)
                    components.Dispose();
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        private global::System.ComponentModel.IContainer components;

        [global::System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.LblInfo = new DevComponents.DotNetBar.LabelX();
            this.ComboBox1 = new global::System.Windows.Forms.ComboBox();
            this.Button1 = new global::System.Windows.Forms.Button();
            this.TextBox1 = new global::System.Windows.Forms.TextBox();
            this.AdvTree2 = new DevComponents.AdvTree.AdvTree();
            this.Node2 = new DevComponents.AdvTree.Node();
            this.NodeConnector2 = new DevComponents.AdvTree.NodeConnector();
            this.ElementStyle2 = new DevComponents.DotNetBar.ElementStyle();
            ((global::System.ComponentModel.ISupportInitialize)this.AdvTree2).BeginInit();
            base.SuspendLayout();
            // LblInfo
            this.LblInfo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LblInfo.Location = new global::System.Drawing.Point(518, 494);
            this.LblInfo.Name = "LblInfo";
            this.LblInfo.Size = new global::System.Drawing.Size(75, 23);
            this.LblInfo.TabIndex = 10;
            this.LblInfo.Text = "LabelX1";
            // ComboBox1
            this.ComboBox1.FormattingEnabled = true;
            this.ComboBox1.Items.AddRange(new object[] { "Por Descripción", "Por Código" });
            this.ComboBox1.Location = new global::System.Drawing.Point(8, 12);
            this.ComboBox1.Name = "ComboBox1";
            this.ComboBox1.Size = new global::System.Drawing.Size(121, 21);
            this.ComboBox1.TabIndex = 6;
            // Button1
            this.Button1.Location = new global::System.Drawing.Point(510, 12);
            this.Button1.Name = "Button1";
            this.Button1.Size = new global::System.Drawing.Size(75, 23);
            this.Button1.TabIndex = 8;
            this.Button1.Text = "Buscar";
            this.Button1.UseVisualStyleBackColor = true;
            // TextBox1
            this.TextBox1.Location = new global::System.Drawing.Point(135, 12);
            this.TextBox1.Name = "TextBox1";
            this.TextBox1.Size = new global::System.Drawing.Size(360, 20);
            this.TextBox1.TabIndex = 7;
            // AdvTree2
            this.AdvTree2.AccessibleRole = global::System.Windows.Forms.AccessibleRole.Outline;
            this.AdvTree2.AllowDrop = true;
            this.AdvTree2.BackColor = global::System.Drawing.SystemColors.Window;
            this.AdvTree2.BackgroundStyle.Class = "TreeBorderKey";
            this.AdvTree2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.AdvTree2.ColumnsVisible = false;
            this.AdvTree2.GridColumnLines = false;
            this.AdvTree2.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
            this.AdvTree2.Location = new global::System.Drawing.Point(8, 41);
            this.AdvTree2.Name = "AdvTree2";
            this.AdvTree2.Nodes.AddRange(new DevComponents.AdvTree.Node[] { this.Node2 });
            this.AdvTree2.NodesConnector = this.NodeConnector2;
            this.AdvTree2.NodeStyle = this.ElementStyle2;
            this.AdvTree2.PathSeparator = ";";
            this.AdvTree2.Size = new global::System.Drawing.Size(581, 452);
            this.AdvTree2.Styles.Add(this.ElementStyle2);
            this.AdvTree2.TabIndex = 9;
            this.AdvTree2.Text = "AdvTree2";
            // Node2
            this.Node2.Expanded = true;
            this.Node2.Name = "Node2";
            this.Node2.Text = "PLAN BALANCE CLASIFICADO";
            // NodeConnector2
            this.NodeConnector2.LineColor = global::System.Drawing.SystemColors.ControlText;
            // ElementStyle2
            this.ElementStyle2.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ElementStyle2.Name = "ElementStyle2";
            this.ElementStyle2.TextColor = global::System.Drawing.SystemColors.ControlText;
            // ayuBalanceClasificado
            this.AutoScaleDimensions = new global::System.Drawing.SizeF(6.0F, 13.0F);
            this.AutoScaleMode = global::System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new global::System.Drawing.Size(601, 528);
            this.Controls.Add(this.LblInfo);
            this.Controls.Add(this.ComboBox1);
            this.Controls.Add(this.Button1);
            this.Controls.Add(this.TextBox1);
            this.Controls.Add(this.AdvTree2);
            this.DoubleBuffered = true;
            this.EnableGlass = false;
            this.FormBorderStyle = global::System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximumSize = new global::System.Drawing.Size(617, 567);
            this.MinimumSize = new global::System.Drawing.Size(617, 567);
            this.Name = "ayuBalanceClasificado";
            this.StartPosition = global::System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Plan Balance Clasificado";
            ((global::System.ComponentModel.ISupportInitialize)this.AdvTree2).EndInit();
            base.ResumeLayout(false);
            base.PerformLayout();
        }

        private global::DevComponents.DotNetBar.LabelX _LblInfo;

        internal virtual global::DevComponents.DotNetBar.LabelX LblInfo
        {
            get
            {
                return _LblInfo;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _LblInfo = value;
            }
        }

        private global::System.Windows.Forms.ComboBox _ComboBox1;

        internal virtual global::System.Windows.Forms.ComboBox ComboBox1
        {
            get
            {
                return _ComboBox1;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ComboBox1 = value;
            }
        }

        private global::System.Windows.Forms.Button _Button1;

        internal virtual global::System.Windows.Forms.Button Button1
        {
            get
            {
                return _Button1;
            }

            // Each setter detaches its handler from the old control and attaches it to the new
            // one, so assigning the control in InitializeComponent is what wires up the event.
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                var handler = new global::System.EventHandler(Button1_Click);
                if (_Button1 is object)
                {
                    _Button1.Click -= handler;
                }

                _Button1 = value;
                if (_Button1 is object)
                {
                    _Button1.Click += handler;
                }
            }
        }

        private global::System.Windows.Forms.TextBox _TextBox1;

        internal virtual global::System.Windows.Forms.TextBox TextBox1
        {
            get
            {
                return _TextBox1;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                var handler = new global::System.Windows.Forms.KeyPressEventHandler(TextBox1_KeyPress);
                if (_TextBox1 is object)
                {
                    _TextBox1.KeyPress -= handler;
                }

                _TextBox1 = value;
                if (_TextBox1 is object)
                {
                    _TextBox1.KeyPress += handler;
                }
            }
        }

        private global::DevComponents.AdvTree.AdvTree _AdvTree2;

        internal virtual global::DevComponents.AdvTree.AdvTree AdvTree2
        {
            get
            {
                return _AdvTree2;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                var handler = new global::DevComponents.AdvTree.TreeNodeMouseEventHandler(AdvTree2_NodeDoubleClick);
                if (_AdvTree2 is object)
                {
                    _AdvTree2.NodeDoubleClick -= handler;
                }

                _AdvTree2 = value;
                if (_AdvTree2 is object)
                {
                    _AdvTree2.NodeDoubleClick += handler;
                }
            }
        }

        private global::DevComponents.AdvTree.Node _Node2;

        internal virtual global::DevComponents.AdvTree.Node Node2
        {
            get
            {
                return _Node2;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Node2 = value;
            }
        }

        private global::DevComponents.AdvTree.NodeConnector _NodeConnector2;

        internal virtual global::DevComponents.AdvTree.NodeConnector NodeConnector2
        {
            get
            {
                return _NodeConnector2;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _NodeConnector2 = value;
            }
        }

        private global::DevComponents.DotNetBar.ElementStyle _ElementStyle2;

        internal virtual global::DevComponents.DotNetBar.ElementStyle ElementStyle2
        {
            get
            {
                return _ElementStyle2;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ElementStyle2 = value;
            }
        }

        /// <summary>
        /// Holds the period that filters every query; it is set from Tag on load and also passed on
        /// to BuscarCuenta.
        /// </summary>
        private int periodo;
        /// <summary>
        /// The four lengths below give the zero-padded width of each part of a code (naturaleza,
        /// clase, subclase, cuenta); naturaleza is fixed at 1 and the rest come from the accounting
        /// parameters.
        /// </summary>
        private int lnatuIFRS;
        private int lclasIFRS;
        private int lsubIFRS;
        private int lcueIFRS;
        private ClsParametrosCon ParametrosCon;
        public int tipo;

        private void ayuBalanceClasificado_Load(object sender, global::System.EventArgs e)
        {
            ParametrosCon = new ClsParametrosCon(MdlVariables.StrCon);
            ParametrosCon.Leer();
            periodo = ParametrosCon.Periodo;
            // This value replaces the parameter period read just above, so the period actually
            // used is the one the caller stored in Tag.
            periodo = Conversions.ToInteger(Tag);
            lnatuIFRS = 1;
            lclasIFRS = ParametrosCon.Largo_cla_IFRS;
            lsubIFRS = ParametrosCon.Largo_sub_IFRS;
            lcueIFRS = ParametrosCon.Largo_cta_IFRS;
            // The tree must be built before any search; selecting index 0 makes "Por Descripción"
            // the default search mode.
            Carga_Balance();
            ComboBox1.SelectedIndex = 0;
            TextBox1.Clear();
            TextBox1.Focus();
            TextBox1.Select();
            LblInfo.Text = "";
        }

        /// <summary>
        /// Clears and rebuilds everything under the single root node, so calling it again also
        /// drops any highlight styles left by an earlier search.
        /// </summary>
        private void Carga_Balance()
        {
            AdvTree2.Nodes[0].Nodes.Clear();
            var Cn = new global::System.Data.SqlClient.SqlConnection();
            Cn.ConnectionString = MdlVariables.StrCon;
            // Each level is picked out by its first zero key: naturalezas have clase 0, clases
            // have subclase 0, and subclases have imputacion 0.
            var Sql = "SELECT * FROM ConPlanBalanceClasificado WHERE naturaleza >0 AND  clase=0 AND Periodo = " + periodo.ToString();
            Sql += " order by naturaleza ";
            string Sql2 = "SELECT * FROM ConPlanBalanceClasificado WHERE clase > 0 and subclase = 0  AND Periodo = " + periodo.ToString() + "";
            Sql2 += "order by clase";
            string Sql3 = "SELECT * FROM ConPlanBalanceClasificado WHERE subclase > 0 and imputacion = 0 AND Periodo = " + periodo.ToString() + "";
            Sql3 += "order by subclase";
            Cn.Open();
            var ds = new global::System.Data.DataSet();
            // One adapter runs all three queries in turn, so Tables[0], [1] and [2] below are
            // naturalezas, clases and subclases, in fill order.
            var da = new global::System.Data.SqlClient.SqlDataAdapter("", Cn);
            // resultados de la consulta de datos
            da.SelectCommand.CommandText = Sql;
            da.Fill(ds, "Naturalezas");

            // resultados de la consulta de datos
            da.SelectCommand.CommandText = Sql2;
            da.Fill(ds, "Clases");

            // resultados de la consulta de datos
            da.SelectCommand.CommandText = Sql3;
            da.Fill(ds, "Subclases");
            Cn.Close();
            var tbl1 = ds.Tables[0];
            var tbl2 = ds.Tables[1];
            var tbl3 = ds.Tables[2];

            AdvTree2.CellEdit = true;
            foreach (global::System.Data.DataRow dr1 in tbl1.Rows)
            {
                var root = new DevComponents.AdvTree.Node();
                // Text is set here and then overwritten further down by the full dashed code,
                // which is what the search and the double-click rely on.
                root.Text = dr1["Naturaleza"].ToString().PadLeft(lnatuIFRS, '0');
                root.Image = Contabilidad.My.Resources.Resources.FolderClosed;
                root.Cells.Add(new DevComponents.AdvTree.Cell(dr1["descripcion"].ToString()));
                root.Name = dr1["descripcion"].ToString();
                // Cells[0] holds the node text (the code) and Cells[1] the description; the search
                // reads these two cells by index.
                root.Cells[0].Editable = false;
                root.Cells[1].Editable = false;
                root.Editable = true;
                root.Text = arma_codigo_Balance(Conversions.ToString(dr1["Naturaleza"]), Conversions.ToString(dr1["Clase"]), Conversions.ToString(dr1["Subclase"]));
                // Tag keeps only this level's own key, zero-padded, while Text keeps the full
                // code.
                root.Tag = dr1["Naturaleza"].ToString().PadLeft(lnatuIFRS, '0');
                AdvTree2.Nodes[0].Nodes.Add(root);
                // Every clase row is tested for every naturaleza, and every subclase row for every
                // matching clase, so the tree shows only rows whose parent keys match; a row with
                // no matching parent is left out.
                foreach (global::System.Data.DataRow dr2 in tbl2.Rows)
                {
                    // Compares the two cell values as objects with binary (not text) comparison,
                    // so rows are linked when their Naturaleza values are equal.
                    if (Operators.ConditionalCompareObjectEqual(dr1["Naturaleza"], dr2["Naturaleza"], false))
                    {
                        var n2 = new DevComponents.AdvTree.Node();
                        n2.Text = dr2["clase"].ToString().PadLeft(lclasIFRS, '0');
                        n2.Image = Contabilidad.My.Resources.Resources.FolderClosed;
                        n2.Cells.Add(new DevComponents.AdvTree.Cell(dr2["descripcion"].ToString()));
                        n2.Name = dr2["descripcion"].ToString();
                        n2.Cells[0].Editable = false;
                        n2.Cells[1].Editable = false;
                        n2.Text = arma_codigo_Balance(Conversions.ToString(dr2["Naturaleza"]), Conversions.ToString(dr2["Clase"]), Conversions.ToString(dr2["Subclase"]));
                        n2.Tag = dr2["clase"].ToString().PadLeft(lclasIFRS, '0');
                        root.Nodes.Add(n2);
                        foreach (global::System.Data.DataRow dr3 in tbl3.Rows)
                        {
                            if (Conversions.ToBoolean(Operators.AndObject(Operators.CompareObjectEqual(dr2["Clase"], dr3["Clase"], false), Operators.CompareObjectEqual(dr2["Naturaleza"], dr3["Naturaleza"], false))))
                            {
                                var n3 = new DevComponents.AdvTree.Node();
                                n3.Text = dr3["subclase"].ToString().PadLeft(lsubIFRS, '0');
                                n3.Image = Contabilidad.My.Resources.Resources.FolderClosed;
                                n3.Cells.Add(new DevComponents.AdvTree.Cell(dr3["descripcion"].ToString()));
                                n3.Name = dr3["descripcion"].ToString();
                                n3.Cells[0].Editable = false;
                                n3.Cells[1].Editable = false;
                                n3.Text = arma_codigo_Balance(Conversions.ToString(dr3["Naturaleza"]), Conversions.ToString(dr3["Clase"]), Conversions.ToString(dr3["Subclase"]));
                                n3.Tag = dr3["subclase"].ToString().PadLeft(lclasIFRS, '0');
                                n2.Nodes.Add(n3);
                            }
                        }
                    }
                }
            }

            AdvTree2.AllowUserToReorderColumns = false;
            AdvTree2.MultiNodeDragDropAllowed = false;
            AdvTree2.DragDropEnabled = false;
        }

        /// <summary>
        /// Builds a dashed code from zero-padded parts. For example, with lengths 1, 2, 2 and 3,
        /// the inputs "1", "1", "3" with no cuenta give "1-01-03-000". A part already longer than
        /// its width is kept whole, since PadLeft never cuts.
        /// </summary>
        string arma_codigo_Balance(string nat, string clase, string subclase, string cuenta = "")
        {
            nat = nat.PadLeft(lnatuIFRS, '0');
            clase = clase.PadLeft(lclasIFRS, '0');
            subclase = subclase.PadLeft(lsubIFRS, '0');
            // The tree never passes cuenta, so the last part is always zeros of length lcueIFRS.
            return nat + "-" + clase + "-" + subclase + "-" + cuenta.PadLeft(lcueIFRS, '0');
        }

        private void AdvTree2_NodeDoubleClick(object sender, DevComponents.AdvTree.TreeNodeMouseEventArgs e)
        {
            // Level 0 is the "PLAN BALANCE CLASIFICADO" root, so level 3 means a subclase node;
            // double-clicks on other levels do nothing.
            if (e.Node.Level == 3)
            {
                string[] cod;
                // Splits the code made by arma_codigo_Balance into four parts; the fourth comes
                // from the empty cuenta, so it parses to 0 when lcueIFRS is at least 1.
                cod = e.Node.Text.Split('-');
                var nat = global::System.Convert.ToInt32(cod[0]);
                var cla = global::System.Convert.ToInt32(cod[1]);
                var sub = global::System.Convert.ToInt32(cod[2]);
                var cli = global::System.Convert.ToInt32(cod[3]);
                string id;
                id = BuscarCuenta(nat, cla, sub, cli, periodo);
                // The result is handed back through the shared variable, not through a dialog
                // result, before the form closes.
                MdlVariables.retornoString = id;
                Close();
            }
        }

        /// <summary>
        /// MultiSelect is turned on and the tree is rebuilt first, so the highlights from the last
        /// search are cleared before new matches are marked.
        /// </summary>
        private void Button1_Click(object sender, global::System.EventArgs e)
        {
            AdvTree2.MultiSelect = true;
            Carga_Balance();
            DevComponents.DotNetBar.ElementStyle NewStyle = new DevComponents.DotNetBar.ElementStyle();
            // All matches share this single bold navy style object.
            NewStyle.TextColor = global::System.Drawing.Color.Navy;
            NewStyle.Font = new global::System.Drawing.Font(AdvTree2.Font.FontFamily, AdvTree2.Font.Size, global::System.Drawing.FontStyle.Bold);
            string largo_texto, largo_sin_guiones;
            int cont = 0;
            // AdvTree2.Nodes holds only the root, so n1, n2 and n3 are the naturaleza, clase and
            // subclase levels; only subclase nodes are tested.
            foreach (DevComponents.AdvTree.Node n0 in AdvTree2.Nodes)
            {
                foreach (DevComponents.AdvTree.Node n1 in n0.Nodes)
                {
                    foreach (DevComponents.AdvTree.Node n2 in n1.Nodes)
                    {
                        foreach (DevComponents.AdvTree.Node n3 in n2.Nodes)
                        {
                            // Index 0 ("Por Descripción") matches the description ignoring case;
                            // any other index matches the code with or without its dashes and is
                            // case-sensitive. For example, "10103" matches the code "1-01-03-000"
                            // through its dash-free form "101030000".
                            if (ComboBox1.SelectedIndex == 0)
                            {
                                largo_texto = n3.Cells[1].Text;
                                // An empty search box matches every node, because any string
                                // contains the empty string, so every subclase is expanded and
                                // highlighted.
                                if ((n3.Cells[1].Text.ToUpper()).Contains(TextBox1.Text.ToUpper()))
                                {
                                    // Expands the root, the naturaleza and the clase above the
                                    // match so it is visible.
                                    n3.Parent.Parent.Parent.Expand();
                                    n3.Parent.Parent.Expand();
                                    n3.Parent.Expand();
                                    n3.Style = NewStyle;
                                    cont = checked(cont + 1);
                                }
                            }
                            else
                            {
                                largo_texto = n3.Cells[0].Text;
                                largo_sin_guiones = n3.Cells[0].Text.Replace("-", "");
                                // Uses a non-short-circuit OR; both sides are plain string checks,
                                // so the result is the same as a logical OR.
                                if ((largo_texto.Contains(TextBox1.Text)) | (largo_sin_guiones.Contains(TextBox1.Text)))
                                {
                                    n3.Parent.Parent.Parent.Expand();
                                    n3.Parent.Parent.Expand();
                                    n3.Parent.Expand();
                                    n3.Style = NewStyle;
                                    cont = checked(cont + 1);
                                }
                            }
                        }
                    }
                }
            }

            // Shows how many subclase nodes matched.
            LblInfo.Text = cont.ToString() + " Resultados";
        }

        private void TextBox1_KeyPress(object sender, global::System.Windows.Forms.KeyPressEventArgs e)
        {
            // Enter (char 13) runs the search; marking the key as handled stops the text box from
            // processing it as well.
            if (e.KeyChar == (char)13)
            {
                e.Handled = true;
                Button1.PerformClick();
            }
        }

        /// <summary>
        /// Calls the stored procedure sp_conCuentaBalanceClas with the four code parts and the
        /// period, and returns the first column of the first row as text. If the procedure returns
        /// no rows, Rows[0] throws.
        /// </summary>
        public string BuscarCuenta(int nat, int clase, int subclase, int imputacion, int periodo)
        {
            var CnInd = new global::System.Data.SqlClient.SqlConnection(MdlVariables.StrCon);
            var ds = new global::System.Data.DataSet();
            var sqlSentencia = "sp_conCuentaBalanceClas";
            var da = new global::System.Data.SqlClient.SqlDataAdapter(sqlSentencia, CnInd);
            da.SelectCommand.CommandType = global::System.Data.CommandType.StoredProcedure;
            da.SelectCommand.Parameters.Add("@Naturaleza", global::System.Data.SqlDbType.Int).Value = nat;
            da.SelectCommand.Parameters.Add("@Clase", global::System.Data.SqlDbType.Int).Value = clase;
            da.SelectCommand.Parameters.Add("@Subclase", global::System.Data.SqlDbType.Int).Value = subclase;
            da.SelectCommand.Parameters.Add("@imputacion", global::System.Data.SqlDbType.Int).Value = imputacion;
            da.SelectCommand.Parameters.Add("@Periodo", global::System.Data.SqlDbType.Int).Value = periodo;
            // Fill opens the connection itself and returns it to its earlier state when done, so
            // no explicit Open is needed here.
            da.Fill(ds, "Cuenta");
            var dt = ds.Tables[0];
            string bcuenta;
            bcuenta = dt.Rows[0].ItemArray[0].ToString();
            CnInd.Close();
            return bcuenta;
        }
    }
}
