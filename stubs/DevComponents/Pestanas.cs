// Stands in for the DevComponents DotNetBar control suite: the tab controls (TabControl with TabItem and
// TabControlPanel, SuperTabControl with SuperTabItem and SuperTabControlPanel). A row of tabs is drawn
// above the panels; clicking a tab chooses it, and only the chosen tab's panel is shown. The tabs that don't
// fit the row are chosen from the drop-down at its right end.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    /// <summary>The row of tabs drawn at the top of a tab control.</summary>
    internal sealed class FilaPestanas : Control
    {
        private readonly Func<IList<(string texto, bool visible)>> pestanas;
        private readonly Func<int> elegida;
        private readonly Action<int> elegir;
        private readonly List<(Rectangle area, int indice)> areas = new List<(Rectangle, int)>();
        private readonly ContextMenuStrip ocultas = new ContextMenuStrip();

        public FilaPestanas(Func<IList<(string, bool)>> pestanas, Func<int> elegida, Action<int> elegir)
        {
            this.pestanas = pestanas;
            this.elegida = elegida;
            this.elegir = elegir;
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
            Height = 24;
        }

        public Size AnchoFijo { get; set; }
        public Font FuenteElegida { get; set; }

        protected override void OnPaint(PaintEventArgs e)
        {
            e.Graphics.Clear(BackColor);
            areas.Clear();
            var lista = pestanas();
            ocultas.Items.Clear();
            int x = 2, actual = elegida();
            for (int i = 0; i < lista.Count; i++)
            {
                if (!lista[i].visible) continue;
                var fuente = i == actual && FuenteElegida != null ? FuenteElegida : Font;
                string texto = lista[i].texto ?? "";
                int ancho = AnchoFijo.Width > 0 ? AnchoFijo.Width : TextRenderer.MeasureText(texto, fuente).Width + 16;
                int j = i;
                if (ocultas.Items.Count > 0 || x + ancho > Width - 18)
                {
                    ((ToolStripMenuItem)ocultas.Items.Add(texto, null, (s, a) => elegir(j))).Checked = i == actual;
                    continue;
                }
                var area = new Rectangle(x, i == actual ? 1 : 3, ancho, Height - (i == actual ? 1 : 3));
                using (var fondo = new SolidBrush(i == actual ? SystemColors.Window : SystemColors.Control))
                    e.Graphics.FillRectangle(fondo, area);
                e.Graphics.DrawRectangle(SystemPens.ControlDark, area.X, area.Y, area.Width - 1, area.Height);
                TextRenderer.DrawText(e.Graphics, texto, fuente, area, ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
                areas.Add((area, i));
                x += ancho + 1;
            }
            if (ocultas.Items.Count > 0)
            {
                areas.Add((new Rectangle(Width - 17, 3, 16, Height - 3), -1));
                TextRenderer.DrawText(e.Graphics, "»", Font, areas[areas.Count - 1].area, ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
            }
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, Height - 1, Width, Height - 1);
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            foreach (var (area, indice) in areas)
                if (area.Contains(e.Location)) { if (indice < 0) ocultas.Show(this, area.Left, area.Bottom); else elegir(indice); return; }
        }
    }

    public class TabStripTabChangedEventArgs : EventArgs
    {
    }

    public class TabItem : Component
    {
        private string texto = "";
        private bool visible = true;

        public TabItem(IContainer container) { container?.Add(this); }

        public string Name { get; set; } = "";

        /// <summary>The panel shown while this tab is chosen.</summary>
        public Control AttachedControl { get; set; }

        public string Text
        {
            get => texto;
            set { texto = value ?? ""; Dueno?.Actualizar(); }
        }

        public bool Visible
        {
            get => visible;
            set { visible = value; Dueno?.Actualizar(); }
        }

        internal TabControl Dueno;

        /// <summary>Raised when the user clicks this tab.</summary>
        public event EventHandler Click;
        internal void OnClick() => Click?.Invoke(this, EventArgs.Empty);
    }

    public class TabControlPanel : Panel
    {
        public TabItem TabItem { get; set; }
        /// <summary>
        /// Style and UseCustomStyle are only kept in this stub, and the panel paints as a plain
        /// Panel; in the suite they set the panel's own colors and border.
        /// </summary>
        public ItemStyle Style { get; } = new ItemStyle();
        public bool UseCustomStyle { get; set; }
    }

    public class TabItemCollection : Collection<TabItem>
    {
        private readonly TabControl dueno;
        internal TabItemCollection(TabControl dueno) { this.dueno = dueno; }

        protected override void InsertItem(int index, TabItem item) { item.Dueno = dueno; base.InsertItem(index, item); dueno.Actualizar(); }
        protected override void RemoveItem(int index) { this[index].Dueno = null; base.RemoveItem(index); dueno.Actualizar(); }
        protected override void SetItem(int index, TabItem item) { item.Dueno = dueno; base.SetItem(index, item); dueno.Actualizar(); }
        protected override void ClearItems() { foreach (var t in this) t.Dueno = null; base.ClearItems(); dueno.Actualizar(); }
    }

    public class TabControl : Control, ISupportInitialize
    {
        private readonly FilaPestanas fila;
        private int elegida = -1;

        public TabControl()
        {
            SetStyle(ControlStyles.SupportsTransparentBackColor, true);
            Tabs = new TabItemCollection(this);
            fila = new FilaPestanas(() => { var l = new List<(string, bool)>(); foreach (var t in Tabs) l.Add((t.Text, t.Visible)); return l; },
                                    () => elegida, i => { SelectedTabIndex = i; Tabs[i].OnClick(); });
            Controls.Add(fila);
        }

        public TabItemCollection Tabs { get; }
        /// <summary>
        /// The color scheme is kept but never read here, and tabs are drawn in system colors; in
        /// the suite the tabs are painted from this scheme.
        /// </summary>
        public TabColorScheme ColorScheme { get; } = new TabColorScheme();
        /// <summary>
        /// CanReorderTabs, CloseButtonPosition, Style and TabLayoutType are only stored: the tab
        /// row ignores them, tabs cannot be dragged to a new place and no close buttons appear. In
        /// the suite these settings change how tabs look, where they sit and whether they can be
        /// moved.
        /// </summary>
        public bool CanReorderTabs { get; set; }
        public eTabCloseButtonPosition CloseButtonPosition { get; set; }
        public eTabStripStyle Style { get; set; }
        public eTabLayoutType TabLayoutType { get; set; }

        public Size FixedTabSize
        {
            get => fila.AnchoFijo;
            set { fila.AnchoFijo = value; fila.Invalidate(); }
        }

        public Font SelectedTabFont
        {
            get => fila.FuenteElegida;
            set { fila.FuenteElegida = value; fila.Invalidate(); }
        }

        public event EventHandler<TabStripTabChangedEventArgs> SelectedTabChanged;

        public int SelectedTabIndex
        {
            get => elegida;
            set
            {
                var anterior = SelectedTab;
                elegida = value;
                Actualizar();
                if (SelectedTab != anterior)
                    SelectedTabChanged?.Invoke(this, new TabStripTabChangedEventArgs());
            }
        }

        internal TabItem SelectedTab
        {
            get => elegida >= 0 && elegida < Tabs.Count ? Tabs[elegida] : null;
            set { int i = Tabs.IndexOf(value); if (i >= 0) SelectedTabIndex = i; }
        }

        // The tab row is above the panels: docked panels fill what is below it.
        public override Rectangle DisplayRectangle
        {
            get
            {
                var r = base.DisplayRectangle;
                return new Rectangle(r.X, r.Y + fila.Height, r.Width, Math.Max(0, r.Height - fila.Height));
            }
        }

        protected override void OnLayout(LayoutEventArgs levent)
        {
            fila.SetBounds(0, 0, Width, fila.Height);
            base.OnLayout(levent);
        }

        /// <summary>Shows the chosen tab's panel (the first visible tab's when the chosen one is hidden; none when no tab is).</summary>
        internal void Actualizar()
        {
            if (Tabs.Count > 0 && (elegida < 0 || elegida >= Tabs.Count || !Tabs[elegida].Visible))
            {
                int primera = -1;
                for (int i = 0; i < Tabs.Count; i++) if (Tabs[i].Visible) { primera = i; break; }
                if (primera >= 0 || elegida >= Tabs.Count) elegida = primera;
            }
            for (int i = 0; i < Tabs.Count; i++)
                if (Tabs[i].AttachedControl != null) Tabs[i].AttachedControl.Visible = i == elegida;
            fila.Invalidate();
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            Actualizar();
        }

        public void BeginInit() { }
        public void EndInit() { Actualizar(); }
    }

    public class SuperTabStripSelectedTabChangedEventArgs : EventArgs
    {
    }

    public class SuperTabItem : BaseItem
    {
        /// <summary>The panel shown while this tab is chosen.</summary>
        public Control AttachedControl { get; set; }

        protected internal override void Refrescar() => (Mostrador as SuperTabControl)?.Actualizar();
    }

    public class SuperTabControlPanel : Panel
    {
    }

    public class SuperTabControl : Control, IMostradorElementos
    {
        private readonly FilaPestanas fila;
        private int elegida = -1;

        public SuperTabControl()
        {
            Tabs = new SubItemsCollection(this);
            fila = new FilaPestanas(() => { var l = new List<(string, bool)>(); foreach (var t in Tabs) l.Add((t.Text, t.Visible)); return l; },
                                    () => elegida, i => SelectedTabIndex = i);
            Controls.Add(fila);
        }

        /// <summary>The tabs (SuperTabItem) of the control.</summary>
        public SubItemsCollection Tabs { get; }

        public event EventHandler<SuperTabStripSelectedTabChangedEventArgs> SelectedTabChanged;

        public int SelectedTabIndex
        {
            get => elegida;
            set
            {
                var anterior = SelectedTab;
                elegida = value;
                Actualizar();
                if (SelectedTab != anterior)
                    SelectedTabChanged?.Invoke(this, new SuperTabStripSelectedTabChangedEventArgs());
            }
        }

        public SuperTabItem SelectedTab
        {
            get => elegida >= 0 && elegida < Tabs.Count ? Tabs[elegida] as SuperTabItem : null;
            set { int i = Tabs.IndexOf(value); if (i >= 0) SelectedTabIndex = i; }
        }

        public override Rectangle DisplayRectangle
        {
            get
            {
                var r = base.DisplayRectangle;
                return new Rectangle(r.X, r.Y + fila.Height, r.Width, Math.Max(0, r.Height - fila.Height));
            }
        }

        // The panels fill the control as they are added, and an anchored grid keeps the distances to the edges its
        // panel had then: the control starts as large as the main window's grid panels, so their grids (and scroll
        // bars) stay inside them.
        protected override Size DefaultSize => new Size(1000, 490);

        protected override void OnLayout(LayoutEventArgs levent)
        {
            fila.SetBounds(0, 0, Width, fila.Height);
            base.OnLayout(levent);
        }

        void IMostradorElementos.Reconstruir() => Actualizar();

        /// <summary>Shows the chosen tab's panel (the first visible tab's when the chosen one is hidden; none when no tab is).</summary>
        internal void Actualizar()
        {
            if (Tabs.Count > 0 && (elegida < 0 || elegida >= Tabs.Count || !Tabs[elegida].Visible))
            {
                int primera = -1;
                for (int i = 0; i < Tabs.Count; i++) if (Tabs[i].Visible) { primera = i; break; }
                if (primera >= 0 || elegida >= Tabs.Count) elegida = primera;
            }
            for (int i = 0; i < Tabs.Count; i++)
                if (Tabs[i] is SuperTabItem t && t.AttachedControl != null) t.AttachedControl.Visible = i == elegida && t.Visible;
            fila.Invalidate();
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            Actualizar();
        }
    }
}
