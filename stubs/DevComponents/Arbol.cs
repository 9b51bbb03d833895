// Stands in for the DevComponents DotNetBar control suite: the AdvTree tree (DevComponents.AdvTree).
// The tree shows its nodes in a WinForms TreeView; a node's cells show side by side on its line, and a
// double click on a node raises NodeDoubleClick with that node.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar;

namespace DevComponents.AdvTree
{
    public delegate void TreeNodeMouseEventHandler(object sender, TreeNodeMouseEventArgs e);

    public class TreeNodeMouseEventArgs : MouseEventArgs
    {
        public TreeNodeMouseEventArgs(Node node, MouseButtons button, int clicks, int x, int y)
            : base(button, clicks, x, y, 0)
        {
            Node = node;
        }

        public Node Node { get; }
    }

    /// <summary>The lines drawn between nodes; only styles them.</summary>
    public class NodeConnector : Component
    {
        /// <summary>
        /// LineColor is stored but never drawn; the TreeView draws its own lines, while AdvTree
        /// colours its connectors with it.
        /// </summary>
        public Color LineColor { get; set; }
    }

    public class Cell
    {
        private string texto;

        public Cell() : this("") { }
        public Cell(string text) { texto = text ?? ""; }

        public string Text
        {
            get => texto;
            set { texto = value ?? ""; Dueno?.Refrescar(); }
        }

        /// <summary>
        /// Cell.Editable, like Node.Editable, is only stored; this stub has no in-place editing,
        /// unlike AdvTree.
        /// </summary>
        public bool Editable { get; set; } = true;

        internal Node Dueno;
    }

    public class CellCollection : Collection<Cell>
    {
        private readonly Node dueno;
        internal CellCollection(Node dueno) { this.dueno = dueno; }

        protected override void InsertItem(int index, Cell item) { item.Dueno = dueno; base.InsertItem(index, item); dueno.Refrescar(); }
        protected override void SetItem(int index, Cell item) { item.Dueno = dueno; base.SetItem(index, item); dueno.Refrescar(); }
        protected override void RemoveItem(int index) { this[index].Dueno = null; base.RemoveItem(index); dueno.Refrescar(); }
    }

    /// <summary>The child nodes of a node or the top nodes of a tree.</summary>
    public class NodeCollection : Collection<Node>
    {
        private readonly Node nodoDueno;
        private readonly AdvTree arbolDueno;

        internal NodeCollection(Node dueno) { nodoDueno = dueno; }
        internal NodeCollection(AdvTree dueno) { arbolDueno = dueno; }

        internal AdvTree Arbol => arbolDueno ?? nodoDueno?.TreeControl;

        /// <summary>The TreeView nodes that show this collection, while it is shown.</summary>
        private TreeNodeCollection Vistas => arbolDueno != null ? arbolDueno.Vista.Nodes : nodoDueno?.Vista?.Nodes;

        public void AddRange(Node[] nodes)
        {
            foreach (var n in nodes) Add(n);
        }

        /// <summary>The nodes whose Name is <paramref name="key"/> (ignoring case), searching the whole branch when asked.</summary>
        public Node[] Find(string key, bool searchAllChildren)
        {
            var hallados = new List<Node>();
            Buscar(this, key, searchAllChildren, hallados);
            return hallados.ToArray();
        }

        private static void Buscar(NodeCollection nodos, string clave, bool todos, List<Node> hallados)
        {
            foreach (var n in nodos)
            {
                if (string.Equals(n.Name, clave, StringComparison.OrdinalIgnoreCase)) hallados.Add(n);
                if (todos) Buscar(n.Nodes, clave, true, hallados);
            }
        }

        protected override void InsertItem(int index, Node item)
        {
            item.Parent = nodoDueno;
            item.Coleccion = this;
            base.InsertItem(index, item);
            var vistas = Vistas;
            if (vistas != null) vistas.Insert(index, item.CrearVista(Arbol));
        }

        protected override void RemoveItem(int index)
        {
            var n = this[index];
            base.RemoveItem(index);
            n.Parent = null;
            n.Coleccion = null;
            n.QuitarVista();
        }

        protected override void SetItem(int index, Node item)
        {
            RemoveItem(index);
            InsertItem(index, item);
        }

        protected override void ClearItems()
        {
            foreach (var n in this) { n.Parent = null; n.Coleccion = null; n.Vista = null; }
            base.ClearItems();
            Vistas?.Clear();
        }
    }

    public class Node
    {
        private bool expandido;
        private Image imagen;
        private ElementStyle estilo;

        public Node()
        {
            Cells = new CellCollection(this);
            Cells.Add(new Cell());
            Nodes = new NodeCollection(this);
        }

        public string Name { get; set; } = "";
        public object Tag { get; set; }
        public bool Editable { get; set; } = true;
        public CellCollection Cells { get; }
        public NodeCollection Nodes { get; }
        public Node Parent { get; internal set; }

        /// <summary>The text of the node's first cell.</summary>
        public string Text
        {
            get => Cells[0].Text;
            set => Cells[0].Text = value;
        }

        public Image Image
        {
            get => imagen;
            set { imagen = value; Refrescar(); }
        }

        /// <summary>Text colour and font of the node.</summary>
        public ElementStyle Style
        {
            get => estilo;
            set { estilo = value; Refrescar(); }
        }

        public bool Expanded
        {
            get => Vista?.IsExpanded ?? expandido;
            set
            {
                expandido = value;
                if (Vista == null) return;
                if (value) Vista.Expand(); else Vista.Collapse();
            }
        }

        public void Expand() => Expanded = true;

        /// <summary>0 for a top node, one more for each level below.</summary>
        public int Level => Parent == null ? 0 : Parent.Level + 1;

        /// <summary>The tree that holds this node.</summary>
        internal AdvTree TreeControl => Parent != null ? Parent.TreeControl : Coleccion?.Arbol;

        internal NodeCollection Coleccion;
        internal TreeNode Vista;

        /// <summary>Makes the TreeView node (with its children) that shows this node.</summary>
        internal TreeNode CrearVista(AdvTree arbol)
        {
            Vista = new TreeNode { Tag = this };
            Refrescar(arbol);
            foreach (var hijo in Nodes) Vista.Nodes.Add(hijo.CrearVista(arbol));
            if (expandido) Vista.Expand();
            return Vista;
        }

        internal void QuitarVista()
        {
            Vista?.Remove();
            Vista = null;
        }

        internal void Refrescar() => Refrescar(TreeControl);

        private void Refrescar(AdvTree arbol)
        {
            if (Vista == null) return;
            var partes = new List<string>();
            foreach (var c in Cells) partes.Add(c.Text);
            Vista.Text = string.Join("    ", partes);
            if (arbol != null)
            {
                int i = arbol.IndiceImagen(imagen);
                Vista.ImageIndex = i;
                Vista.SelectedImageIndex = i;
            }
            if (estilo != null)
            {
                if (!estilo.TextColor.IsEmpty) Vista.ForeColor = estilo.TextColor;
                if (estilo.Font != null) Vista.NodeFont = estilo.Font;
            }
        }

        public override string ToString() => Text;
    }

    /// <summary>
    /// Unlike DevComponents AdvTree, which draws its own nodes, columns and cells, this stub hosts
    /// a plain TreeView, so a node's cells are joined with four spaces into one line of text and
    /// there are no column headers.
    /// </summary>
    public class AdvTree : Control, ISupportInitialize
    {
        internal readonly TreeView Vista;
        private readonly ImageList imagenes = new ImageList { ColorDepth = ColorDepth.Depth32Bit, ImageSize = new Size(16, 16) };
        private readonly Dictionary<Image, int> indices = new Dictionary<Image, int>();

        public AdvTree()
        {
            Vista = new TreeView { Dock = DockStyle.Fill, HideSelection = false, ImageList = imagenes };
            imagenes.Images.Add(new Bitmap(16, 16));
            Vista.NodeMouseDoubleClick += (s, e) =>
            {
                if (e.Node?.Tag is Node n)
                    OnNodeDoubleClick(new TreeNodeMouseEventArgs(n, e.Button, e.Clicks, e.X, e.Y));
            };
            Vista.DoubleClick += (s, e) => OnDoubleClick(e);
            Vista.Click += (s, e) => OnClick(e);
            Vista.KeyDown += (s, e) => OnKeyDown(e);
            Vista.KeyPress += (s, e) => OnKeyPress(e);
            Controls.Add(Vista);
            Nodes = new NodeCollection(this);
        }

        public NodeCollection Nodes { get; }
        /// <summary>
        /// Styles, BackgroundStyle and NodeStyle are kept but never applied to the view, unlike
        /// AdvTree; only a node's own Style reaches its TreeView node.
        /// </summary>
        public Collection<ElementStyle> Styles { get; } = new Collection<ElementStyle>();
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public ElementStyle NodeStyle { get; set; }
        public NodeConnector NodesConnector { get; set; }
        /// <summary>
        /// These flags for column reordering, cell editing, column visibility, drag and drop, grid
        /// lines and multi-selection, along with LicenseKey, are only stored and nothing in the
        /// stub reads them, whereas AdvTree acts on the flags.
        /// </summary>
        public bool AllowUserToReorderColumns { get; set; }
        public bool CellEdit { get; set; }
        public bool ColumnsVisible { get; set; }
        public bool DragDropEnabled { get; set; }
        public bool GridColumnLines { get; set; }
        public bool MultiNodeDragDropAllowed { get; set; }
        public bool MultiSelect { get; set; }
        public string LicenseKey { get; set; }

        public string PathSeparator
        {
            get => Vista.PathSeparator;
            set => Vista.PathSeparator = value;
        }

        public event TreeNodeMouseEventHandler NodeDoubleClick;

        protected virtual void OnNodeDoubleClick(TreeNodeMouseEventArgs e) => NodeDoubleClick?.Invoke(this, e);

        /// <summary>Index in the tree's image list of <paramref name="imagen"/> (0, a blank one, when there is none).</summary>
        internal int IndiceImagen(Image imagen)
        {
            if (imagen == null) return 0;
            if (!indices.TryGetValue(imagen, out int i))
            {
                imagenes.Images.Add(imagen);
                i = imagenes.Images.Count - 1;
                indices[imagen] = i;
            }
            return i;
        }

        protected override void OnBackColorChanged(EventArgs e)
        {
            base.OnBackColorChanged(e);
            Vista.BackColor = BackColor;
        }

        protected override void OnFontChanged(EventArgs e)
        {
            base.OnFontChanged(e);
            Vista.Font = Font;
        }

        public void BeginInit() { Vista.BeginUpdate(); }
        public void EndInit() { Vista.EndUpdate(); }
    }
}
