namespace Contabilidad
{
    using System.Diagnostics;
    using System.Windows.Forms;
    using DevComponents.DotNetBar;
    using DevComponents.DotNetBar.Controls;
    using DevComponents.Editors;
    using DevComponents.Editors.DateTimeAdv;

    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmDocumentoscyv : DevComponents.DotNetBar.OfficeForm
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

        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            LabelX1 = new LabelX();
            Cmb_TipoIngreso = new ComboBoxEx();
            LabelX2 = new LabelX();
            TxtPeriodo = new IntegerInput();
            LabelX3 = new LabelX();
            CmbMes = new ComboBox();
            LabelX4 = new LabelX();
            TxtCorrelativo = new TextBoxX();
            LabelX5 = new LabelX();
            Cmb_TipoDocto = new ComboBoxEx();
            LabelX6 = new LabelX();
            txtRutcte = new TextBoxX();
            LblNombre = new LabelX();
            LabelX7 = new LabelX();
            txtNuminv = new TextBoxX();
            LabelX8 = new LabelX();
            DtpFechaDocto = new DateTimeInput();
            LabelX9 = new LabelX();
            DtpFechaVto = new DateTimeInput();
            LabelX10 = new LabelX();
            TxtDocRef = new IntegerInput();
            LabelX11 = new LabelX();
            TxtNumDocRef = new IntegerInput();
            LabelX12 = new LabelX();
            CmbUnidad = new ComboBoxEx();
            LabelX13 = new LabelX();
            TxtGlosa = new TextBoxX();
            LabelX14 = new LabelX();
            TxtAfecto = new DoubleInput();
            LabelX15 = new LabelX();
            TxtExento = new DoubleInput();
            LabelX16 = new LabelX();
            TxtIva = new DoubleInput();
            LabelX17 = new LabelX();
            TxtTotal = new DoubleInput();
            BtnNuevo = new ButtonX();
            BtnGrabar = new ButtonX();
            BtnEliminar = new ButtonX();
            SuspendLayout();
            // 
            // LabelX1
            // 
            LabelX1.Location = new System.Drawing.Point(12, 12);
            LabelX1.Name = "LabelX1";
            LabelX1.Size = new System.Drawing.Size(90, 20);
            LabelX1.TabIndex = 0;
            LabelX1.Text = "Tipo Ingreso";
            // 
            // Cmb_TipoIngreso
            // 
            Cmb_TipoIngreso.Location = new System.Drawing.Point(110, 12);
            Cmb_TipoIngreso.Name = "Cmb_TipoIngreso";
            Cmb_TipoIngreso.Size = new System.Drawing.Size(120, 21);
            Cmb_TipoIngreso.TabIndex = 1;
            // 
            // LabelX2
            // 
            LabelX2.Location = new System.Drawing.Point(245, 12);
            LabelX2.Name = "LabelX2";
            LabelX2.Size = new System.Drawing.Size(40, 20);
            LabelX2.TabIndex = 2;
            LabelX2.Text = "Año";
            // 
            // TxtPeriodo
            // 
            TxtPeriodo.Location = new System.Drawing.Point(290, 12);
            TxtPeriodo.Name = "TxtPeriodo";
            TxtPeriodo.Size = new System.Drawing.Size(60, 20);
            TxtPeriodo.TabIndex = 3;
            // 
            // LabelX3
            // 
            LabelX3.Location = new System.Drawing.Point(360, 12);
            LabelX3.Name = "LabelX3";
            LabelX3.Size = new System.Drawing.Size(35, 20);
            LabelX3.TabIndex = 4;
            LabelX3.Text = "Mes";
            // 
            // CmbMes
            // 
            CmbMes.Location = new System.Drawing.Point(400, 12);
            CmbMes.Name = "CmbMes";
            CmbMes.Size = new System.Drawing.Size(110, 21);
            CmbMes.TabIndex = 5;
            // 
            // LabelX4
            // 
            LabelX4.Location = new System.Drawing.Point(12, 40);
            LabelX4.Name = "LabelX4";
            LabelX4.Size = new System.Drawing.Size(90, 20);
            LabelX4.TabIndex = 6;
            LabelX4.Text = "Correlativo";
            // 
            // TxtCorrelativo
            // 
            TxtCorrelativo.Location = new System.Drawing.Point(110, 40);
            TxtCorrelativo.Name = "TxtCorrelativo";
            TxtCorrelativo.Size = new System.Drawing.Size(80, 20);
            TxtCorrelativo.TabIndex = 7;
            // 
            // LabelX5
            // 
            LabelX5.Location = new System.Drawing.Point(12, 68);
            LabelX5.Name = "LabelX5";
            LabelX5.Size = new System.Drawing.Size(90, 20);
            LabelX5.TabIndex = 8;
            LabelX5.Text = "Tipo Docto.";
            // 
            // Cmb_TipoDocto
            // 
            Cmb_TipoDocto.Location = new System.Drawing.Point(110, 68);
            Cmb_TipoDocto.Name = "Cmb_TipoDocto";
            Cmb_TipoDocto.Size = new System.Drawing.Size(400, 21);
            Cmb_TipoDocto.TabIndex = 9;
            // 
            // LabelX6
            // 
            LabelX6.Location = new System.Drawing.Point(12, 96);
            LabelX6.Name = "LabelX6";
            LabelX6.Size = new System.Drawing.Size(90, 20);
            LabelX6.TabIndex = 10;
            LabelX6.Text = "Rut";
            // 
            // txtRutcte
            // 
            txtRutcte.Location = new System.Drawing.Point(110, 96);
            txtRutcte.Name = "txtRutcte";
            txtRutcte.Size = new System.Drawing.Size(100, 20);
            txtRutcte.TabIndex = 11;
            // 
            // LblNombre
            // 
            LblNombre.Location = new System.Drawing.Point(220, 96);
            LblNombre.Name = "LblNombre";
            LblNombre.Size = new System.Drawing.Size(290, 20);
            LblNombre.TabIndex = 12;
            LblNombre.Text = "";
            // 
            // LabelX7
            // 
            LabelX7.Location = new System.Drawing.Point(12, 124);
            LabelX7.Name = "LabelX7";
            LabelX7.Size = new System.Drawing.Size(90, 20);
            LabelX7.TabIndex = 13;
            LabelX7.Text = "Nº Docto.";
            // 
            // txtNuminv
            // 
            txtNuminv.Location = new System.Drawing.Point(110, 124);
            txtNuminv.Name = "txtNuminv";
            txtNuminv.Size = new System.Drawing.Size(100, 20);
            txtNuminv.TabIndex = 14;
            // 
            // LabelX8
            // 
            LabelX8.Location = new System.Drawing.Point(12, 152);
            LabelX8.Name = "LabelX8";
            LabelX8.Size = new System.Drawing.Size(90, 20);
            LabelX8.TabIndex = 15;
            LabelX8.Text = "Fecha Docto.";
            // 
            // DtpFechaDocto
            // 
            DtpFechaDocto.Location = new System.Drawing.Point(110, 152);
            DtpFechaDocto.Name = "DtpFechaDocto";
            DtpFechaDocto.Size = new System.Drawing.Size(100, 20);
            DtpFechaDocto.TabIndex = 16;
            // 
            // LabelX9
            // 
            LabelX9.Location = new System.Drawing.Point(245, 152);
            LabelX9.Name = "LabelX9";
            LabelX9.Size = new System.Drawing.Size(80, 20);
            LabelX9.TabIndex = 17;
            LabelX9.Text = "Vencimiento";
            // 
            // DtpFechaVto
            // 
            DtpFechaVto.Location = new System.Drawing.Point(330, 152);
            DtpFechaVto.Name = "DtpFechaVto";
            DtpFechaVto.Size = new System.Drawing.Size(100, 20);
            DtpFechaVto.TabIndex = 18;
            // 
            // LabelX10
            // 
            LabelX10.Location = new System.Drawing.Point(12, 180);
            LabelX10.Name = "LabelX10";
            LabelX10.Size = new System.Drawing.Size(90, 20);
            LabelX10.TabIndex = 19;
            LabelX10.Text = "Docto. Ref.";
            // 
            // TxtDocRef
            // 
            TxtDocRef.Location = new System.Drawing.Point(110, 180);
            TxtDocRef.Name = "TxtDocRef";
            TxtDocRef.Size = new System.Drawing.Size(60, 20);
            TxtDocRef.TabIndex = 20;
            // 
            // LabelX11
            // 
            LabelX11.Location = new System.Drawing.Point(245, 180);
            LabelX11.Name = "LabelX11";
            LabelX11.Size = new System.Drawing.Size(80, 20);
            LabelX11.TabIndex = 21;
            LabelX11.Text = "Nº Ref.";
            // 
            // TxtNumDocRef
            // 
            TxtNumDocRef.Location = new System.Drawing.Point(330, 180);
            TxtNumDocRef.Name = "TxtNumDocRef";
            TxtNumDocRef.Size = new System.Drawing.Size(100, 20);
            TxtNumDocRef.TabIndex = 22;
            // 
            // LabelX12
            // 
            LabelX12.Location = new System.Drawing.Point(12, 208);
            LabelX12.Name = "LabelX12";
            LabelX12.Size = new System.Drawing.Size(90, 20);
            LabelX12.TabIndex = 23;
            LabelX12.Text = "Unidad Negocio";
            // 
            // CmbUnidad
            // 
            CmbUnidad.Location = new System.Drawing.Point(110, 208);
            CmbUnidad.Name = "CmbUnidad";
            CmbUnidad.Size = new System.Drawing.Size(250, 21);
            CmbUnidad.TabIndex = 24;
            // 
            // LabelX13
            // 
            LabelX13.Location = new System.Drawing.Point(12, 236);
            LabelX13.Name = "LabelX13";
            LabelX13.Size = new System.Drawing.Size(90, 20);
            LabelX13.TabIndex = 25;
            LabelX13.Text = "Glosa";
            // 
            // TxtGlosa
            // 
            TxtGlosa.Location = new System.Drawing.Point(110, 236);
            TxtGlosa.Name = "TxtGlosa";
            TxtGlosa.Size = new System.Drawing.Size(400, 20);
            TxtGlosa.TabIndex = 26;
            // 
            // LabelX14
            // 
            LabelX14.Location = new System.Drawing.Point(12, 264);
            LabelX14.Name = "LabelX14";
            LabelX14.Size = new System.Drawing.Size(90, 20);
            LabelX14.TabIndex = 27;
            LabelX14.Text = "Afecto";
            // 
            // TxtAfecto
            // 
            TxtAfecto.Location = new System.Drawing.Point(110, 264);
            TxtAfecto.Name = "TxtAfecto";
            TxtAfecto.Size = new System.Drawing.Size(120, 20);
            TxtAfecto.TabIndex = 28;
            // 
            // LabelX15
            // 
            LabelX15.Location = new System.Drawing.Point(12, 292);
            LabelX15.Name = "LabelX15";
            LabelX15.Size = new System.Drawing.Size(90, 20);
            LabelX15.TabIndex = 29;
            LabelX15.Text = "Exento";
            // 
            // TxtExento
            // 
            TxtExento.Location = new System.Drawing.Point(110, 292);
            TxtExento.Name = "TxtExento";
            TxtExento.Size = new System.Drawing.Size(120, 20);
            TxtExento.TabIndex = 30;
            // 
            // LabelX16
            // 
            LabelX16.Location = new System.Drawing.Point(12, 320);
            LabelX16.Name = "LabelX16";
            LabelX16.Size = new System.Drawing.Size(90, 20);
            LabelX16.TabIndex = 31;
            LabelX16.Text = "IVA";
            // 
            // TxtIva
            // 
            TxtIva.Location = new System.Drawing.Point(110, 320);
            TxtIva.Name = "TxtIva";
            TxtIva.Size = new System.Drawing.Size(120, 20);
            TxtIva.TabIndex = 32;
            // 
            // LabelX17
            // 
            LabelX17.Location = new System.Drawing.Point(12, 348);
            LabelX17.Name = "LabelX17";
            LabelX17.Size = new System.Drawing.Size(90, 20);
            LabelX17.TabIndex = 33;
            LabelX17.Text = "Total";
            // 
            // TxtTotal
            // 
            TxtTotal.Location = new System.Drawing.Point(110, 348);
            TxtTotal.Name = "TxtTotal";
            TxtTotal.Size = new System.Drawing.Size(120, 20);
            TxtTotal.TabIndex = 34;
            // 
            // BtnNuevo
            // 
            BtnNuevo.Location = new System.Drawing.Point(270, 390);
            BtnNuevo.Name = "BtnNuevo";
            BtnNuevo.Size = new System.Drawing.Size(75, 23);
            BtnNuevo.TabIndex = 35;
            BtnNuevo.Text = "Nuevo";
            // 
            // BtnGrabar
            // 
            BtnGrabar.Location = new System.Drawing.Point(353, 390);
            BtnGrabar.Name = "BtnGrabar";
            BtnGrabar.Size = new System.Drawing.Size(75, 23);
            BtnGrabar.TabIndex = 36;
            BtnGrabar.Text = "Grabar";
            // 
            // BtnEliminar
            // 
            BtnEliminar.Location = new System.Drawing.Point(436, 390);
            BtnEliminar.Name = "BtnEliminar";
            BtnEliminar.Size = new System.Drawing.Size(75, 23);
            BtnEliminar.TabIndex = 37;
            BtnEliminar.Text = "Eliminar";
            Cmb_TipoIngreso.DropDownStyle = ComboBoxStyle.DropDownList;
            Cmb_TipoIngreso.Items.AddRange(new object[] { "COMPRAS", "VENTAS" });
            Cmb_TipoDocto.DropDownStyle = ComboBoxStyle.DropDownList;
            CmbUnidad.DropDownStyle = ComboBoxStyle.DropDownList;
            CmbMes.DropDownStyle = ComboBoxStyle.DropDownList;
            CmbMes.Items.AddRange(new object[] { "ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SEPTIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE" });
            TxtPeriodo.MinValue = 1901;
            TxtPeriodo.MaxValue = 2100;
            TxtPeriodo.ShowUpDown = true;
            TxtCorrelativo.ReadOnly = true;
            BtnNuevo.Click += BtnNuevo_Click;
            BtnGrabar.Click += BtnGrabar_Click;
            BtnEliminar.Click += BtnEliminar_Click;
            txtRutcte.Leave += txtRutcte_Leave;
            TxtAfecto.ValueChanged += TxtAfecto_ValueChanged;
            TxtExento.ValueChanged += TxtExento_ValueChanged;
            // 
            // FrmDocumentoscyv
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(525, 425);
            Controls.Add(LabelX1);
            Controls.Add(Cmb_TipoIngreso);
            Controls.Add(LabelX2);
            Controls.Add(TxtPeriodo);
            Controls.Add(LabelX3);
            Controls.Add(CmbMes);
            Controls.Add(LabelX4);
            Controls.Add(TxtCorrelativo);
            Controls.Add(LabelX5);
            Controls.Add(Cmb_TipoDocto);
            Controls.Add(LabelX6);
            Controls.Add(txtRutcte);
            Controls.Add(LblNombre);
            Controls.Add(LabelX7);
            Controls.Add(txtNuminv);
            Controls.Add(LabelX8);
            Controls.Add(DtpFechaDocto);
            Controls.Add(LabelX9);
            Controls.Add(DtpFechaVto);
            Controls.Add(LabelX10);
            Controls.Add(TxtDocRef);
            Controls.Add(LabelX11);
            Controls.Add(TxtNumDocRef);
            Controls.Add(LabelX12);
            Controls.Add(CmbUnidad);
            Controls.Add(LabelX13);
            Controls.Add(TxtGlosa);
            Controls.Add(LabelX14);
            Controls.Add(TxtAfecto);
            Controls.Add(LabelX15);
            Controls.Add(TxtExento);
            Controls.Add(LabelX16);
            Controls.Add(TxtIva);
            Controls.Add(LabelX17);
            Controls.Add(TxtTotal);
            Controls.Add(BtnNuevo);
            Controls.Add(BtnGrabar);
            Controls.Add(BtnEliminar);
            Name = "FrmDocumentoscyv";
            StartPosition = FormStartPosition.CenterScreen;
            Text = "Documentos de Compra y Venta";
            ResumeLayout(false);
            PerformLayout();
        }

        public LabelX LabelX1;
        public ComboBoxEx Cmb_TipoIngreso;
        public LabelX LabelX2;
        public IntegerInput TxtPeriodo;
        public LabelX LabelX3;
        public ComboBox CmbMes;
        public LabelX LabelX4;
        public TextBoxX TxtCorrelativo;
        public LabelX LabelX5;
        public ComboBoxEx Cmb_TipoDocto;
        public LabelX LabelX6;
        public TextBoxX txtRutcte;
        public LabelX LblNombre;
        public LabelX LabelX7;
        public TextBoxX txtNuminv;
        public LabelX LabelX8;
        public DateTimeInput DtpFechaDocto;
        public LabelX LabelX9;
        public DateTimeInput DtpFechaVto;
        public LabelX LabelX10;
        public IntegerInput TxtDocRef;
        public LabelX LabelX11;
        public IntegerInput TxtNumDocRef;
        public LabelX LabelX12;
        public ComboBoxEx CmbUnidad;
        public LabelX LabelX13;
        public TextBoxX TxtGlosa;
        public LabelX LabelX14;
        public DoubleInput TxtAfecto;
        public LabelX LabelX15;
        public DoubleInput TxtExento;
        public LabelX LabelX16;
        public DoubleInput TxtIva;
        public LabelX LabelX17;
        public DoubleInput TxtTotal;
        public ButtonX BtnNuevo;
        public ButtonX BtnGrabar;
        public ButtonX BtnEliminar;
    }
}
