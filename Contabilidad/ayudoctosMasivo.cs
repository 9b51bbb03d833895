/*
 * Builds the fixed-size document picker's controls and connects them to the handlers in the other
 * half of the class. InitializeComponent creates each control, sets its layout and assigns it to a
 * property. For the wired properties, the setter moves the handlers from the previous control to
 * the new one, so every handler is live once InitializeComponent returns. The filter row holds the
 * date pickers with their checkboxes, the client code and name, and Filtrar. It sits above Panel4,
 * which holds the grid and the hidden search panel. Panel2 at the bottom holds the two buttons and
 * the total.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using PrixusUtiles;
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using static Contabilidad.My.MyProject;
using PrixusAyudantes;

namespace Contabilidad
{
    [DesignerGenerated()]
    public partial class ayudoctosMasivo : DevComponents.DotNetBar.Office2007Form
    {

        // Form overrides dispose to clean up the component list.
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            // The finally block makes sure the base form is disposed even when disposing the
            // component list throws.
            try
            {
                // components stays null when the designer added no components that need it, so the
                // check avoids a null dereference.
                if (disposing && components != null)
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
        private IContainer components;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            Pn_Buscar = new Panel();
            txtBuscar = new TextBox();
            ButtonX5 = new DevComponents.DotNetBar.ButtonX();
            dgvAyuda = new DataGridView();
            Panel1 = new Panel();
            Panel4 = new Panel();
            ChkFecVencimiento = new CheckBox();
            ChkFecEmision = new CheckBox();
            btnFiltrar = new DevComponents.DotNetBar.ButtonX();
            DtpFecVencimiento = new DateTimePicker();
            LabelX2 = new DevComponents.DotNetBar.LabelX();
            LabelX1 = new DevComponents.DotNetBar.LabelX();
            LabelX13 = new DevComponents.DotNetBar.LabelX();
            dtpFecEmision = new DateTimePicker();
            Panel2 = new Panel();
            Label1 = new Label();
            txtTotal = new TextBox();
            btnMarcarDesmarcar = new DevComponents.DotNetBar.ButtonX();
            btnAgregar = new DevComponents.DotNetBar.ButtonX();
            Panel3 = new Panel();
            LabelX3 = new DevComponents.DotNetBar.LabelX();
            TxtRutDesde = new DevComponents.DotNetBar.Controls.TextBoxX();
            LabelX4 = new DevComponents.DotNetBar.LabelX();
            TxtNomCliDesde = new TextBox();
            LabelX5 = new DevComponents.DotNetBar.LabelX();
            Pn_Buscar.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)dgvAyuda).BeginInit();
            Panel1.SuspendLayout();
            Panel4.SuspendLayout();
            Panel2.SuspendLayout();
            Panel3.SuspendLayout();
            SuspendLayout();
            // 
            // Pn_Buscar
            // 
            Pn_Buscar.BorderStyle = BorderStyle.Fixed3D;
            Pn_Buscar.Controls.Add(txtBuscar);
            Pn_Buscar.Controls.Add(ButtonX5);
            Pn_Buscar.Location = new Point(48, 91);
            Pn_Buscar.Name = "Pn_Buscar";
            Pn_Buscar.Size = new Size(247, 40);
            Pn_Buscar.TabIndex = 4;
            Pn_Buscar.Visible = false;
            // 
            // txtBuscar
            // 
            txtBuscar.CharacterCasing = CharacterCasing.Upper;
            txtBuscar.Location = new Point(9, 10);
            txtBuscar.Name = "txtBuscar";
            txtBuscar.Size = new Size(200, 20);
            txtBuscar.TabIndex = 0;
            // 
            // ButtonX5
            // 
            ButtonX5.AccessibleRole = AccessibleRole.PushButton;
            ButtonX5.BackColor = Color.Transparent;
            ButtonX5.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb;
            ButtonX5.Cursor = Cursors.Hand;
            ButtonX5.ImageFixedSize = new Size(24, 22);
            ButtonX5.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right;
            ButtonX5.Location = new Point(213, 8);
            ButtonX5.Name = "ButtonX5";
            ButtonX5.Size = new Size(23, 20);
            ButtonX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            ButtonX5.TabIndex = 10;
            // 
            // dgvAyuda
            // 
            dgvAyuda.AllowUserToAddRows = false;
            dgvAyuda.AllowUserToDeleteRows = false;
            dgvAyuda.AllowUserToOrderColumns = true;
            dgvAyuda.AllowUserToResizeRows = false;
            dgvAyuda.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            dgvAyuda.Dock = DockStyle.Fill;
            dgvAyuda.Location = new Point(0, 0);
            dgvAyuda.MultiSelect = false;
            dgvAyuda.Name = "dgvAyuda";
            dgvAyuda.RowHeadersVisible = false;
            dgvAyuda.RowHeadersWidth = 51;
            dgvAyuda.ScrollBars = ScrollBars.Vertical;
            dgvAyuda.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            dgvAyuda.ShowEditingIcon = false;
            dgvAyuda.Size = new Size(859, 393);
            dgvAyuda.TabIndex = 3;
            // 
            // Panel1
            // 
            Panel1.Controls.Add(LabelX5);
            Panel1.Controls.Add(TxtNomCliDesde);
            Panel1.Controls.Add(LabelX4);
            Panel1.Controls.Add(TxtRutDesde);
            Panel1.Controls.Add(LabelX3);
            Panel1.Controls.Add(Panel4);
            Panel1.Controls.Add(ChkFecVencimiento);
            Panel1.Controls.Add(ChkFecEmision);
            Panel1.Controls.Add(btnFiltrar);
            Panel1.Controls.Add(DtpFecVencimiento);
            Panel1.Controls.Add(LabelX2);
            Panel1.Controls.Add(LabelX1);
            Panel1.Controls.Add(LabelX13);
            Panel1.Controls.Add(dtpFecEmision);
            Panel1.Dock = DockStyle.Fill;
            Panel1.Location = new Point(0, 0);
            Panel1.Margin = new Padding(2);
            Panel1.Name = "Panel1";
            Panel1.Size = new Size(859, 466);
            Panel1.TabIndex = 5;
            // 
            // Panel4
            // 
            Panel4.Controls.Add(dgvAyuda);
            Panel4.Controls.Add(Pn_Buscar);
            Panel4.Location = new Point(0, 71);
            Panel4.Margin = new Padding(2);
            Panel4.Name = "Panel4";
            Panel4.Size = new Size(859, 393);
            Panel4.TabIndex = 133;
            // 
            // ChkFecVencimiento
            // 
            ChkFecVencimiento.AutoSize = true;
            ChkFecVencimiento.Checked = true;
            ChkFecVencimiento.CheckState = CheckState.Checked;
            ChkFecVencimiento.Location = new Point(240, 37);
            ChkFecVencimiento.Name = "ChkFecVencimiento";
            ChkFecVencimiento.Size = new Size(15, 14);
            ChkFecVencimiento.TabIndex = 132;
            ChkFecVencimiento.UseVisualStyleBackColor = true;
            // 
            // ChkFecEmision
            // 
            ChkFecEmision.AutoSize = true;
            ChkFecEmision.Checked = true;
            ChkFecEmision.CheckState = CheckState.Checked;
            ChkFecEmision.Location = new Point(54, 38);
            ChkFecEmision.Name = "ChkFecEmision";
            ChkFecEmision.Size = new Size(15, 14);
            ChkFecEmision.TabIndex = 131;
            ChkFecEmision.UseVisualStyleBackColor = true;
            // 
            // btnFiltrar
            // 
            btnFiltrar.AccessibleRole = AccessibleRole.PushButton;
            btnFiltrar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb;
            btnFiltrar.Location = new Point(763, 31);
            btnFiltrar.Name = "btnFiltrar";
            btnFiltrar.Size = new Size(76, 26);
            btnFiltrar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            btnFiltrar.TabIndex = 4;
            btnFiltrar.Text = "Filtrar";
            // 
            // DtpFecVencimiento
            // 
            DtpFecVencimiento.CalendarFont = new Font("Arial", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
            DtpFecVencimiento.Font = new Font("Arial", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
            DtpFecVencimiento.Format = DateTimePickerFormat.Short;
            DtpFecVencimiento.Location = new Point(261, 34);
            DtpFecVencimiento.Name = "DtpFecVencimiento";
            DtpFecVencimiento.Size = new Size(94, 20);
            DtpFecVencimiento.TabIndex = 2;
            // 
            // LabelX2
            // 
            LabelX2.AutoSize = true;
            LabelX2.BackColor = Color.Transparent;
            LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            LabelX2.Location = new Point(260, 12);
            LabelX2.Name = "LabelX2";
            LabelX2.Size = new Size(97, 15);
            LabelX2.TabIndex = 128;
            LabelX2.Text = "Fecha Vencimiento";
            // 
            // LabelX1
            // 
            LabelX1.AutoSize = true;
            LabelX1.BackColor = Color.Transparent;
            LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            LabelX1.Location = new Point(12, 37);
            LabelX1.Name = "LabelX1";
            LabelX1.Size = new Size(31, 15);
            LabelX1.TabIndex = 127;
            LabelX1.Text = "Hasta";
            // 
            // LabelX13
            // 
            LabelX13.AutoSize = true;
            LabelX13.BackColor = Color.Transparent;
            LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            LabelX13.Location = new Point(85, 12);
            LabelX13.Name = "LabelX13";
            LabelX13.Size = new Size(75, 15);
            LabelX13.TabIndex = 126;
            LabelX13.Text = "Fecha Emisión";
            // 
            // dtpFecEmision
            // 
            dtpFecEmision.CalendarFont = new Font("Arial", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
            dtpFecEmision.Font = new Font("Arial", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
            dtpFecEmision.Format = DateTimePickerFormat.Short;
            dtpFecEmision.Location = new Point(75, 34);
            dtpFecEmision.Name = "dtpFecEmision";
            dtpFecEmision.Size = new Size(94, 20);
            dtpFecEmision.TabIndex = 1;
            // 
            // Panel2
            // 
            Panel2.Controls.Add(Label1);
            Panel2.Controls.Add(txtTotal);
            Panel2.Controls.Add(btnMarcarDesmarcar);
            Panel2.Controls.Add(btnAgregar);
            Panel2.Dock = DockStyle.Bottom;
            Panel2.Location = new Point(0, 466);
            Panel2.Margin = new Padding(2);
            Panel2.Name = "Panel2";
            Panel2.Size = new Size(859, 29);
            Panel2.TabIndex = 6;
            // 
            // Label1
            // 
            Label1.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            Label1.AutoSize = true;
            Label1.Location = new Point(710, 8);
            Label1.Margin = new Padding(2, 0, 2, 0);
            Label1.Name = "Label1";
            Label1.Size = new Size(31, 13);
            Label1.TabIndex = 2;
            Label1.Text = "Total";
            // 
            // txtTotal
            // 
            txtTotal.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            txtTotal.Location = new Point(742, 6);
            txtTotal.Margin = new Padding(2);
            txtTotal.Name = "txtTotal";
            txtTotal.ReadOnly = true;
            txtTotal.Size = new Size(115, 20);
            txtTotal.TabIndex = 1;
            txtTotal.TextAlign = HorizontalAlignment.Right;
            // 
            // btnMarcarDesmarcar
            // 
            btnMarcarDesmarcar.AccessibleRole = AccessibleRole.PushButton;
            btnMarcarDesmarcar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb;
            btnMarcarDesmarcar.Location = new Point(2, 5);
            btnMarcarDesmarcar.Margin = new Padding(2);
            btnMarcarDesmarcar.Name = "btnMarcarDesmarcar";
            btnMarcarDesmarcar.Size = new Size(90, 21);
            btnMarcarDesmarcar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            btnMarcarDesmarcar.TabIndex = 5;
            btnMarcarDesmarcar.Text = "Marcar Todos";
            // 
            // btnAgregar
            // 
            btnAgregar.AccessibleRole = AccessibleRole.PushButton;
            btnAgregar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb;
            btnAgregar.Location = new Point(100, 5);
            btnAgregar.Margin = new Padding(2);
            btnAgregar.Name = "btnAgregar";
            btnAgregar.Size = new Size(90, 21);
            btnAgregar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            btnAgregar.TabIndex = 6;
            btnAgregar.Text = "Agregar";
            // 
            // Panel3
            // 
            Panel3.Controls.Add(Panel1);
            Panel3.Controls.Add(Panel2);
            Panel3.Dock = DockStyle.Fill;
            Panel3.Location = new Point(0, 0);
            Panel3.Margin = new Padding(2);
            Panel3.Name = "Panel3";
            Panel3.Size = new Size(859, 495);
            Panel3.TabIndex = 7;
            // 
            // LabelX3
            // 
            LabelX3.AutoSize = true;
            LabelX3.BackColor = Color.Transparent;
            LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            LabelX3.Location = new Point(196, 36);
            LabelX3.Name = "LabelX3";
            LabelX3.Size = new Size(31, 15);
            LabelX3.TabIndex = 134;
            LabelX3.Text = "Hasta";
            // 
            // TxtRutDesde
            // 
            TxtRutDesde.Border.Class = "TextBoxBorder";
            TxtRutDesde.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            TxtRutDesde.ButtonCustom.Image = My.Resources.Resources.Search16;
            TxtRutDesde.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F4;
            TxtRutDesde.ButtonCustom.Visible = true;
            TxtRutDesde.Font = new Font("Microsoft Sans Serif", 8.25F);
            TxtRutDesde.ForeColor = SystemColors.ControlText;
            TxtRutDesde.Location = new Point(388, 33);
            TxtRutDesde.MinimumSize = new Size(45, 4);
            TxtRutDesde.Name = "TxtRutDesde";
            TxtRutDesde.Size = new Size(92, 22);
            TxtRutDesde.TabIndex = 3;
            TxtRutDesde.TextAlign = HorizontalAlignment.Right;
            // 
            // LabelX4
            // 
            LabelX4.AutoSize = true;
            LabelX4.BackColor = Color.Transparent;
            LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            LabelX4.Location = new Point(424, 12);
            LabelX4.Name = "LabelX4";
            LabelX4.Size = new Size(20, 15);
            LabelX4.TabIndex = 136;
            LabelX4.Text = "Rut";
            // 
            // TxtNomCliDesde
            // 
            TxtNomCliDesde.Enabled = false;
            TxtNomCliDesde.Location = new Point(486, 34);
            TxtNomCliDesde.Name = "TxtNomCliDesde";
            TxtNomCliDesde.Size = new Size(255, 20);
            TxtNomCliDesde.TabIndex = 137;
            // 
            // LabelX5
            // 
            LabelX5.AutoSize = true;
            LabelX5.BackColor = Color.Transparent;
            LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            LabelX5.Location = new Point(592, 13);
            LabelX5.Name = "LabelX5";
            LabelX5.Size = new Size(42, 15);
            LabelX5.TabIndex = 138;
            LabelX5.Text = "Nombre";
            // 
            // ayudoctosMasivo
            // 
            AutoScaleDimensions = new SizeF(6F, 13F);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(859, 495);
            Controls.Add(Panel3);
            DoubleBuffered = true;
            EnableGlass = false;
            FlattenMDIBorder = false;
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            MaximizeBox = false;
            MaximumSize = new Size(875, 534);
            MinimumSize = new Size(875, 534);
            Name = "ayudoctosMasivo";
            ShowIcon = false;
            StartPosition = FormStartPosition.CenterScreen;
            Text = "Listado de Cheques";
            Pn_Buscar.ResumeLayout(false);
            Pn_Buscar.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)dgvAyuda).EndInit();
            Panel1.ResumeLayout(false);
            Panel1.PerformLayout();
            Panel4.ResumeLayout(false);
            Panel2.ResumeLayout(false);
            Panel2.PerformLayout();
            Panel3.ResumeLayout(false);
            ResumeLayout(false);

        }

        /// <summary>
        /// The search panel starts hidden. A printable key in the grid shows it, and FILTRAR,
        /// Return in the search box or ButtonX5 hide it again. Synchronized accessors take a lock
        /// on the form instance for each get and set.
        /// </summary>
        internal virtual Panel Pn_Buscar { [MethodImpl(MethodImplOptions.Synchronized)] get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

        /// <summary>
        /// Backing field for txtBuscar, so the setter can reach the previous box and detach its
        /// handler.
        /// </summary>
        private TextBox _txtBuscar;

        internal virtual TextBox txtBuscar
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get { return _txtBuscar; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Pressing Return in the search box reruns FILTRAR, keeps the rows whose chosen column
                // holds the typed text and hides the search panel.
                // Typing a printable key in the grid opens this box preloaded with that character.
                KeyPressEventHandler eventHandler = txtBuscar_KeyPress;
                // On the first assignment from InitializeComponent the field is still null, so
                // there is nothing to detach.
                if (_txtBuscar != null)
                {
                    _txtBuscar.KeyPress -= eventHandler;
                }

                // The field is stored before attaching, so the handler goes onto the new box and
                // never onto the old one.
                _txtBuscar = value;
                if (_txtBuscar != null)
                {
                    _txtBuscar.KeyPress += eventHandler;
                }
            }
        }

        /// <summary>
        /// Backing field for the grid, kept so a replaced grid can have all five handlers detached.
        /// </summary>
        private DataGridView _dgvAyuda;

        /// <summary>
        /// FILTRAR replaces only the grid's DataSource with a fresh DataTable, not the control. The
        /// handlers wired here therefore stay attached across every refresh.
        /// </summary>
        internal virtual DataGridView dgvAyuda
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get { return _dgvAyuda; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Return in a non-empty grid closes the form with the current row stored in Tag and
                // in the shared return variables; Escape closes it leaving them as they were.
                KeyPressEventHandler eventHandler = dgvAyuda_KeyPress;
                DataGridViewCellEventHandler eventHandler1 = dgvAyuda_CellDoubleClick;
                // On Return, KeyDown reads the "numero", "tipo" and "rut" cells by name.
                // FormatGrid hides "tipo", but the value is still read. "rut" goes through
                // Conversions.ToLong, so that column must hold a whole number.
                KeyEventHandler eventHandler2 = dgvAyuda_KeyDown;
                // Checkbox edits stay pending until committed. The dirty-state handler commits
                // them at once, so CellValueChanged fires on each click and the running total
                // follows every tick rather than waiting for the cell to lose focus.
                EventHandler eventHandler3 = DgvAyuda_CurrentCellDirtyStateChanged;
                // Every committed cell change triggers a full recount of the ticked rows. Ticking
                // one row out of 200 still sums all 200.
                DataGridViewCellEventHandler eventHandler4 = DgvAyuda_CellValueChanged;
                if (_dgvAyuda != null)
                {
                    _dgvAyuda.KeyPress -= eventHandler;
                    _dgvAyuda.CellDoubleClick -= eventHandler1;
                    _dgvAyuda.KeyDown -= eventHandler2;
                    // Detaching uses the same delegate targets as attaching, so each removal
                    // matches the earlier addition.
                    _dgvAyuda.CurrentCellDirtyStateChanged -= eventHandler3;
                    _dgvAyuda.CellValueChanged -= eventHandler4;
                }

                _dgvAyuda = value;
                if (_dgvAyuda != null)
                {
                    _dgvAyuda.KeyPress += eventHandler;
                    _dgvAyuda.CellDoubleClick += eventHandler1;
                    _dgvAyuda.KeyDown += eventHandler2;
                    _dgvAyuda.CurrentCellDirtyStateChanged += eventHandler3;
                    _dgvAyuda.CellValueChanged += eventHandler4;
                }
            }
        }

        private DevComponents.DotNetBar.ButtonX _ButtonX5;

        internal virtual DevComponents.DotNetBar.ButtonX ButtonX5
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get { return _ButtonX5; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // This handler only hides the search panel. The filter already applied stays as it
                // is.
                EventHandler eventHandler = ButtonX5_Click;
                if (_ButtonX5 != null)
                {
                    _ButtonX5.Click -= eventHandler;
                }

                _ButtonX5 = value;
                if (_ButtonX5 != null)
                {
                    _ButtonX5.Click += eventHandler;
                }
            }
        }

        internal virtual Panel Panel1 { [MethodImpl(MethodImplOptions.Synchronized)] get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

        internal virtual Panel Panel2 { [MethodImpl(MethodImplOptions.Synchronized)] get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

        private DevComponents.DotNetBar.ButtonX _btnAgregar;

        internal virtual DevComponents.DotNetBar.ButtonX btnAgregar
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get { return _btnAgregar; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The handler refuses to add rows when the displayed total parses as a negative
                // number. Otherwise it copies every ticked row into the shared table, which was
                // cloned from the grid's schema on load, and closes the form.
                EventHandler eventHandler = btnAgregar_Click;
                if (_btnAgregar != null)
                {
                    _btnAgregar.Click -= eventHandler;
                }

                _btnAgregar = value;
                if (_btnAgregar != null)
                {
                    _btnAgregar.Click += eventHandler;
                }
            }
        }

        internal virtual Label Label1 { [MethodImpl(MethodImplOptions.Synchronized)] get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

        /// <summary>
        /// This box is read-only and written only by CalcularTotal in "{0:n0}" format, so amounts
        /// are rounded to whole units. btnAgregar parses the same text back. For example, ticking
        /// rows of 1500 and -2000 shows "-500", which parses as negative and blocks Agregar.
        /// </summary>
        internal virtual TextBox txtTotal { [MethodImpl(MethodImplOptions.Synchronized)] get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

        /// <summary>
        /// Panel3 fills the form. Panel2 docks to the bottom at 29 pixels high, and Panel1 fills
        /// the remaining 466.
        /// </summary>
        internal virtual Panel Panel3 { [MethodImpl(MethodImplOptions.Synchronized)] get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

        private DevComponents.DotNetBar.ButtonX _btnMarcarDesmarcar;

        internal virtual DevComponents.DotNetBar.ButtonX btnMarcarDesmarcar
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get { return _btnMarcarDesmarcar; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = btnMarcarDesmarcar_Click;
                if (_btnMarcarDesmarcar != null)
                {
                    _btnMarcarDesmarcar.Click -= eventHandler;
                }

                _btnMarcarDesmarcar = value;
                if (_btnMarcarDesmarcar != null)
                {
                    _btnMarcarDesmarcar.Click += eventHandler;
                }
            }
        }

        internal virtual DateTimePicker DtpFecVencimiento { [MethodImpl(MethodImplOptions.Synchronized)] get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX2 { [MethodImpl(MethodImplOptions.Synchronized)] get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX1 { [MethodImpl(MethodImplOptions.Synchronized)] get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX13 { [MethodImpl(MethodImplOptions.Synchronized)] get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

        internal virtual DateTimePicker dtpFecEmision { [MethodImpl(MethodImplOptions.Synchronized)] get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

        private CheckBox _ChkFecVencimiento;

        internal virtual CheckBox ChkFecVencimiento
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get { return _ChkFecVencimiento; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The designer starts this box checked, and the Load handler then unchecks it.
                // That change fires this handler and disables the due-date picker. FILTRAR then
                // sends a null due date, so the first listing has no due-date limit.
                EventHandler eventHandler = ChkFecVencimiento_CheckedChanged;
                if (_ChkFecVencimiento != null)
                {
                    _ChkFecVencimiento.CheckedChanged -= eventHandler;
                }

                _ChkFecVencimiento = value;
                if (_ChkFecVencimiento != null)
                {
                    _ChkFecVencimiento.CheckedChanged += eventHandler;
                }
            }
        }

        private CheckBox _ChkFecEmision;

        internal virtual CheckBox ChkFecEmision
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get { return _ChkFecEmision; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // This works the same way for the issue date. A disabled picker makes FILTRAR pass
                // DBNull for the issue date instead of the picker's date.
                EventHandler eventHandler = ChkFecEmision_CheckedChanged;
                if (_ChkFecEmision != null)
                {
                    _ChkFecEmision.CheckedChanged -= eventHandler;
                }

                _ChkFecEmision = value;
                if (_ChkFecEmision != null)
                {
                    _ChkFecEmision.CheckedChanged += eventHandler;
                }
            }
        }

        /// <summary>
        /// Backing field for btnFiltrar, used by the setter to move the Click handler.
        /// </summary>
        private DevComponents.DotNetBar.ButtonX _btnFiltrar;

        internal virtual DevComponents.DotNetBar.ButtonX btnFiltrar
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get { return _btnFiltrar; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Filtering rebuilds the grid's table from the stored procedure. All ticks are
                // lost and every row restarts unticked.
                EventHandler eventHandler = btnFiltrar_Click;
                if (_btnFiltrar != null)
                {
                    _btnFiltrar.Click -= eventHandler;
                }

                _btnFiltrar = value;
                if (_btnFiltrar != null)
                {
                    _btnFiltrar.Click += eventHandler;
                }
            }
        }

        /// <summary>
        /// Panel4 starts at y 71, below the filter row. The grid fills it, and the search panel
        /// sits at a fixed point over the grid's upper left.
        /// </summary>
        internal virtual Panel Panel4 { [MethodImpl(MethodImplOptions.Synchronized)] get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX3 { [MethodImpl(MethodImplOptions.Synchronized)] get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX4 { [MethodImpl(MethodImplOptions.Synchronized)] get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

        /// <summary>
        /// Backing field for the client code box, which carries two handlers: the search button and
        /// Leave.
        /// </summary>
        private DevComponents.DotNetBar.Controls.TextBoxX _TxtRutDesde;

        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtRutDesde
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get { return _TxtRutDesde; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Picking a client from the search button puts the code in the box and sends Tab.
                // Tab moves focus away, so Leave runs and fills in the name.
                EventHandler eventHandler = TxtRutDesde_ButtonCustomClick;
                EventHandler eventHandler1 = TxtRutDesde_Leave;
                if (_TxtRutDesde != null)
                {
                    _TxtRutDesde.ButtonCustomClick -= eventHandler;
                    _TxtRutDesde.Leave -= eventHandler1;
                }

                _TxtRutDesde = value;
                if (_TxtRutDesde != null)
                {
                    _TxtRutDesde.ButtonCustomClick += eventHandler;
                    _TxtRutDesde.Leave += eventHandler1;
                }
            }
        }

        /// <summary>
        /// Caption placed above the client name box.
        /// </summary>
        internal virtual DevComponents.DotNetBar.LabelX LabelX5 { [MethodImpl(MethodImplOptions.Synchronized)] get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

        internal virtual TextBox TxtNomCliDesde { [MethodImpl(MethodImplOptions.Synchronized)] get; [MethodImpl(MethodImplOptions.Synchronized)] set; }
    }
}
