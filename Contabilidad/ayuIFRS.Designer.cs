using System.Runtime.CompilerServices;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
	[DesignerGenerated()]
	public partial class ayuIFRS : DevComponents.DotNetBar.Office2007Form
	{
		private System.ComponentModel.IContainer components;

		[System.Diagnostics.DebuggerStepThrough()]
		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				if (components != null)
					components.Dispose();
			}
			base.Dispose(disposing);
		}

		//Required by the Windows Form Designer
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.AdvTree2 = new DevComponents.AdvTree.AdvTree();
			this.Node2 = new DevComponents.AdvTree.Node();
			this.NodeConnector2 = new DevComponents.AdvTree.NodeConnector();
			this.ElementStyle2 = new DevComponents.DotNetBar.ElementStyle();
			this.ComboBox1 = new System.Windows.Forms.ComboBox();
			this.Button1 = new System.Windows.Forms.Button();
			this.TextBox1 = new System.Windows.Forms.TextBox();
			this.LblInfo = new DevComponents.DotNetBar.LabelX();
			((System.ComponentModel.ISupportInitialize)this.AdvTree2).BeginInit();
			this.SuspendLayout();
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
			this.AdvTree2.Nodes.AddRange(new DevComponents.AdvTree.Node[] {this.Node2});
			this.AdvTree2.NodesConnector = this.NodeConnector2;
			this.AdvTree2.NodeStyle = this.ElementStyle2;
			this.AdvTree2.PathSeparator = ";";
			this.AdvTree2.Size = new System.Drawing.Size(581, 452);
			this.AdvTree2.Styles.Add(this.ElementStyle2);
			this.AdvTree2.TabIndex = 3;
			this.AdvTree2.Text = "AdvTree2";
			// 
			// Node2
			// 
			this.Node2.Expanded = true;
			this.Node2.Name = "Node2";
			this.Node2.Text = "PLAN IFRS";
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
			// ComboBox1
			// 
			this.ComboBox1.FormattingEnabled = true;
			this.ComboBox1.Items.AddRange(new object[] {
            "Por Descripción",
            "Por Código"});
			this.ComboBox1.Location = new System.Drawing.Point(8, 12);
			this.ComboBox1.Name = "ComboBox1";
			this.ComboBox1.Size = new System.Drawing.Size(121, 21);
			this.ComboBox1.TabIndex = 0;
			// 
			// Button1
			// 
			this.Button1.Location = new System.Drawing.Point(510, 12);
			this.Button1.Name = "Button1";
			this.Button1.Size = new System.Drawing.Size(75, 23);
			this.Button1.TabIndex = 2;
			this.Button1.Text = "Buscar";
			this.Button1.UseVisualStyleBackColor = true;
			// 
			// TextBox1
			// 
			this.TextBox1.Location = new System.Drawing.Point(135, 12);
			this.TextBox1.Name = "TextBox1";
			this.TextBox1.Size = new System.Drawing.Size(360, 20);
			this.TextBox1.TabIndex = 1;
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
			this.LblInfo.TabIndex = 5;
			this.LblInfo.Text = "LabelX1";
			// 
			// ayuIFRS
			// 
			this.ClientSize = new System.Drawing.Size(601, 529);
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
			this.Name = "ayuIFRS";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			((System.ComponentModel.ISupportInitialize)this.AdvTree2).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();
		}

		private System.Windows.Forms.DataGridView _dgvAyuda;

		internal virtual System.Windows.Forms.DataGridView dgvAyuda
		{
			get
			{
				return _dgvAyuda;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_dgvAyuda = value;
			}
		}

		private System.Windows.Forms.Panel _Pn_Buscar;

		internal virtual System.Windows.Forms.Panel Pn_Buscar
		{
			get
			{
				return _Pn_Buscar;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Pn_Buscar = value;
			}
		}

		private System.Windows.Forms.TextBox _txtBuscar;

		internal virtual System.Windows.Forms.TextBox txtBuscar
		{
			get
			{
				return _txtBuscar;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_txtBuscar = value;
			}
		}

		private DevComponents.AdvTree.AdvTree _AdvTree2;

		internal virtual DevComponents.AdvTree.AdvTree AdvTree2
		{
			get
			{
				return _AdvTree2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				DevComponents.AdvTree.TreeNodeMouseEventHandler value_1 = this.AdvTree2_NodeDoubleClick;
				if (_AdvTree2 != null)
				{
					_AdvTree2.NodeDoubleClick -= value_1;
				}
				_AdvTree2 = value;
				if (_AdvTree2 != null)
				{
					_AdvTree2.NodeDoubleClick += value_1;
				}
			}
		}

		private DevComponents.AdvTree.Node _Node2;

		internal virtual DevComponents.AdvTree.Node Node2
		{
			get
			{
				return _Node2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Node2 = value;
			}
		}

		private DevComponents.AdvTree.NodeConnector _NodeConnector2;

		internal virtual DevComponents.AdvTree.NodeConnector NodeConnector2
		{
			get
			{
				return _NodeConnector2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_NodeConnector2 = value;
			}
		}

		private DevComponents.DotNetBar.ElementStyle _ElementStyle2;

		internal virtual DevComponents.DotNetBar.ElementStyle ElementStyle2
		{
			get
			{
				return _ElementStyle2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_ElementStyle2 = value;
			}
		}

		private System.Windows.Forms.ComboBox _ComboBox1;

		internal virtual System.Windows.Forms.ComboBox ComboBox1
		{
			get
			{
				return _ComboBox1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_ComboBox1 = value;
			}
		}

		private System.Windows.Forms.Button _Button1;

		internal virtual System.Windows.Forms.Button Button1
		{
			get
			{
				return _Button1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				System.EventHandler value_1 = this.Button1_Click_1;
				if (_Button1 != null)
				{
					_Button1.Click -= value_1;
				}
				_Button1 = value;
				if (_Button1 != null)
				{
					_Button1.Click += value_1;
				}
			}
		}

		private System.Windows.Forms.TextBox _TextBox1;

		internal virtual System.Windows.Forms.TextBox TextBox1
		{
			get
			{
				return _TextBox1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				System.Windows.Forms.KeyPressEventHandler value_1 = this.TextBox1_KeyPress;
				if (_TextBox1 != null)
				{
					_TextBox1.KeyPress -= value_1;
				}
				_TextBox1 = value;
				if (_TextBox1 != null)
				{
					_TextBox1.KeyPress += value_1;
				}
			}
		}

		private DevComponents.DotNetBar.LabelX _LblInfo;

		internal virtual DevComponents.DotNetBar.LabelX LblInfo
		{
			get
			{
				return _LblInfo;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_LblInfo = value;
			}
		}
	}
}
