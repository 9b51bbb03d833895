// Stand-in for the LaMarvin ColorPicker control (LaMarvin.Windows.Forms.ColorPicker), written from
// the forms that use it (HKeyDll's Madre, Contabilidad's skins): a small swatch that shows a Color, lets the user
// pick another one with the colour dialog and raises ColorChanged.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace LaMarvin.Windows.Forms
{
    [DefaultEvent("ColorChanged")]
    public class ColorPicker : Control
    {
        private Color color = Color.Black;
        private bool textDisplayed = true;

        public event EventHandler ColorChanged;

        public ColorPicker()
        {
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint, true);
            Cursor = Cursors.Hand;
        }

        // El color elegido; al cambiar se repinta y avisa con ColorChanged.
        public Color Color
        {
            get { return color; }
            set
            {
                if (color == value) return;
                color = value;
                Invalidate();
                OnColorChanged(EventArgs.Empty);
            }
        }

        // Si se muestra el nombre del color sobre la muestra.
        [DefaultValue(true)]
        public bool TextDisplayed
        {
            get { return textDisplayed; }
            set { textDisplayed = value; Invalidate(); }
        }

        protected virtual void OnColorChanged(EventArgs e)
        {
            ColorChanged?.Invoke(this, e);
        }

        protected override void OnClick(EventArgs e)
        {
            base.OnClick(e);
            using (var dialogo = new ColorDialog { Color = color, FullOpen = true })
            {
                if (dialogo.ShowDialog(FindForm()) == DialogResult.OK)
                    Color = dialogo.Color;
            }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            var marco = new Rectangle(0, 0, Width - 1, Height - 1);
            using (var relleno = new SolidBrush(color))
                e.Graphics.FillRectangle(relleno, marco);
            e.Graphics.DrawRectangle(SystemPens.ControlDark, marco);
            if (textDisplayed)
                TextRenderer.DrawText(e.Graphics, color.Name, Font, marco, ForeColor,
                    TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
        }
    }
}
