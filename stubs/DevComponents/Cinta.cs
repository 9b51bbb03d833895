// Stands in for the DevComponents DotNetBar control suite: the ribbon (RibbonControl with its tabs,
// panels and bars) and the docked Bar. The ribbon shows, in one ToolStrip row, its quick access items
// (the application button opens its file menu) and its tabs; choosing a tab shows that tab's panel.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public class RibbonControl : Control, IMostradorElementos
    {
        private readonly ToolStrip barra;

        public RibbonControl()
        {
            Items = new SubItemsCollection(this);
            QuickToolbarItems = new SubItemsCollection(this);
            barra = MostradorElementos.NuevaBarra(false);
            barra.Dock = DockStyle.None;
            barra.BackColor = SystemColors.Control;
            Controls.Add(barra);
        }

        /// <summary>The tabs (RibbonTabItem) of the ribbon.</summary>
        public SubItemsCollection Items { get; }
        public SubItemsCollection QuickToolbarItems { get; }
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public RibbonLocalization SystemText { get; } = new RibbonLocalization();
        public bool CaptionVisible { get; set; }
        public Font KeyTipsFont { get; set; }
        public eDotNetBarStyle Style { get; set; }
        public int TabGroupHeight { get; set; }

        /// <summary>Layout of the quick access toolbar, as text; the stand-in's toolbar is not customised.</summary>
        public string QatLayout { get; set; } = "";
        public bool QatLayoutChanged => false;

        internal RibbonTabItem SelectedRibbonTabItem
        {
            get
            {
                foreach (var it in Items)
                    if (it is RibbonTabItem t && t.Checked && t.Visible) return t;
                return null;
            }
            set { if (value != null) value.Checked = true; }
        }

        // The tab row is above the panels: docked panels fill what is below it.
        public override Rectangle DisplayRectangle
        {
            get
            {
                var r = base.DisplayRectangle;
                int alto = barra.Height;
                return new Rectangle(r.X, r.Y + alto, r.Width, Math.Max(0, r.Height - alto));
            }
        }

        protected override void OnLayout(LayoutEventArgs levent)
        {
            barra.SetBounds(0, 0, Width, Math.Max(25, barra.GetPreferredSize(Size.Empty).Height));
            base.OnLayout(levent);
        }

        void IMostradorElementos.Reconstruir()
        {
            barra.SuspendLayout();
            barra.Items.Clear();
            MostradorElementos.Llenar(barra.Items, QuickToolbarItems, false, false);
            if (barra.Items.Count > 0 && Items.Count > 0) barra.Items.Add(new ToolStripSeparator());
            foreach (var it in Items)
            {
                if (it is RibbonTabItem tab)
                {
                    var boton = new ToolStripButton { Tag = tab };
                    boton.Click += (s, e) => { tab.Checked = true; tab.RaiseClick(); };
                    tab.Vista = boton;
                    tab.Refrescar();
                    barra.Items.Add(boton);
                }
                else
                {
                    MostradorElementos.Llenar(barra.Items, new[] { it }, false, false);
                }
            }
            barra.ResumeLayout();
            MostrarPanel();
            PerformLayout();
        }

        /// <summary>Checks <paramref name="elegido"/> and unchecks the other tabs.</summary>
        internal void Elegir(RibbonTabItem elegido)
        {
            foreach (var it in Items)
                if (it is RibbonTabItem t && t != elegido) t.Desmarcar();
            MostrarPanel();
        }

        /// <summary>Shows the panel of the checked visible tab (the first visible tab when none is) and hides the others.</summary>
        internal void MostrarPanel()
        {
            RibbonTabItem actual = SelectedRibbonTabItem;
            if (actual == null)
            {
                foreach (var it in Items)
                    if (it is RibbonTabItem t && t.Visible) { actual = t; break; }
                actual?.Desmarcar(true);
            }
            foreach (var it in Items)
            {
                if (!(it is RibbonTabItem t)) continue;
                if (t != actual && t.Checked) t.Desmarcar();
                if (t.Panel != null) t.Panel.Visible = t == actual;
                if (t.Vista is ToolStripButton b) b.Checked = t == actual;
            }
        }
    }

    public class RibbonTabItem : BaseItem
    {
        private bool marcado;
        private RibbonPanel panel;

        /// <summary>The panel shown while this tab is chosen.</summary>
        public RibbonPanel Panel
        {
            get => panel;
            set { panel = value; Ribbon?.MostrarPanel(); }
        }

        public bool Checked
        {
            get => marcado;
            set
            {
                marcado = value;
                if (value) Ribbon?.Elegir(this); else Ribbon?.MostrarPanel();
            }
        }

        private RibbonControl Ribbon => Mostrador as RibbonControl;

        internal void Desmarcar(bool valor = false) => marcado = valor;

        protected internal override void Refrescar()
        {
            base.Refrescar();
            Ribbon?.MostrarPanel();
        }
    }

    /// <summary>
    /// The area under a ribbon tab; it holds the tab's RibbonBars. They stand side by side in the order of
    /// their places, each as wide as its items; when they don't all fit, the widest give up width and their
    /// last items go to the drop-down at their right end, so that every button stays within reach.
    /// </summary>
    public class RibbonPanel : Panel
    {
        private const int Separacion = 4;

        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            var barras = Controls.OfType<RibbonBar>().OrderBy(b => b.Lugar).ToList();
            var visibles = barras.Where(b => b.Mostrada).ToList();
            var anchos = visibles.ToDictionary(b => b, b => b.AnchoPreferido());
            int resto = ClientSize.Width - Separacion * Math.Max(0, visibles.Count - 1);
            int quedan = visibles.Count;
            foreach (var b in visibles.OrderBy(v => anchos[v]))
            {
                anchos[b] = Math.Max(RibbonBar.AnchoMinimo, Math.Min(anchos[b], resto / quedan));
                resto -= anchos[b];
                quedan--;
            }
            int x = 0;
            foreach (var b in barras)
            {
                b.SetBounds(x, b.Top, b.Mostrada ? anchos[b] : b.Width, b.Height);
                if (b.Mostrada) x += anchos[b] + Separacion;
            }
        }
    }

    /// <summary>A group of ribbon buttons with its title under them.</summary>
    public class RibbonBar : Control, IMostradorElementos
    {
        private readonly ToolStrip barra;
        private readonly Label titulo;

        public RibbonBar()
        {
            Items = new SubItemsCollection(this);
            barra = MostradorElementos.NuevaBarra(true);
            titulo = new Label { Dock = DockStyle.Bottom, Height = 16, TextAlign = ContentAlignment.MiddleCenter };
            Controls.Add(barra);
            Controls.Add(titulo);
        }

        public SubItemsCollection Items { get; }
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public ElementStyle BackgroundMouseOverStyle { get; } = new ElementStyle();
        public ElementStyle TitleStyle { get; } = new ElementStyle();
        public ElementStyle TitleStyleMouseOver { get; } = new ElementStyle();
        public bool AutoOverflowEnabled { get; set; }
        public bool ContainerControlProcessDialogKey { get; set; }
        public string LicenseKey { get; set; }
        public eDotNetBarStyle Style { get; set; }

        /// <summary>The narrowest a bar gets: the drop-down of its items and a little of the first one.</summary>
        internal const int AnchoMinimo = 60;

        /// <summary>Where the bar was placed when it was added to its panel: the panel keeps the bars in this order.</summary>
        internal int Lugar { get; private set; }

        /// <summary>Whether the bar is set visible (Visible also answers false while its tab is not chosen).</summary>
        internal bool Mostrada { get; private set; } = true;

        /// <summary>The width that shows all the items and the title.</summary>
        internal int AnchoPreferido() =>
            Math.Max(barra.GetPreferredSize(Size.Empty).Width, TextRenderer.MeasureText(Text ?? "", titulo.Font).Width + 8);

        protected override void OnParentChanged(EventArgs e)
        {
            Lugar = Left;
            base.OnParentChanged(e);
        }

        protected override void SetVisibleCore(bool value)
        {
            Mostrada = value;
            base.SetVisibleCore(value);
            Parent?.PerformLayout();
        }

        protected override void OnTextChanged(EventArgs e)
        {
            titulo.Text = Text;
            base.OnTextChanged(e);
        }

        void IMostradorElementos.Reconstruir()
        {
            barra.SuspendLayout();
            barra.Items.Clear();
            MostradorElementos.Llenar(barra.Items, Items, false, true);
            barra.ResumeLayout();
            Parent?.PerformLayout();
        }
    }

    /// <summary>A docked bar (tool or status bar) showing its items in a row.</summary>
    public class Bar : Control, IMostradorElementos, ISupportInitialize
    {
        private readonly ToolStrip barra;

        public Bar()
        {
            Items = new SubItemsCollection(this);
            barra = MostradorElementos.NuevaBarra(false);
            Controls.Add(barra);
        }

        public SubItemsCollection Items { get; }
        public bool AntiAlias { get; set; }
        public bool CanAutoHide { get; set; }
        public bool CanCustomize { get; set; }
        public bool FadeEffect { get; set; }
        public int PaddingBottom { get; set; }
        public int PaddingLeft { get; set; }
        public int PaddingRight { get; set; }
        public int PaddingTop { get; set; }
        public bool Stretch { get; set; }
        public eDotNetBarStyle Style { get; set; }

        /// <summary>The height of the items: the suite sizes a bar docked at the top or bottom to it.</summary>
        private int AltoItems =>
            barra != null && (Dock == DockStyle.Top || Dock == DockStyle.Bottom) ? barra.GetPreferredSize(Size.Empty).Height : 0;

        protected override void SetBoundsCore(int x, int y, int width, int height, BoundsSpecified specified)
        {
            base.SetBoundsCore(x, y, width, Math.Max(height, AltoItems), specified);
        }

        protected override void OnFontChanged(EventArgs e)
        {
            barra.Font = Font;
            base.OnFontChanged(e);
        }

        void IMostradorElementos.Reconstruir()
        {
            barra.SuspendLayout();
            barra.Items.Clear();
            MostradorElementos.Llenar(barra.Items, Items, false, false);
            barra.ResumeLayout();
            if (Height < AltoItems) Height = AltoItems;
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
