// Stands in for the DevComponents DotNetBar control suite: its plain controls (DevComponents.DotNetBar and
// DevComponents.DotNetBar.Controls) as the WinForms controls they extend. Style properties are kept and
// change nothing visible.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using DevComponents.Editors;

namespace DevComponents.DotNetBar
{
    public class ButtonX : Button
    {
        private eImagePosition posicionImagen;
        private eButtonTextAlignment alineacion;
        private string textoMarcado;
        private Image imagen;
        private bool pintando;

        /// <summary>The text as set (it may carry markup); the button shows it without the tags.</summary>
        public override string Text
        {
            get => pintando ? "" : textoMarcado ?? base.Text;
            set { textoMarcado = value; base.Text = Marcado.Quitar(value); }
        }

        /// <summary>The image beside the text (the button draws it, see OnPaint).</summary>
        public new Image Image
        {
            get => imagen;
            set { imagen = value; Invalidate(); }
        }

        // The suite draws its buttons itself: the base paints the face only, the image and the text without its
        // markup are drawn here, the text also where the button is lower than the base's text margins need.
        protected override void OnPaint(PaintEventArgs e)
        {
            pintando = true;
            try { base.OnPaint(e); }
            finally { pintando = false; }
            var area = Rectangle.Inflate(ClientRectangle, -3, -2);
            if (imagen != null)
            {
                var tam = ImageFixedSize.IsEmpty ? imagen.Size : ImageFixedSize;
                var img = new Rectangle(area.X + (area.Width - tam.Width) / 2, area.Y + (area.Height - tam.Height) / 2, tam.Width, tam.Height);
                switch (TextImageRelation)
                {
                    case TextImageRelation.ImageBeforeText: img.X = area.X; area.X += tam.Width; area.Width -= tam.Width; break;
                    case TextImageRelation.TextBeforeImage: img.X = area.Right - tam.Width; area.Width -= tam.Width; break;
                    case TextImageRelation.ImageAboveText: img.Y = area.Y; area.Y += tam.Height; area.Height -= tam.Height; break;
                    case TextImageRelation.TextAboveImage: img.Y = area.Bottom - tam.Height; area.Height -= tam.Height; break;
                }
                e.Graphics.DrawImage(imagen, img);
            }
            var flags = TextFormatFlags.VerticalCenter | TextFormatFlags.WordBreak
                      | (TextAlign == ContentAlignment.MiddleLeft ? TextFormatFlags.Left
                      : TextAlign == ContentAlignment.MiddleRight ? TextFormatFlags.Right : TextFormatFlags.HorizontalCenter);
            TextRenderer.DrawText(e.Graphics, base.Text, Font, area, Enabled ? ForeColor : SystemColors.GrayText, flags);
        }

        public eButtonColor ColorTable { get; set; }
        public eDotNetBarStyle Style { get; set; }
        public Size ImageFixedSize { get; set; }

        /// <summary>Where the image stands beside the text.</summary>
        public eImagePosition ImagePosition
        {
            get => posicionImagen;
            set
            {
                posicionImagen = value;
                switch (value)
                {
                    case eImagePosition.Right: TextImageRelation = TextImageRelation.TextBeforeImage; break;
                    case eImagePosition.Top: TextImageRelation = TextImageRelation.ImageAboveText; break;
                    case eImagePosition.Bottom: TextImageRelation = TextImageRelation.TextAboveImage; break;
                    default: TextImageRelation = TextImageRelation.ImageBeforeText; break;
                }
            }
        }

        public eButtonTextAlignment TextAlignment
        {
            get => alineacion;
            set
            {
                alineacion = value;
                TextAlign = value == eButtonTextAlignment.Left ? ContentAlignment.MiddleLeft
                          : value == eButtonTextAlignment.Right ? ContentAlignment.MiddleRight
                          : ContentAlignment.MiddleCenter;
            }
        }
    }

    public class LabelX : Label
    {
        private StringAlignment alineacion;

        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public bool WordWrap { get; set; }

        /// <summary>Horizontal alignment of the text.</summary>
        public StringAlignment TextAlignment
        {
            get => alineacion;
            set
            {
                alineacion = value;
                TextAlign = value == StringAlignment.Far ? ContentAlignment.MiddleRight
                          : value == StringAlignment.Center ? ContentAlignment.MiddleCenter
                          : ContentAlignment.MiddleLeft;
            }
        }
    }
}

namespace DevComponents.DotNetBar.Controls
{
    /// <summary>
    /// A text box that can show a button at its right (ButtonCustom) raising ButtonCustomClick. The text
    /// area ends where the button starts; the button lies over that strip of the box, beside it in the
    /// box's parent.
    /// </summary>
    public class TextBoxX : TextBox
    {
        private readonly ButtonX botonCustom;

        public TextBoxX()
        {
            botonCustom = new ButtonX { Width = 22, Visible = false, TabStop = false, Cursor = Cursors.Default, Text = "..." };
            botonCustom.Click += (s, e) => OnButtonCustomClick(EventArgs.Empty);
            ButtonCustom = new InputButtonSettings(() =>
            {
                ButtonCustom.Mostrar(botonCustom);
                ColocarBoton();
                if (IsHandleCreated) RecreateHandle();
            });
        }

        public ElementStyle Border { get; } = new ElementStyle();
        public InputButtonSettings ButtonCustom { get; }

        public event EventHandler ButtonCustomClick;

        protected virtual void OnButtonCustomClick(EventArgs e) => ButtonCustomClick?.Invoke(this, e);
        public void PerformButtonCustomClick() => OnButtonCustomClick(EventArgs.Empty);

        protected override void OnKeyDown(KeyEventArgs e)
        {
            if (ButtonCustom.Responde(e.KeyData))
            {
                e.Handled = true;
                OnButtonCustomClick(EventArgs.Empty);
                return;
            }
            base.OnKeyDown(e);
        }

        // WM_NCCALCSIZE: the button's width is taken from the right of the text area.
        protected override void WndProc(ref Message m)
        {
            base.WndProc(ref m);
            if (m.Msg == 0x83 && ButtonCustom != null && ButtonCustom.Visible)
                Marshal.WriteInt32(m.LParam, 8, Marshal.ReadInt32(m.LParam, 8) - botonCustom.Width);
        }

        /// <summary>Puts the button over the right end of the box, inside its border.</summary>
        private void ColocarBoton()
        {
            if (ButtonCustom == null) return; // the base constructor sizes the box before this one runs
            if (!ButtonCustom.Visible && botonCustom.Parent == null) return;
            if (botonCustom.Parent != Parent)
            {
                botonCustom.Parent?.Controls.Remove(botonCustom);
                if (Parent != null)
                {
                    Parent.Controls.Add(botonCustom);
                    Parent.Controls.SetChildIndex(botonCustom, Parent.Controls.GetChildIndex(this));
                }
            }
            int borde = (Height - ClientSize.Height) / 2;
            botonCustom.SetBounds(Right - borde - botonCustom.Width, Top + borde, botonCustom.Width, Height - 2 * borde);
            botonCustom.Visible = ButtonCustom.Visible && Visible;
            botonCustom.Enabled = Enabled;
        }

        protected override void OnParentChanged(EventArgs e) { base.OnParentChanged(e); ColocarBoton(); }
        protected override void OnLocationChanged(EventArgs e) { base.OnLocationChanged(e); ColocarBoton(); }
        protected override void OnSizeChanged(EventArgs e) { base.OnSizeChanged(e); ColocarBoton(); }
        protected override void OnVisibleChanged(EventArgs e) { base.OnVisibleChanged(e); ColocarBoton(); }

        protected override void OnEnabledChanged(EventArgs e)
        {
            base.OnEnabledChanged(e);
            if (botonCustom != null) botonCustom.Enabled = Enabled;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) botonCustom.Dispose();
            base.Dispose(disposing);
        }
    }

    public class ComboBoxEx : ComboBox
    {
        public eDotNetBarStyle Style { get; set; }

        // Owner-drawn lists (as the designer leaves them) still show each item's text.
        protected override void OnDrawItem(DrawItemEventArgs e)
        {
            e.DrawBackground();
            if (e.Index >= 0 && e.Index < Items.Count)
            {
                var color = (e.State & DrawItemState.Selected) != 0 ? SystemColors.HighlightText : ForeColor;
                TextRenderer.DrawText(e.Graphics, GetItemText(Items[e.Index]), e.Font ?? Font, e.Bounds, color,
                    TextFormatFlags.Left | TextFormatFlags.VerticalCenter | TextFormatFlags.NoPrefix);
            }
            e.DrawFocusRectangle();
            base.OnDrawItem(e);
        }
    }

    public class CheckBoxX : CheckBox
    {
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public eDotNetBarStyle Style { get; set; }
        public eCheckBoxStyle CheckBoxStyle { get; set; }

        // RadioButton: one choice of its container; ticking it unticks the other RadioButton boxes there
        // before its own CheckedChanged runs.
        protected override void OnCheckedChanged(EventArgs e)
        {
            if (CheckBoxStyle == eCheckBoxStyle.RadioButton && Checked && Parent != null)
                foreach (Control c in Parent.Controls)
                    if (c != this && c is CheckBoxX otro && otro.CheckBoxStyle == eCheckBoxStyle.RadioButton)
                        otro.Checked = false;
            base.OnCheckedChanged(e);
        }

        // A ticked RadioButton box stays ticked when clicked again, as an option button does.
        protected override void OnClick(EventArgs e)
        {
            bool marca = AutoCheck;
            if (CheckBoxStyle == eCheckBoxStyle.RadioButton && Checked) AutoCheck = false;
            base.OnClick(e);
            AutoCheck = marca;
        }
    }

    /// <summary>A panel framed by its style.</summary>
    public class GroupPanel : Panel
    {
        public Color CanvasColor { get; set; }
        public eDotNetBarStyle ColorSchemeStyle { get; set; }
        public bool IsShadowEnabled { get; set; }
        public ElementStyle Style { get; } = new ElementStyle();
        public ElementStyle StyleMouseDown { get; } = new ElementStyle();
        public ElementStyle StyleMouseOver { get; } = new ElementStyle();
    }

    public class ProgressBarX : ProgressBar
    {
        private eProgressItemType tipo;

        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public bool TextVisible { get; set; }

        /// <summary>Standard shows the value, Marquee a running bar.</summary>
        public eProgressItemType ProgressType
        {
            get => tipo;
            set
            {
                tipo = value;
                Style = value == eProgressItemType.Marquee ? ProgressBarStyle.Marquee : ProgressBarStyle.Blocks;
            }
        }
    }

    /// <summary>A round progress indicator; here a progress bar that also shows its text.</summary>
    public class CircularProgress : ProgressBar
    {
        public string ProgressText { get => Text; set => Text = value; }
    }

    public class Slider : TrackBar
    {
    }

    public class RichTextBoxEx : RichTextBox
    {
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
    }

    public class DataGridViewX : DataGridView
    {
    }

    /// <summary>Arguments of BeforeCellPaint: the cell about to be painted.</summary>
    public class BeforeCellPaintEventArgs : EventArgs
    {
        public BeforeCellPaintEventArgs(int rowIndex, int columnIndex)
        {
            RowIndex = rowIndex;
            ColumnIndex = columnIndex;
        }

        public int RowIndex { get; }
        public int ColumnIndex { get; }
    }

    /// <summary>
    /// A button column whose cells raise BeforeCellPaint before each is painted; the handler sets the
    /// column's Enabled (or image) for that cell, and a disabled cell is painted greyed.
    /// </summary>
    public class DataGridViewButtonXColumn : DataGridViewButtonColumn
    {
        public DataGridViewButtonXColumn()
        {
            CellTemplate = new DataGridViewButtonXCell();
        }

        public bool Enabled { get; set; } = true;
        public Image Image { get; set; }
        public Size ImageFixedSize { get; set; }
        public eButtonColor ColorTable { get; set; }

        public event EventHandler<BeforeCellPaintEventArgs> BeforeCellPaint;

        internal void AntesDePintar(int fila, int columna)
        {
            BeforeCellPaint?.Invoke(this, new BeforeCellPaintEventArgs(fila, columna));
        }

        public override object Clone()
        {
            var c = (DataGridViewButtonXColumn)base.Clone();
            c.Enabled = Enabled;
            c.Image = Image;
            c.ImageFixedSize = ImageFixedSize;
            c.ColorTable = ColorTable;
            c.BeforeCellPaint = BeforeCellPaint;
            return c;
        }
    }

    internal class DataGridViewButtonXCell : DataGridViewButtonCell
    {
        protected override void Paint(Graphics graphics, Rectangle clipBounds, Rectangle cellBounds, int rowIndex,
            DataGridViewElementStates elementState, object value, object formattedValue, string errorText,
            DataGridViewCellStyle cellStyle, DataGridViewAdvancedBorderStyle advancedBorderStyle, DataGridViewPaintParts paintParts)
        {
            var columna = OwningColumn as DataGridViewButtonXColumn;
            if (columna != null && rowIndex >= 0) columna.AntesDePintar(rowIndex, ColumnIndex);
            if (columna != null && rowIndex >= 0 && !columna.Enabled)
            {
                using (var fondo = new SolidBrush(cellStyle.BackColor))
                    graphics.FillRectangle(fondo, cellBounds);
                var boton = Rectangle.Inflate(cellBounds, -2, -2);
                if (boton.Width > 0 && boton.Height > 0)
                    ControlPaint.DrawButton(graphics, boton, ButtonState.Inactive);
                TextRenderer.DrawText(graphics, formattedValue as string ?? "", cellStyle.Font, boton, SystemColors.GrayText,
                    TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
                PaintBorder(graphics, clipBounds, cellBounds, cellStyle, advancedBorderStyle);
                return;
            }
            base.Paint(graphics, clipBounds, cellBounds, rowIndex, elementState, value, formattedValue, errorText,
                cellStyle, advancedBorderStyle, paintParts);
            if (columna?.Image != null && rowIndex >= 0)
            {
                var img = columna.Image;
                var tam = columna.ImageFixedSize.IsEmpty ? img.Size : columna.ImageFixedSize;
                tam = new Size(Math.Min(tam.Width, cellBounds.Width - 4), Math.Min(tam.Height, cellBounds.Height - 4));
                if (tam.Width > 0 && tam.Height > 0)
                    graphics.DrawImage(img, cellBounds.X + (cellBounds.Width - tam.Width) / 2, cellBounds.Y + (cellBounds.Height - tam.Height) / 2, tam.Width, tam.Height);
            }
        }
    }

    public class DataGridViewCheckBoxXColumn : DataGridViewCheckBoxColumn
    {
    }
}
