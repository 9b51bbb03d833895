// Stands in for the DevComponents DotNetBar control suite: the input editors (DevComponents.Editors):
// integer and double inputs, the date input and the items of a ComboBoxEx.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;
using DevComponents.DotNetBar;

namespace DevComponents.Editors
{
    /// <summary>Settings of one of an input's buttons (custom, drop-down, free text).</summary>
    public class InputButtonSettings
    {
        private readonly Action cambio;
        private bool visible;
        private Image imagen;

        internal InputButtonSettings(Action cambio) { this.cambio = cambio; }

        public bool Visible
        {
            get => visible;
            set { visible = value; cambio?.Invoke(); }
        }

        public Image Image
        {
            get => imagen;
            set { imagen = value; cambio?.Invoke(); }
        }

        /// <summary>The key combination that presses the button.</summary>
        public eShortcut Shortcut { get; set; }

        internal bool Responde(Keys teclas) => Visible && Shortcut != eShortcut.None && teclas == (Keys)Shortcut;

        /// <summary>Shows these settings on <paramref name="boton"/>.</summary>
        internal void Mostrar(ButtonX boton)
        {
            boton.Visible = Visible;
            boton.Image = Image;
            boton.Text = Image == null ? "..." : "";
        }
    }

    /// <summary>
    /// A numeric input: a text box taking digits, an optional custom button at its right and optional
    /// up/down arrows. The value follows what is typed; leaving the box shows the value again.
    /// </summary>
    public abstract class NumericInputBase : Control, ISupportInitialize
    {
        private readonly TextBox caja;
        private readonly ButtonX botonCustom;
        private readonly VScrollBar flechas;
        private bool mostrarFlechas;
        private eHorizontalAlignment alineacion;
        private bool escribiendo;

        protected NumericInputBase()
        {
            caja = new TextBox { Dock = DockStyle.Fill };
            botonCustom = new ButtonX { Dock = DockStyle.Right, Width = 22, Visible = false, TabStop = false, Text = "..." };
            flechas = new VScrollBar { Dock = DockStyle.Right, Width = 16, Visible = false, TabStop = false, Minimum = 0, Maximum = 2, LargeChange = 1, SmallChange = 1, Value = 1 };
            Controls.Add(caja);
            Controls.Add(flechas);
            Controls.Add(botonCustom);
            Size = new Size(80, 20);

            ButtonCustom = new InputButtonSettings(() => ButtonCustom.Mostrar(botonCustom));
            ButtonFreeText = new InputButtonSettings(null);
            botonCustom.Click += (s, e) => OnButtonCustomClick(EventArgs.Empty);
            flechas.ValueChanged += (s, e) =>
            {
                if (flechas.Value == 1) return;
                Paso(flechas.Value < 1 ? 1 : -1);
                flechas.Value = 1;
            };
            caja.KeyDown += (s, e) => { OnKeyDown(e); if (!e.Handled) Tecla(e); };
            caja.KeyUp += (s, e) => OnKeyUp(e);
            caja.KeyPress += (s, e) => { OnKeyPress(e); if (!e.Handled && !Acepta(e.KeyChar)) e.Handled = true; };
            caja.TextChanged += (s, e) => { if (!escribiendo) Escrito(caja.Text); OnTextChanged(e); };
            caja.Leave += (s, e) => MostrarValor();
            caja.Click += (s, e) => OnClick(e);
            caja.DoubleClick += (s, e) => OnDoubleClick(e);
        }

        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public InputButtonSettings ButtonCustom { get; }
        public InputButtonSettings ButtonFreeText { get; }

        public bool ShowUpDown
        {
            get => mostrarFlechas;
            set { mostrarFlechas = value; flechas.Visible = value; }
        }

        public eHorizontalAlignment InputHorizontalAlignment
        {
            get => alineacion;
            set
            {
                alineacion = value;
                caja.TextAlign = value == eHorizontalAlignment.Right ? HorizontalAlignment.Right
                               : value == eHorizontalAlignment.Center ? HorizontalAlignment.Center
                               : HorizontalAlignment.Left;
            }
        }

        // The base constructor reads Text before the box exists.
        public override string Text
        {
            get => caja == null ? base.Text : caja.Text;
            set { if (caja == null) base.Text = value; else caja.Text = value; }
        }

        public event EventHandler ValueChanged;
        public event EventHandler ButtonCustomClick;

        protected virtual void OnValueChanged(EventArgs e) => ValueChanged?.Invoke(this, e);
        protected virtual void OnButtonCustomClick(EventArgs e) => ButtonCustomClick?.Invoke(this, e);

        /// <summary>Takes the typed text as the value when it reads as a number.</summary>
        protected abstract void Escrito(string texto);
        /// <summary>Moves the value one increment up (1) or down (-1).</summary>
        protected abstract void Paso(int sentido);
        /// <summary>The value as it is shown.</summary>
        protected abstract string TextoValor();
        /// <summary>Whether a typed character may go into the box.</summary>
        protected virtual bool Acepta(char c) => char.IsControl(c) || char.IsDigit(c) || c == '-';

        /// <summary>Writes the value in the box without reading it back.</summary>
        protected void MostrarValor()
        {
            escribiendo = true;
            try { caja.Text = TextoValor(); }
            finally { escribiendo = false; }
        }

        private void Tecla(KeyEventArgs e)
        {
            if (ButtonCustom.Responde(e.KeyData)) { e.Handled = true; OnButtonCustomClick(EventArgs.Empty); }
            else if (e.KeyCode == Keys.Up && e.Modifiers == Keys.None) { e.Handled = true; Paso(1); }
            else if (e.KeyCode == Keys.Down && e.Modifiers == Keys.None) { e.Handled = true; Paso(-1); }
        }

        protected override void OnGotFocus(EventArgs e)
        {
            base.OnGotFocus(e);
            caja.Focus();
        }

        protected override void OnEnabledChanged(EventArgs e)
        {
            base.OnEnabledChanged(e);
            caja.Enabled = Enabled;
        }

        protected override void OnFontChanged(EventArgs e)
        {
            base.OnFontChanged(e);
            caja.Font = Font;
        }

        public void BeginInit() { }
        public void EndInit() { MostrarValor(); }
    }

    public class IntegerInput : NumericInputBase
    {
        private int valor;
        private int minimo = int.MinValue;
        private int maximo = int.MaxValue;

        public IntegerInput() { MostrarValor(); }

        public int Value
        {
            get => valor;
            set { Poner(Math.Min(Math.Max(value, minimo), maximo)); MostrarValor(); }
        }

        public int MinValue
        {
            get => minimo;
            set { minimo = value; if (valor < minimo) Value = minimo; }
        }

        public int MaxValue
        {
            get => maximo;
            set { maximo = value; if (valor > maximo) Value = maximo; }
        }

        private void Poner(int nuevo)
        {
            if (nuevo == valor) return;
            valor = nuevo;
            OnValueChanged(EventArgs.Empty);
        }

        protected override void Escrito(string texto)
        {
            if (string.IsNullOrWhiteSpace(texto)) Poner(Math.Min(Math.Max(0, minimo), maximo));
            else if (int.TryParse(texto, NumberStyles.Integer, CultureInfo.CurrentCulture, out int n)) Poner(Math.Min(Math.Max(n, minimo), maximo));
        }

        protected override void Paso(int sentido) => Value = (int)Math.Min(Math.Max((long)valor + sentido, minimo), maximo);

        protected override string TextoValor() => valor.ToString(CultureInfo.CurrentCulture);
    }

    public class DoubleInput : NumericInputBase
    {
        /// <summary>
        /// DotNetBar's DoubleInput also has MinValue and MaxValue limits. This stub keeps no range,
        /// so a set Value, typed text and the arrows all take any double.
        /// </summary>
        private double valor;

        public DoubleInput() { MostrarValor(); }

        public double Value
        {
            get => valor;
            set { Poner(value); MostrarValor(); }
        }

        public double Increment { get; set; } = 1;

        private void Poner(double nuevo)
        {
            if (nuevo == valor) return;
            valor = nuevo;
            OnValueChanged(EventArgs.Empty);
        }

        protected override bool Acepta(char c) =>
            base.Acepta(c) || c.ToString() == CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator;

        protected override void Escrito(string texto)
        {
            if (string.IsNullOrWhiteSpace(texto)) Poner(0);
            else if (double.TryParse(texto, NumberStyles.Float, CultureInfo.CurrentCulture, out double n)) Poner(n);
        }

        protected override void Paso(int sentido) => Value = valor + sentido * Increment;

        protected override string TextoValor() => valor.ToString(CultureInfo.CurrentCulture);
    }

    /// <summary>An item of a ComboBoxEx: shows its Text.</summary>
    public class ComboItem : Component
    {
        public string Text { get; set; } = "";

        public override string ToString() => Text;
    }
}

namespace DevComponents.Editors.DateTimeAdv
{
    /// <summary>
    /// A date input. Besides a date it can be empty: a value outside the dates it can show
    /// (DateTime.MinValue) leaves the box blank and reads back as DateTime.MinValue.
    /// </summary>
    public class DateTimeInput : DateTimePicker, ISupportInitialize
    {
        private bool vacio;
        private bool abierto;

        public DateTimeInput()
        {
            Format = DateTimePickerFormat.Short;
            ButtonDropDown = new InputButtonSettings(null) { Visible = true };
        }

        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public InputButtonSettings ButtonDropDown { get; }
        public MonthCalendarSettings MonthCalendar { get; } = new MonthCalendarSettings();
        public eDotNetBarStyle Style { get; set; }

        /// <summary>Whether the calendar is dropped down; setting it opens nothing.</summary>
        public bool IsPopupCalendarOpen
        {
            get => abierto;
            // This setter ignores its value, unlike DotNetBar's DateTimeInput, where setting the
            // property to true drops the calendar down and false closes it. Here the flag follows
            // only OnDropDown and OnCloseUp.
            set { }
        }

        public new DateTime Value
        {
            get => vacio ? DateTime.MinValue : base.Value;
            set
            {
                if (value < MinDate || value > MaxDate)
                {
                    bool cambia = !vacio;
                    vacio = true;
                    Format = DateTimePickerFormat.Custom;
                    CustomFormat = " ";
                    if (cambia) OnValueChanged(EventArgs.Empty);
                    return;
                }
                bool eraVacio = vacio;
                Llenar();
                if (eraVacio && base.Value == value) OnValueChanged(EventArgs.Empty);
                else base.Value = value;
            }
        }

        private void Llenar()
        {
            if (!vacio) return;
            vacio = false;
            Format = DateTimePickerFormat.Short;
        }

        protected override void OnDropDown(EventArgs eventargs)
        {
            abierto = true;
            base.OnDropDown(eventargs);
        }

        protected override void OnCloseUp(EventArgs eventargs)
        {
            abierto = false;
            Llenar();
            base.OnCloseUp(eventargs);
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            if (vacio && (e.KeyCode == Keys.Up || e.KeyCode == Keys.Down || char.IsDigit((char)e.KeyValue))) Llenar();
            base.OnKeyDown(e);
        }

        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>Settings of the drop-down calendar; they only style it.</summary>
    public class MonthCalendarSettings
    {
        public DateTime[] AnnuallyMarkedDates { get; set; } = new DateTime[0];
        public DateTime[] MarkedDates { get; set; } = new DateTime[0];
        public DateTime[] MonthlyMarkedDates { get; set; } = new DateTime[0];
        public DayOfWeek[] WeeklyMarkedDays { get; set; } = new DayOfWeek[0];
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public ElementStyle CommandsBackgroundStyle { get; } = new ElementStyle();
        public ElementStyle NavigationBackgroundStyle { get; } = new ElementStyle();
        public Size CalendarDimensions { get; set; } = new Size(1, 1);
        public bool ClearButtonVisible { get; set; }
        public bool TodayButtonVisible { get; set; }
        public DateTime DisplayMonth { get; set; }
        public DayOfWeek FirstDayOfWeek { get; set; }
    }
}
