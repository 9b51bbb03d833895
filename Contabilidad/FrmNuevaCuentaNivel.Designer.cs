using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace Contabilidad
{
    [DesignerGenerated()]
    public partial class FrmNuevaCuentaNivel : DevComponents.DotNetBar.OfficeForm
    {
        public FrmNuevaCuentaNivel()
        {
            Load += FrmNumeroDocto_Load;
            KeyPress += FrmNuevaCuenta_KeyPress;
            KeyDown += FrmNuevaCuenta_KeyDown;
            oConexion = new ClsConexion();
            datos = new string[11];
            InitializeComponent();
        }

        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            if (disposing && components is not null)
                components.Dispose();
            base.Dispose(disposing);
        }

        private System.ComponentModel.IContainer components;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmNuevaCuentaNivel));
            BtnAceptar = new Button();
            Button2 = new Button();
            Highlighter1 = new DevComponents.DotNetBar.Validator.Highlighter();
            QatCustomizeItem1 = new DevComponents.DotNetBar.QatCustomizeItem();
            TextBox1 = new TextBox();
            TextBox2 = new TextBox();
            Label1 = new Label();
            Label2 = new Label();
            LabelX1 = new DevComponents.DotNetBar.LabelX();
            SuspendLayout();
            // BtnAceptar
            Highlighter1.SetHighlightOnFocus(BtnAceptar, Conversions.ToBoolean(resources.GetObject("BtnAceptar.HighlightOnFocus")));
            resources.ApplyResources(BtnAceptar, "BtnAceptar");
            BtnAceptar.Name = "BtnAceptar";
            BtnAceptar.UseVisualStyleBackColor = true;
            // Button2
            Highlighter1.SetHighlightOnFocus(Button2, Conversions.ToBoolean(resources.GetObject("Button2.HighlightOnFocus")));
            resources.ApplyResources(Button2, "Button2");
            Button2.Name = "Button2";
            Button2.UseVisualStyleBackColor = true;
            // Highlighter1
            Highlighter1.ContainerControl = this;
            resources.ApplyResources(Highlighter1, "Highlighter1");
            Highlighter1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY";
            // QatCustomizeItem1
            QatCustomizeItem1.Name = "QatCustomizeItem1";
            // TextBox1
            resources.ApplyResources(TextBox1, "TextBox1");
            TextBox1.Name = "TextBox1";
            // TextBox2
            resources.ApplyResources(TextBox2, "TextBox2");
            TextBox2.Name = "TextBox2";
            // Label1
            resources.ApplyResources(Label1, "Label1");
            Label1.Name = "Label1";
            // Label2
            resources.ApplyResources(Label2, "Label2");
            Label2.Name = "Label2";
            // LabelX1
            LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            resources.ApplyResources(LabelX1, "LabelX1");
            LabelX1.Name = "LabelX1";
            // FrmNuevaCuentaNivel
            AutoScaleMode = AutoScaleMode.Inherit;
            resources.ApplyResources(this, "$this");
            Controls.Add(LabelX1);
            Controls.Add(Label2);
            Controls.Add(Label1);
            Controls.Add(TextBox2);
            Controls.Add(TextBox1);
            Controls.Add(BtnAceptar);
            Controls.Add(Button2);
            EnableGlass = false;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "FrmNuevaCuentaNivel";
            ShowIcon = false;
            ShowInTaskbar = false;
            ResumeLayout(false);
            PerformLayout();
        }

        private Button _BtnAceptar;

        internal virtual Button BtnAceptar
        {
            get
            {
                return _BtnAceptar;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = BtnAceptar_Click;
                if (_BtnAceptar is not null)
                {
                    _BtnAceptar.Click -= eventHandler;
                }

                _BtnAceptar = value;
                if (_BtnAceptar is not null)
                {
                    _BtnAceptar.Click += eventHandler;
                }
            }
        }

        private Button _Button2;

        internal virtual Button Button2
        {
            get
            {
                return _Button2;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = Button2_Click;
                if (_Button2 is not null)
                {
                    _Button2.Click -= eventHandler;
                }

                _Button2 = value;
                if (_Button2 is not null)
                {
                    _Button2.Click += eventHandler;
                }
            }
        }

        private DevComponents.DotNetBar.Validator.Highlighter _Highlighter1;

        internal virtual DevComponents.DotNetBar.Validator.Highlighter Highlighter1
        {
            get
            {
                return _Highlighter1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Highlighter1 = value;
            }
        }

        private DevComponents.DotNetBar.QatCustomizeItem _QatCustomizeItem1;

        internal virtual DevComponents.DotNetBar.QatCustomizeItem QatCustomizeItem1
        {
            get
            {
                return _QatCustomizeItem1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _QatCustomizeItem1 = value;
            }
        }

        private TextBox _TextBox2;

        internal virtual TextBox TextBox2
        {
            get
            {
                return _TextBox2;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = TextBox2_TextChanged;
                if (_TextBox2 is not null)
                {
                    _TextBox2.TextChanged -= eventHandler;
                }

                _TextBox2 = value;
                if (_TextBox2 is not null)
                {
                    _TextBox2.TextChanged += eventHandler;
                }
            }
        }

        private TextBox _TextBox1;

        internal virtual TextBox TextBox1
        {
            get
            {
                return _TextBox1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                KeyEventHandler eventHandler = TextBox1_KeyDown;
                KeyPressEventHandler eventHandler1 = TextBox1_KeyPress;
                EventHandler eventHandler2 = TextBox1_TextChanged;
                if (_TextBox1 is not null)
                {
                    _TextBox1.KeyDown -= eventHandler;
                    _TextBox1.KeyPress -= eventHandler1;
                    _TextBox1.TextChanged -= eventHandler2;
                }

                _TextBox1 = value;
                if (_TextBox1 is not null)
                {
                    _TextBox1.KeyDown += eventHandler;
                    _TextBox1.KeyPress += eventHandler1;
                    _TextBox1.TextChanged += eventHandler2;
                }
            }
        }

        private Label _Label2;

        internal virtual Label Label2
        {
            get
            {
                return _Label2;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label2 = value;
            }
        }

        private Label _Label1;

        internal virtual Label Label1
        {
            get
            {
                return _Label1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label1 = value;
            }
        }

        private DevComponents.DotNetBar.LabelX _LabelX1;

        internal virtual DevComponents.DotNetBar.LabelX LabelX1
        {
            get
            {
                return _LabelX1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _LabelX1 = value;
            }
        }
    }
}
