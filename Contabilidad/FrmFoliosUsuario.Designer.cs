namespace Contabilidad
{
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using System;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Drawing;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;
    using DevComponents.DotNetBar;
    using DevComponents.DotNetBar.Controls;
    using DevComponents.Editors;

    [DesignerGenerated()]
    public partial class FrmFoliosUsuario : DevComponents.DotNetBar.OfficeForm
    {
        // Form overrides dispose to clean up the component list.
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components is object)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            DataGridViewCellStyle DataGridViewCellStyle8 = new DataGridViewCellStyle();
            DataGridViewCellStyle DataGridViewCellStyle1 = new DataGridViewCellStyle();
            DataGridViewCellStyle DataGridViewCellStyle3 = new DataGridViewCellStyle();
            DataGridViewCellStyle DataGridViewCellStyle2 = new DataGridViewCellStyle();
            DataGridViewCellStyle DataGridViewCellStyle4 = new DataGridViewCellStyle();
            DataGridViewCellStyle DataGridViewCellStyle5 = new DataGridViewCellStyle();
            DataGridViewCellStyle DataGridViewCellStyle6 = new DataGridViewCellStyle();
            DataGridViewCellStyle DataGridViewCellStyle7 = new DataGridViewCellStyle();
            DataGridViewCellStyle DataGridViewCellStyle9 = new DataGridViewCellStyle();
            dgvDetalle = new DataGridViewX();
            ButtonX1 = new ButtonX();
            Label4 = new Label();
            TxtAño = new IntegerInput();
            Label15 = new Label();
            CmbMes = new ComboBox();
            DataGridViewTextBoxColumn1 = new DataGridViewTextBoxColumn();
            DataGridViewTextBoxColumn2 = new DataGridViewTextBoxColumn();
            DataGridViewTextBoxColumn3 = new DataGridViewTextBoxColumn();
            DataGridViewTextBoxColumn4 = new DataGridViewTextBoxColumn();
            ColumnUsuario = new DataGridViewTextBoxColumn();
            ColumnFolioInicial = new DataGridViewTextBoxColumn();
            ColumnCorrelativoFinal = new DataGridViewTextBoxColumn();
            ColumnActual = new DataGridViewTextBoxColumn();
            ((System.ComponentModel.ISupportInitialize)dgvDetalle).BeginInit();
            ((System.ComponentModel.ISupportInitialize)TxtAño).BeginInit();
            SuspendLayout();
            // 
            // dgvDetalle
            // 
            dgvDetalle.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            dgvDetalle.Columns.AddRange(new DataGridViewColumn[] { ColumnUsuario, ColumnFolioInicial, ColumnCorrelativoFinal, ColumnActual });
            DataGridViewCellStyle8.Alignment = DataGridViewContentAlignment.MiddleLeft;
            DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window;
            DataGridViewCellStyle8.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, Conversions.ToByte("0"));
            DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText;
            DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.ControlText;
            DataGridViewCellStyle8.WrapMode = DataGridViewTriState.False;
            dgvDetalle.DefaultCellStyle = DataGridViewCellStyle8;
            dgvDetalle.GridColor = System.Drawing.Color.FromArgb(208, 215, 229);
            dgvDetalle.Location = new System.Drawing.Point(12, 41);
            dgvDetalle.Name = "dgvDetalle";
            dgvDetalle.Size = new System.Drawing.Size(499, 347);
            dgvDetalle.TabIndex = 0;
            // 
            // ButtonX1
            // 
            ButtonX1.AccessibleRole = AccessibleRole.PushButton;
            ButtonX1.ColorTable = eButtonColor.MagentaWithBackground;
            ButtonX1.Location = new System.Drawing.Point(436, 394);
            ButtonX1.Name = "ButtonX1";
            ButtonX1.Size = new System.Drawing.Size(75, 23);
            ButtonX1.Style = eDotNetBarStyle.StyleManagerControlled;
            ButtonX1.TabIndex = 2;
            ButtonX1.Text = "Guardar";
            // 
            // Label4
            // 
            Label4.AutoSize = true;
            Label4.BackColor = System.Drawing.Color.Transparent;
            Label4.Location = new System.Drawing.Point(12, 17);
            Label4.Name = "Label4";
            Label4.Size = new System.Drawing.Size(26, 13);
            Label4.TabIndex = 4;
            Label4.Text = "Año";
            // 
            // TxtAño
            // 
            // 
            // 
            // 
            TxtAño.BackColor = System.Drawing.Color.White;
            TxtAño.BackgroundStyle.Class = "DateTimeInputBackground";
            TxtAño.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            TxtAño.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Right;
            TxtAño.Location = new System.Drawing.Point(44, 14);
            TxtAño.MaxValue = 2020;
            TxtAño.MinValue = 1901;
            TxtAño.Name = "TxtAño";
            TxtAño.ShowUpDown = true;
            TxtAño.Size = new System.Drawing.Size(50, 20);
            TxtAño.TabIndex = 5;
            TxtAño.Value = 2000;
            // 
            // Label15
            // 
            Label15.AutoSize = true;
            Label15.BackColor = System.Drawing.Color.Transparent;
            Label15.Location = new System.Drawing.Point(100, 17);
            Label15.Name = "Label15";
            Label15.Size = new System.Drawing.Size(27, 13);
            Label15.TabIndex = 6;
            Label15.Text = "Mes";
            // 
            // CmbMes
            // 
            CmbMes.DropDownStyle = ComboBoxStyle.DropDownList;
            CmbMes.FormattingEnabled = true;
            CmbMes.Items.AddRange(new object[] { "ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SEPTIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE" });
            CmbMes.Location = new System.Drawing.Point(133, 12);
            CmbMes.Name = "CmbMes";
            CmbMes.Size = new System.Drawing.Size(124, 21);
            CmbMes.TabIndex = 7;
            // 
            // DataGridViewTextBoxColumn1
            // 
            DataGridViewTextBoxColumn1.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            DataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.MiddleRight;
            DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle1;
            DataGridViewTextBoxColumn1.HeaderText = "Usuario";
            DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1";
            // 
            // DataGridViewTextBoxColumn2
            // 
            DataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.MiddleRight;
            DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle3;
            DataGridViewTextBoxColumn2.HeaderText = "Desde ";
            DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2";
            // 
            // DataGridViewTextBoxColumn3
            // 
            DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.BottomRight;
            DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle2;
            DataGridViewTextBoxColumn3.HeaderText = "Hasta";
            DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3";
            // 
            // DataGridViewTextBoxColumn4
            // 
            DataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.MiddleRight;
            DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle4;
            DataGridViewTextBoxColumn4.HeaderText = "Actual";
            DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4";
            // 
            // ColumnUsuario
            // 
            ColumnUsuario.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            DataGridViewCellStyle5.Alignment = DataGridViewContentAlignment.MiddleLeft;
            ColumnUsuario.DefaultCellStyle = DataGridViewCellStyle5;
            ColumnUsuario.HeaderText = "Usuario";
            ColumnUsuario.Name = "ColumnUsuario";
            ColumnUsuario.ReadOnly = true;
            // 
            // ColumnFolioInicial
            // 
            DataGridViewCellStyle6.Alignment = DataGridViewContentAlignment.MiddleRight;
            ColumnFolioInicial.DefaultCellStyle = DataGridViewCellStyle6;
            ColumnFolioInicial.HeaderText = "Desde ";
            ColumnFolioInicial.Name = "ColumnFolioInicial";
            // 
            // ColumnCorrelativoFinal
            // 
            DataGridViewCellStyle7.Alignment = DataGridViewContentAlignment.BottomRight;
            ColumnCorrelativoFinal.DefaultCellStyle = DataGridViewCellStyle7;
            ColumnCorrelativoFinal.HeaderText = "Hasta";
            ColumnCorrelativoFinal.Name = "ColumnCorrelativoFinal";
            // 
            // ColumnActual
            // 
            DataGridViewCellStyle9.Alignment = DataGridViewContentAlignment.MiddleRight;
            ColumnActual.DefaultCellStyle = DataGridViewCellStyle9;
            ColumnActual.HeaderText = "Actual";
            ColumnActual.Name = "ColumnActual";
            // 
            // FrmFoliosUsuario
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(523, 434);
            Controls.Add(Label4);
            Controls.Add(TxtAño);
            Controls.Add(Label15);
            Controls.Add(CmbMes);
            Controls.Add(ButtonX1);
            Controls.Add(dgvDetalle);
            Name = "FrmFoliosUsuario";
            Text = "FrmFoliosUsuario";
            ((System.ComponentModel.ISupportInitialize)dgvDetalle).EndInit();
            ((System.ComponentModel.ISupportInitialize)TxtAño).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }

        [AccessedThroughProperty("dgvDetalle")]
        private DataGridViewX _dgvDetalle;

        internal virtual DataGridViewX dgvDetalle
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _dgvDetalle;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                DataGridViewCellEventHandler value1 = dgvDetalle_CellValueChanged;
                if (_dgvDetalle is object)
                {
                    _dgvDetalle.CellValueChanged -= value1;
                }

                _dgvDetalle = value;
                if (_dgvDetalle is object)
                {
                    _dgvDetalle.CellValueChanged += value1;
                }
            }
        }

        [AccessedThroughProperty("ButtonX1")]
        private ButtonX _ButtonX1;

        internal virtual ButtonX ButtonX1
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _ButtonX1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = ButtonX1_Click;
                if (_ButtonX1 is object)
                {
                    _ButtonX1.Click -= value1;
                }

                _ButtonX1 = value;
                if (_ButtonX1 is object)
                {
                    _ButtonX1.Click += value1;
                }
            }
        }

        [AccessedThroughProperty("DataGridViewTextBoxColumn1")]
        private DataGridViewTextBoxColumn _DataGridViewTextBoxColumn1;

        internal virtual DataGridViewTextBoxColumn DataGridViewTextBoxColumn1
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _DataGridViewTextBoxColumn1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _DataGridViewTextBoxColumn1 = value;
            }
        }

        [AccessedThroughProperty("DataGridViewTextBoxColumn2")]
        private DataGridViewTextBoxColumn _DataGridViewTextBoxColumn2;

        internal virtual DataGridViewTextBoxColumn DataGridViewTextBoxColumn2
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _DataGridViewTextBoxColumn2;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _DataGridViewTextBoxColumn2 = value;
            }
        }

        [AccessedThroughProperty("DataGridViewTextBoxColumn3")]
        private DataGridViewTextBoxColumn _DataGridViewTextBoxColumn3;

        internal virtual DataGridViewTextBoxColumn DataGridViewTextBoxColumn3
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _DataGridViewTextBoxColumn3;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _DataGridViewTextBoxColumn3 = value;
            }
        }

        [AccessedThroughProperty("DataGridViewTextBoxColumn4")]
        private DataGridViewTextBoxColumn _DataGridViewTextBoxColumn4;

        internal virtual DataGridViewTextBoxColumn DataGridViewTextBoxColumn4
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _DataGridViewTextBoxColumn4;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _DataGridViewTextBoxColumn4 = value;
            }
        }

        [AccessedThroughProperty("Label4")]
        private Label _Label4;

        internal virtual Label Label4
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _Label4;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label4 = value;
            }
        }

        [AccessedThroughProperty("TxtAño")]
        private IntegerInput _TxtAño;

        internal virtual IntegerInput TxtAño
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _TxtAño;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = TxtAño_ValueChanged;
                if (_TxtAño is object)
                {
                    _TxtAño.ValueChanged -= value1;
                }

                _TxtAño = value;
                if (_TxtAño is object)
                {
                    _TxtAño.ValueChanged += value1;
                }
            }
        }

        [AccessedThroughProperty("Label15")]
        private Label _Label15;

        internal virtual Label Label15
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _Label15;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label15 = value;
            }
        }

        [AccessedThroughProperty("CmbMes")]
        private ComboBox _CmbMes;

        internal virtual ComboBox CmbMes
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _CmbMes;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = CmbMes_SelectedIndexChanged;
                if (_CmbMes is object)
                {
                    _CmbMes.SelectedIndexChanged -= value1;
                }

                _CmbMes = value;
                if (_CmbMes is object)
                {
                    _CmbMes.SelectedIndexChanged += value1;
                }
            }
        }

        [AccessedThroughProperty("ColumnUsuario")]
        private DataGridViewTextBoxColumn _ColumnUsuario;

        internal virtual DataGridViewTextBoxColumn ColumnUsuario
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _ColumnUsuario;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ColumnUsuario = value;
            }
        }

        [AccessedThroughProperty("ColumnFolioInicial")]
        private DataGridViewTextBoxColumn _ColumnFolioInicial;

        internal virtual DataGridViewTextBoxColumn ColumnFolioInicial
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _ColumnFolioInicial;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ColumnFolioInicial = value;
            }
        }

        [AccessedThroughProperty("ColumnCorrelativoFinal")]
        private DataGridViewTextBoxColumn _ColumnCorrelativoFinal;

        internal virtual DataGridViewTextBoxColumn ColumnCorrelativoFinal
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _ColumnCorrelativoFinal;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ColumnCorrelativoFinal = value;
            }
        }

        [AccessedThroughProperty("ColumnActual")]
        private DataGridViewTextBoxColumn _ColumnActual;

        internal virtual DataGridViewTextBoxColumn ColumnActual
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _ColumnActual;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ColumnActual = value;
            }
        }
    }
}
