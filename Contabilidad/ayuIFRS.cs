/*
 * Shows the IFRS chart of accounts for one period as a tree and lets the user pick a subclass. On
 * load the form reads segment widths from the accounting parameters and takes the period from its
 * Tag, then Carga_IFRS queries conPlanIFRS and nests naturalezas, classes and subclasses under the
 * designer's root node. The search button rebuilds the tree and highlights matching subclasses by
 * description or by code. Double-clicking a subclass resolves it through a stored procedure,
 * stores the result in MdlVariables.retornoString and closes the form, so callers read that value
 * after the dialog ends.
 */
using DevComponents.AdvTree;
using DevComponents.DotNetBar;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;

namespace Contabilidad
{
	public partial class ayuIFRS : Office2007Form
	{
		/// <summary>
		/// Accounting period that filters every query and is passed to the stored procedure; set in
		/// the Load handler.
		/// </summary>
		private int periodo;
		/// <summary>
		/// Zero-padding widths for the naturaleza, clase, subclase and cuenta segments of a code;
		/// the naturaleza width is fixed at one digit, and the others come from the parameters.
		/// </summary>
		private int lnatuIFRS;
		private int lclasIFRS;
		private int lsubIFRS;
		private int lcueIFRS;
		private ClsParametrosCon ParametrosCon;
		public int tipo;

		public ayuIFRS()
		{
			Load += ayuIFRS_Load;
			tipo = 1;
			InitializeComponent();
		}

		private void ayuIFRS_Load(object sender, EventArgs e)
		{
			ParametrosCon = new ClsParametrosCon(MdlVariables.StrCon);
			ParametrosCon.Leer();
			periodo = ParametrosCon.Periodo;
			// The period read from the parameters is overwritten by the form's Tag, so the caller
			// must set Tag to a value convertible to an integer before showing the form.
			periodo = Conversions.ToInteger(Tag);
			lnatuIFRS = 1;
			lclasIFRS = ParametrosCon.Largo_cla_IFRS;
			lsubIFRS = ParametrosCon.Largo_sub_IFRS;
			lcueIFRS = ParametrosCon.Largo_cta_IFRS;
			// The tree has to be filled before any search or double-click, since both work only on
			// its nodes.
			Carga_IFRS();
			ComboBox1.SelectedIndex = 0;
			TextBox1.Clear();
			TextBox1.Focus();
			TextBox1.Select();
			LblInfo.Text = "";
		}

		private void Carga_IFRS()
		{
			// Only the children of the root node are cleared, so the root stays and each call
			// rebuilds the lower levels from scratch.
			AdvTree2.Nodes[0].Nodes.Clear();
			var cn = new SqlConnection();
			cn.ConnectionString = MdlVariables.StrCon;
			// aqui creo el codigo del gran node papa
			string lis_natu;
			// A clase of 0 marks a naturaleza row; likewise subclase 0 marks a class row and
			// imputacion 0 a subclass row, so each query picks out one level of the plan.
			lis_natu = "SELECT * FROM conPlanIFRS WHERE naturaleza >0 AND  clase=0 AND Periodo = " + periodo.ToString();
			lis_natu += " order by naturaleza ";
			string lis_clase;
			lis_clase = "SELECT * FROM conPlanIFRS WHERE clase > 0 and subclase = 0  AND Periodo = " + periodo.ToString();
			lis_clase += "order by clase";
			string lis_super_cla;
			lis_super_cla = "SELECT * FROM conPlanIFRS WHERE subclase > 0 and imputacion = 0 AND Periodo = " + periodo.ToString();
			lis_super_cla += "order by subclase";
			string lis_cuenta;
			lis_cuenta = "SELECT * FROM conPlanIFRS WHERE imputacion > 0 AND Periodo = " + periodo.ToString();
			lis_cuenta += "order by cuenta";
			cn.Open();
			var ds = new DataSet();
			// One adapter is reused on the open connection, and each Fill adds a table in order,
			// which is why Tables[0], [1] and [2] below hold naturalezas, classes and subclasses.
			var Da = new SqlDataAdapter("", cn);
			Da.SelectCommand.CommandText = lis_natu;
			Da.Fill(ds, "Naturalezas");
			Da.SelectCommand.CommandText = lis_clase;
			Da.Fill(ds, "Clases");
			Da.SelectCommand.CommandText = lis_super_cla;
			Da.Fill(ds, "Subclases");
			cn.Close();
			DataTable dt = ds.Tables[0];
			DataTable dt2 = ds.Tables[1];
			DataTable dt3 = ds.Tables[2];
			AdvTree2.CellEdit = true;
			//este ciclo llama a los niveles superiores, que tiene sub-clases como la naturaleza y clase
			foreach (DataRow dr in dt.Rows)
			{
				var codnode = new Node();
				codnode.Text = dr["Naturaleza"].ToString().PadLeft(lnatuIFRS, '0');
				codnode.Image = Contabilidad.My.Resources.Resources.FolderClosed;
				codnode.Cells.Add(new Cell(dr["descripcion"].ToString()));
				codnode.Name = dr["descripcion"].ToString();
				codnode.Cells[0].Editable = false;
				codnode.Cells[1].Editable = false;
				codnode.Editable = true;
				// The padded Text set above is replaced by the full dashed code; the description
				// sits in the second cell, which the search reads as Cells[1].
				codnode.Text = arma_codigo_IFRS(Conversions.ToString(dr["Naturaleza"]), Conversions.ToString(dr["Clase"]), Conversions.ToString(dr["Subclase"]), "");
				codnode.Tag = dr["Naturaleza"].ToString().PadLeft(lnatuIFRS, '0');
				AdvTree2.Nodes[0].Nodes.Add(codnode);
				//aqui creo la struvtura de las clases dentro de las naturalezas
				foreach (DataRow dr2 in dt2.Rows)
				{
					// Every class row is scanned for each naturaleza, and only rows with the same
					// naturaleza are nested under it.
					if (Operators.ConditionalCompareObjectEqual(dr["Naturaleza"], dr2["Naturaleza"], false))
					{
						var clasenode = new Node();
						clasenode.Text = dr2["clase"].ToString().PadLeft(lclasIFRS, '0');
						clasenode.Image = Contabilidad.My.Resources.Resources.FolderClosed;
						clasenode.Cells.Add(new Cell(dr2["descripcion"].ToString()));
						clasenode.Name = dr2["descripcion"].ToString();
						clasenode.Cells[0].Editable = false;
						clasenode.Cells[1].Editable = false;
						clasenode.Text = arma_codigo_IFRS(Conversions.ToString(dr2["Naturaleza"]), Conversions.ToString(dr2["Clase"]), Conversions.ToString(dr2["Subclase"]), "");
						clasenode.Tag = dr2["clase"].ToString().PadLeft(lclasIFRS, '0');
						codnode.Nodes.Add(clasenode);
						//aqui creo la estructura anidada de las sub-clases dentro de las clases
						foreach (DataRow dr3 in dt3.Rows)
						{
							// Both clase and naturaleza are compared, so equal class numbers under
							// different naturalezas don't mix their subclasses.
							if (Conversions.ToBoolean(Operators.AndObject(Operators.CompareObjectEqual(dr2["Clase"], dr3["Clase"], false), Operators.CompareObjectEqual(dr2["Naturaleza"], dr3["Naturaleza"], false))))
							{
								var subclasenode = new Node();
								subclasenode.Text = dr3["subclase"].ToString().PadLeft(lsubIFRS, '0');
								subclasenode.Image = Contabilidad.My.Resources.Resources.FolderClosed;
								subclasenode.Cells.Add(new Cell(dr3["descripcion"].ToString()));
								subclasenode.Name = dr3["descripcion"].ToString();
								subclasenode.Cells[0].Editable = false;
								subclasenode.Cells[1].Editable = false;
								subclasenode.Text = arma_codigo_IFRS(Conversions.ToString(dr3["Naturaleza"]), Conversions.ToString(dr3["Clase"]), Conversions.ToString(dr3["Subclase"]), "");
								subclasenode.Tag = dr3["subclase"].ToString().PadLeft(lclasIFRS, '0');
								clasenode.Nodes.Add(subclasenode);
							}
						}
					}
				}
			}
			AdvTree2.AllowUserToReorderColumns = false;
			AdvTree2.MultiNodeDragDropAllowed = false;
			AdvTree2.DragDropEnabled = false;
		}

		private string arma_codigo_IFRS(string nat, string clase, string subclase, string cuenta = "")
		{
			// Each segment is left-padded with zeros and joined by dashes; with widths 1, 2, 2 and
			// 3, nat "1", clase "3" and subclase "0" give "1-03-00-000". Every call in Carga_IFRS
			// passes an empty cuenta, so the last segment is all zeros.
			nat = nat.PadLeft(lnatuIFRS, '0');
			clase = clase.PadLeft(lclasIFRS, '0');
			subclase = subclase.PadLeft(lsubIFRS, '0');
			string codigo;
			codigo = nat + "-" + clase + "-" + subclase + "-" + cuenta.PadLeft(lcueIFRS, '0');
			return codigo;
		}

		private void AdvTree2_NodeDoubleClick(object sender, TreeNodeMouseEventArgs e)
		{
			// Level 3 holds the subclass nodes (root 0, naturaleza 1, clase 2); a double-click on
			// any other level does nothing.
			if (e.Node.Level == 3)
			{
				string[] Arreglo;
				// The dashed code splits into four numeric parts. For example, "1-03-00-000" gives
				// 1, 3, 0 and 0, so imputacion 0 is sent.
				Arreglo = e.Node.Text.Split('-');
				int a0;
				int a1;
				int a2;
				int a3;
				a0 = Convert.ToInt32(Arreglo[0]);
				a1 = Convert.ToInt32(Arreglo[1]);
				a2 = Convert.ToInt32(Arreglo[2]);
				a3 = Convert.ToInt32(Arreglo[3]);
				string var;
				var = BuscarCuenta(a0, a1, a2, a3, periodo);
				// The result goes back through a shared module variable, so the caller reads
				// MdlVariables.retornoString once the form has closed.
				MdlVariables.retornoString = var;
				Close();
			}
		}

		private void Button1_Click(object sender, EventArgs e)
		{
			Node root = AdvTree2.Nodes[0];
			var result = root.Nodes.Find(TextBox1.Text.Trim(), true);
		}

		private void Button1_Click_1(object sender, EventArgs e)
		{
			// The tree is rebuilt below before searching, which drops the bold style and expansion
			// left by an earlier search.
			AdvTree2.MultiSelect = true;
			// le enseño a cargar el nodo desde el inicio
			Carga_IFRS();
			// creo el estilo de la letra cuando es encontrado
			var estilo = new ElementStyle();
			estilo.TextColor = System.Drawing.Color.Navy;
			estilo.Font = new System.Drawing.Font(AdvTree2.Font.FontFamily, AdvTree2.Font.Size, System.Drawing.FontStyle.Bold);
			string datoCol;
			string datoColSinGuion;
			// cargo el treeview hasta la ultima sub-clase
			// creo un contador de los nodos encontrados
			int count = 0;
			// The four nested loops walk root, naturaleza, clase and subclase, so only subclass
			// nodes are tested and naturaleza or class rows never match.
			foreach (Node AdvNode in AdvTree2.Nodes)
			{
				foreach (Node AdvNode1 in AdvNode.Nodes)
				{
					foreach (Node AdvNode2 in AdvNode1.Nodes)
					{
						foreach (Node AdvNode3 in AdvNode2.Nodes)
						{
							if (ComboBox1.SelectedIndex == 0)
							{
								datoCol = AdvNode3.Cells[1].Text;
								// The description search ignores case. An empty search text is
								// contained in every string, so every subclass gets highlighted.
								if (AdvNode3.Cells[1].Text.ToUpper().Contains(TextBox1.Text.ToUpper()))
								{
									// Parent.Parent.Parent is the root, so the whole path down to
									// the match is expanded.
									AdvNode3.Parent.Parent.Parent.Expand();
									AdvNode3.Parent.Parent.Expand();
									AdvNode3.Parent.Expand();
									AdvNode3.Style = estilo;
									count = checked(count + 1);
								}
							}
							else
							{
								// The code search is case-sensitive and matches either the dashed
								// code or the same code with its dashes removed, so "10300" finds
								// "1-03-00-000" through "103000000".
								datoCol = AdvNode3.Cells[0].Text;
								//recupero los dos codigos, con y sin guiones
								datoColSinGuion = AdvNode3.Cells[0].Text.Replace("-", "");
								//si se encuentra en alguno de los dos datos ingresados, expando el label donde esta el estilo
								if (datoCol.Contains(TextBox1.Text) | datoColSinGuion.Contains(TextBox1.Text))
								{
									AdvNode3.Parent.Parent.Parent.Expand();
									AdvNode3.Parent.Parent.Expand();
									AdvNode3.Parent.Expand();
									AdvNode3.Style = estilo;
									count = checked(count + 1);
								}
							}
						}
					}
				}
			}
			// Shows how many subclasses were highlighted.
			LblInfo.Text = count.ToString() + " Resultados";
		}

		private void TextBox1_KeyPress(object sender, KeyPressEventArgs e)
		{
			// Enter runs the search, and marking the key handled keeps the text box from
			// processing it.
			if (e.KeyChar == '\r')
			{
				e.Handled = true;
				Button1.PerformClick();
			}

		}

		/// <summary>
		/// Runs sp_conBuscarCuentaIFRS with the four code segments and the period, and returns the
		/// first column of the first row as text. Fill opens the closed connection itself for the
		/// query.
		/// </summary>
		public string BuscarCuenta(int nat, int clase, int subclase, int imputacion, int periodo)
		{
			var cn = new SqlConnection(MdlVariables.StrCon);
			var ds = new DataSet();
			string sql = "sp_conBuscarCuentaIFRS";
			var da = new SqlDataAdapter(sql, cn);
			da.SelectCommand.CommandType = CommandType.StoredProcedure;
			da.SelectCommand.Parameters.Add("@Naturaleza", SqlDbType.Int).Value = nat;
			da.SelectCommand.Parameters.Add("@Clase", SqlDbType.Int).Value = clase;
			da.SelectCommand.Parameters.Add("@Subclase", SqlDbType.Int).Value = subclase;
			da.SelectCommand.Parameters.Add("@imputacion", SqlDbType.Int).Value = imputacion;
			da.SelectCommand.Parameters.Add("@Periodo", SqlDbType.Int).Value = periodo;
			da.Fill(ds, "Cuenta");
			DataTable dt;
			dt = ds.Tables[0];
			string valor;
			valor = dt.Rows[0].ItemArray[0].ToString();
			cn.Close();
			return valor;
		}
	}
}
