using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;


namespace Contabilidad
{
	[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmNuevaCuenta : DevComponents.DotNetBar.OfficeForm
	{
		// Form overrides dispose to clean up the component list.
		[System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			if ((disposing) && (components != null)) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}
		
		// Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;

		// NOTE: The following procedure is required by the Windows Form Designer
		// It can be modified using the Windows Form Designer.  
		// Do not modify it using the code editor.
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmNuevaCuenta));
			this.BtnAceptar = new System.Windows.Forms.Button();
			this.Button2 = new System.Windows.Forms.Button();
			this.Highlighter1 = new DevComponents.DotNetBar.Validator.Highlighter();
			this.QatCustomizeItem1 = new DevComponents.DotNetBar.QatCustomizeItem();
			this.TextBox1 = new System.Windows.Forms.TextBox();
			this.TextBox2 = new System.Windows.Forms.TextBox();
			this.Label1 = new System.Windows.Forms.Label();
			this.Label2 = new System.Windows.Forms.Label();
			this.SuspendLayout();
			//
			//BtnAceptar
			//
			this.Highlighter1.SetHighlightOnFocus(this.BtnAceptar, Conversions.ToBoolean(resources.GetObject("BtnAceptar.HighlightOnFocus")));
			resources.ApplyResources(this.BtnAceptar, "BtnAceptar");
			this.BtnAceptar.Name = "BtnAceptar";
			this.BtnAceptar.UseVisualStyleBackColor = true;
			//
			//Button2
			//
			this.Highlighter1.SetHighlightOnFocus(this.Button2, Conversions.ToBoolean(resources.GetObject("Button2.HighlightOnFocus")));
			resources.ApplyResources(this.Button2, "Button2");
			this.Button2.Name = "Button2";
			this.Button2.UseVisualStyleBackColor = true;
			//
			//Highlighter1
			//
			this.Highlighter1.ContainerControl = this;
			resources.ApplyResources(this.Highlighter1, "Highlighter1");
			this.Highlighter1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
			//
			//QatCustomizeItem1
			//
			this.QatCustomizeItem1.Name = "QatCustomizeItem1";
			//
			//TextBox1
			//
			resources.ApplyResources(this.TextBox1, "TextBox1");
			this.TextBox1.Name = "TextBox1";
			//
			//TextBox2
			//
			resources.ApplyResources(this.TextBox2, "TextBox2");
			this.TextBox2.Name = "TextBox2";
			//
			//Label1
			//
			resources.ApplyResources(this.Label1, "Label1");
			this.Label1.Name = "Label1";
			//
			//Label2
			//
			resources.ApplyResources(this.Label2, "Label2");
			this.Label2.Name = "Label2";
			//
			//FrmNuevaCuenta
			//
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit;
			resources.ApplyResources(this, "$this");
			this.Controls.Add(this.Label2);
			this.Controls.Add(this.Label1);
			this.Controls.Add(this.TextBox2);
			this.Controls.Add(this.TextBox1);
			this.Controls.Add(this.BtnAceptar);
			this.Controls.Add(this.Button2);
			this.DoubleBuffered = true;
			this.EnableGlass = false;
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "FrmNuevaCuenta";
			this.ShowIcon = false;
			this.ShowInTaskbar = false;
			this.ResumeLayout(false);
			this.PerformLayout();
		}

        internal virtual Button BtnAceptar
        {
            get
            {
                return this._BtnAceptar;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {

                EventHandler value2 = new EventHandler(this.BtnAceptar_Click);
                if (this._BtnAceptar != null)
                {
                    this._BtnAceptar.Click -= value2;
                }
                this._BtnAceptar = value;
                if (this._BtnAceptar != null)
                {
                    this._BtnAceptar.Click += value2;
                }
            }
        }


        private Button _BtnAceptar;

        internal virtual Button Button2
        {
            get
            {
                return this._Button2;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value2 = new EventHandler(this.Button2_Click);
                if (this._Button2 != null)
                {
                    this._Button2.Click -= value2;
                }
                this._Button2 = value;
                if (this._Button2 != null)
                {
                    this._Button2.Click += value2;
                }
            }
        }

        private Button _Button2;

        internal virtual DevComponents.DotNetBar.Validator.Highlighter Highlighter1
        {
            get
            {
                return this._Highlighter1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._Highlighter1 = value;
            }
        }


        private DevComponents.DotNetBar.Validator.Highlighter _Highlighter1;

        internal virtual DevComponents.DotNetBar.QatCustomizeItem QatCustomizeItem1
        {
            get
            {
                return this._QatCustomizeItem1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._QatCustomizeItem1 = value;
            }
        }


        private DevComponents.DotNetBar.QatCustomizeItem _QatCustomizeItem1;

        internal virtual TextBox TextBox2
        {
            get
            {
                return this._TextBox2;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {

                EventHandler value2 = new EventHandler(this.TextBox2_TextChanged);
                if (this._TextBox2 != null)
                {
                    this._TextBox2.TextChanged -= value2;
                }
                this._TextBox2 = value;
                if (this._TextBox2 != null)
                {
                    this._TextBox2.TextChanged += value2;
                }
            }
        }


        private TextBox _TextBox2;

        internal virtual TextBox TextBox1
        {
            get
            {
                return this._TextBox1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {

                KeyEventHandler value2 = new KeyEventHandler(this.TextBox1_KeyDown);
                KeyPressEventHandler value3 = new KeyPressEventHandler(this.TextBox1_KeyPress);
                EventHandler value4 = new EventHandler(this.TextBox1_TextChanged);
                if (this._TextBox1 != null)
                {
                    this._TextBox1.KeyDown -= value2;
                    this._TextBox1.KeyPress -= value3;
                    this._TextBox1.TextChanged -= value4;
                }
                this._TextBox1 = value;
                if (this._TextBox1 != null)
                {
                    this._TextBox1.KeyDown += value2;
                    this._TextBox1.KeyPress += value3;
                    this._TextBox1.TextChanged += value4;
                }
            }
        }


        private TextBox _TextBox1;

        internal virtual Label Label2
        {
            get
            {
                return this._Label2;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._Label2 = value;
            }
        }


        private Label _Label2;

        internal virtual Label Label1
        {
            get
            {
                return this._Label1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._Label1 = value;
            }
        }

        
        private Label _Label1;

    }
}
