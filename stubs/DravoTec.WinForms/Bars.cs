// Stand-in for the missing chart core (DravoTec.WinForms): bars docked inside the chart (tool bar, legend box,
// titles, extension bars), commands and the small drawing helpers the bars use. Written from the callers.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Resources;
using System.Windows.Forms;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms
{
    public class DockableBar : IDockableBar
    {
        internal Chart Host;
        bool? visible;
        DockArea? dock;
        DockBorder? border;
        readonly ElementColor backElement;

        public DockableBar() : this(ElementColor.AmbientBackColor) { }
        public DockableBar(ElementColor back) { backElement = back; }

        public event EventHandler VisibleChanged;

        protected virtual bool DefaultVisible { get { return true; } }
        protected virtual DockArea DefaultDock { get { return DockArea.Top; } }
        protected virtual DockBorder DefaultDockBorder { get { return DockBorder.None; } }

        public virtual bool Visible
        {
            get { return visible ?? DefaultVisible; }
            set { if (Visible == value) { visible = value; return; } visible = value; if (VisibleChanged != null) VisibleChanged(this, EventArgs.Empty); Repaint(); }
        }
        public DockArea Dock { get { return dock ?? DefaultDock; } set { dock = value; Repaint(); } }
        public DockBorder Border { get { return border ?? DefaultDockBorder; } set { border = value; } }
        public bool AutoSize { get; set; }
        public int ZOrder { get; set; }
        public Control Control { get { return Host; } }
        public IAmbientDisplay Ambient { get { return Host != null ? Host.AmbientObject : null; } }
        public Color BackColor { get { return Host != null ? ((IAmbientDisplay)Host).GetElementColor(backElement) : SystemColors.Control; } }
        public bool Capture { get { return Host != null && Host.Capture; } set { if (Host != null) Host.Capture = value; } }
        public Rectangle PaintRectangle { get; internal set; }

        // A bar not yet in a chart measures on a 1x1 image.
        static readonly Bitmap measureImage = new Bitmap(1, 1);
        public IGraphicsEx CreateGraphics() { return new GraphicsEx(Host != null ? Host.CreateGraphics() : Graphics.FromImage(measureImage)); }
        public void Repaint() { if (Host != null) Host.Invalidate(); }

        protected virtual int OnBarEvent(BarEvent e, object param) { return 0; }
        protected virtual bool PaintClient(PaintBar paint, ref PaintInfo info) { return false; }
        protected virtual void Serialize(bool saving, IPersistBase pers)
        {
            bool v = Visible;
            pers.Serialize("Visible", ref v, DefaultVisible);
            if (!saving) visible = v;
        }

        // Space the bar wants along its dock side (height for top/bottom, width for left/right).
        internal virtual int Measure(Graphics g, Size avail)
        {
            BarBestSize bs = new BarBestSize { sizeAvail = avail, size = Size.Empty };
            OnBarEvent(BarEvent.CalcBestSize, bs);
            return Dock == DockArea.Left || Dock == DockArea.Right || Dock == DockArea.Far ? bs.size.Width : bs.size.Height;
        }
        internal virtual void Paint(Graphics g)
        {
            using (GraphicsEx gx = new GraphicsEx(g))
            {
                PaintInfo info = new PaintInfo { gx = gx, rClient = PaintRectangle };
                PaintClient(PaintBar.Background, ref info);
                gx.Graphics = null;
            }
        }

        void IDockableBar.BarEvent(BarEvent e, object param) { OnBarEvent(e, param); }
        object IDockableBar.Control { get { return Host; } }
    }

    public class ToolBarItem { public ToolBarItem(int id) { CommandId = id; } public int CommandId { get; private set; } }

    public class ToolBar : DockableBar, IToolBar
    {
        readonly List<ToolBarItem> items = new List<ToolBarItem>();
        protected override bool DefaultVisible { get { return false; } }
        public CommandCollection Commands { get; set; }
        void IToolBar.Init(int[] commands) { items.Clear(); foreach (int id in commands) items.Add(new ToolBarItem(id)); }
        bool IToolBar.HasItems { get { return items.Count > 0; } }
        ICollection IToolBar.Items { get { return items; } }

        // One plain button per command (a gap for a separator), showing the command's text.
        internal override int Measure(Graphics g, Size avail) { return items.Count > 0 && Commands != null ? 24 : 0; }
        internal override void Paint(Graphics g)
        {
            Rectangle r = PaintRectangle;
            g.FillRectangle(SystemBrushes.Control, r);
            if (Commands == null) return;
            int x = r.Left + 2;
            foreach (ToolBarItem item in items)
            {
                if (item.CommandId < 0) { x += 6; continue; }
                string text = Commands[item.CommandId].Text ?? "";
                int w = (int)g.MeasureString(text, SystemFonts.DefaultFont).Width + 8;
                Rectangle b = new Rectangle(x, r.Top + 2, w, r.Height - 4);
                ControlPaint.DrawButton(g, b, Commands[item.CommandId].Checked ? ButtonState.Pushed : ButtonState.Normal);
                TextRenderer.DrawText(g, text, SystemFonts.DefaultFont, b, Commands[item.CommandId].Enabled ? SystemColors.ControlText : SystemColors.GrayText);
                x += w + 2;
            }
        }
    }

    public class LegendBox : DockableBar
    {
        public LegendBox() { ItemAttributes = new LegendItemAttributesCollection(); }
        protected override DockArea DefaultDock { get { return DockArea.Bottom; } }
        public LegendItemAttributesCollection ItemAttributes { get; private set; }
        public ContentLayout ContentLayout { get; set; }
        public Font Font { get; set; }
        internal override int Measure(Graphics g, Size avail) { return Host != null ? Host.MeasureLegend(g, this) : 0; }
        internal override void Paint(Graphics g) { if (Host != null) Host.PaintLegend(g, this); }
    }

    public class TitleDockable : DockableBar
    {
        public TitleDockable() { Text = ""; TextColor = SystemColors.ControlText; Alignment = StringAlignment.Center; }
        public TitleDockable(string text) : this() { Text = text; }
        public string Text { get; set; }
        public Font Font { get; set; }
        public Color TextColor { get; set; }
        public StringAlignment Alignment { get; set; }
        Font UsedFont { get { return Font ?? (Host != null ? Host.Font : SystemFonts.DefaultFont); } }
        internal override int Measure(Graphics g, Size avail) { return string.IsNullOrEmpty(Text) ? 0 : (int)Math.Ceiling(g.MeasureString(Text, UsedFont, avail.Width).Height) + 4; }
        internal override void Paint(Graphics g)
        {
            using (Brush b = new SolidBrush(TextColor))
            using (StringFormat f = new StringFormat { Alignment = Alignment, LineAlignment = StringAlignment.Center })
                g.DrawString(Text ?? "", UsedFont, b, PaintRectangle, f);
        }
    }

    public class TitleCollection : CollectionBase
    {
        internal Chart Owner;
        public TitleDockable this[int index] { get { return (TitleDockable)List[index]; } }
        public int Add(TitleDockable title) { return List.Add(title); }
        public void AddRange(TitleDockable[] titles) { foreach (TitleDockable t in titles) Add(t); }
        protected override void OnInsertComplete(int index, object value) { ((TitleDockable)value).Host = Owner; if (Owner != null) Owner.Invalidate(); }
        protected override void OnClearComplete() { if (Owner != null) Owner.Invalidate(); }
    }

    public class Command
    {
        public Command(int id) { ID = id; Enabled = true; SubCommands = new SubCommands(); }
        public int ID { get; private set; }
        public bool Checked { get; set; }
        public bool Enabled { get; set; }
        public int ImageIndex { get; set; }
        public CommandStyles Style { get; set; }
        public string Text { get; set; }
        public SubCommands SubCommands { get; private set; }
    }

    public class SubCommands
    {
        readonly List<int> ids = new List<int>();
        public int this[int index] { get { return ids[index]; } set { ids[index] = value; } }
        public int Count { get { return ids.Count; } }
        public int SelectedIndex { get; set; }
        public void Add(int id) { ids.Add(id); }
        public void Clear() { ids.Clear(); }
        public int IndexOf(int id) { return ids.IndexOf(id); }
        public void Insert(int index, int id) { ids.Insert(index, id); }
        public void RemoveAt(int index) { ids.RemoveAt(index); }
        internal int[] IdsCopy() { return ids.ToArray(); }
    }

    // Commands kept by id; an index of a command is its id.
    public class CommandCollection : ICommandCollection, IDisposable
    {
        readonly SortedDictionary<int, Command> commands = new SortedDictionary<int, Command>();
        int nextFree = 0x8000;

        public Command this[int id]
        {
            get { Command c; if (!commands.TryGetValue(id, out c)) commands[id] = c = new Command(id); return c; }
        }
        public void Add(Command command) { commands[command.ID] = command; if (command.ID >= nextFree) nextFree = command.ID + 1; }
        public void Dispose() { commands.Clear(); }

        public event CommandEventHandler CommandEvent;
        public event DrawItemCmdEventHandler DrawItem;
        public event MeasureItemCmdEventHandler MeasureItem;

        bool ICommandCollection.DelayedInit(bool init) { return false; }
        int ICommandCollection.GetCommandIndexFromID(int id) { return id; }
        // The resource set's own command names are not read: the commands are made with their ids only.
        void ICommandCollection.Init(ResourceSet rs, int count, int first, int last, int lastInternal, ILinkHost host)
        {
            for (int id = first; id < first + count; id++) this[id].ToString();
            if (last >= nextFree) nextFree = last + 1;
        }
        int ICommandCollection.Merge(ResourceSet rs, int first) { return first; }
        void ICommandCollection.OnCommandChange(object sender, int id, int a, int b, int c) { }
        void ICommandCollection.Remove(int id) { commands.Remove(id); }
        int ICommandCollection.ReserveCommands(int count) { int id = nextFree; nextFree += count; for (int i = id; i < nextFree; i++) this[i].ToString(); return id; }
        void ICommandCollection.ShowCommandMenu(object sender, int id, object window, Point location, object obj, CommandMenuFlags flags, object param)
        {
            Control owner = window as Control;
            if (owner == null) return;
            ContextMenuStrip menu = new ContextMenuStrip();
            foreach (int sub in this[id].SubCommands.IdsCopy())
            {
                if (sub < 0) { menu.Items.Add(new ToolStripSeparator()); continue; }
                Command c = this[sub];
                ToolStripMenuItem mi = new ToolStripMenuItem(c.Text ?? sub.ToString()) { Checked = c.Checked, Enabled = c.Enabled };
                int cmd = sub;
                mi.Click += delegate { Fire(cmd, 0, CommandEventNotify.Command); };
                menu.Items.Add(mi);
            }
            menu.Show(owner, location);
        }
        public bool IgnoreDirty { get; set; }
        public bool Interactive { get; set; }

        internal void Fire(int id, int id2, CommandEventNotify notify)
        {
            if (CommandEvent != null) CommandEvent(this, new CommandsEventArgs(id, id2, notify));
        }
    }

    public class CommandPaint : IDisposable
    {
        public SolidBrush brushBack;
        public int imageGap;
        public void Dispose() { if (brushBack != null) brushBack.Dispose(); brushBack = null; }
    }

    public class Link : ILink
    {
        public string Url { get; set; }
        public bool PostBack { get; set; }
        internal object Owner;
        internal ILinkHost LinkHost;
        public void Init(object owner, ILinkHost host) { Owner = owner; LinkHost = host; }
        public void Init(object owner, ILinkHost host, bool postBack) { Init(owner, host); PostBack = postBack; }
        bool ILink.IsEmpty { get { return string.IsNullOrEmpty(Url) && !PostBack; } }
    }

    // A scroll bar painted inside a bar; the container hears of position changes.
    public class EmbeddedScrollBar
    {
        [Flags] public enum Flags { None = 0, Embedded = 1, InitPos = 2 }
        readonly IScrollBarContainer container;
        int size, max, trackStart = -1, trackPos;
        double ratio;
        public EmbeddedScrollBar(IScrollBarContainer container) { this.container = container; Horizontal = false; }

        public Rectangle Box { get; private set; }
        public bool Horizontal { get; private set; }
        public bool IsActive { get { return Visible && max > 0; } }
        public bool Visible { get; set; }
        public int Position { get; set; }

        public void Initialize(int size, double ratio, int max, Flags flags)
        {
            this.size = size; this.ratio = ratio; this.max = Math.Max(0, max);
            if ((flags & Flags.InitPos) != 0) Position = 0;
            Position = Math.Max(0, Math.Min(Position, this.max));
        }
        public bool IsTracking() { return trackStart >= 0; }
        public bool CancelTrack() { bool t = IsTracking(); trackStart = -1; return t; }
        public bool OnMouseDown(int x, int y) { if (!IsActive || !Box.Contains(x, y)) return false; trackStart = y; trackPos = Position; return true; }
        public bool OnMouseMove(int x, int y)
        {
            if (!IsTracking()) return false;
            int thumb = Math.Max(8, (int)(size * Math.Min(1, ratio)));
            int range = Math.Max(1, size - thumb);
            Position = Math.Max(0, Math.Min(max, trackPos + (y - trackStart) * max / range));
            container.UpdateScrollPosition(this);
            return true;
        }
        public bool OnMouseUp() { return CancelTrack(); }
        public void Paint(IGraphicsEx gx, Color back, Color fore, ref Rectangle rect)
        {
            Box = new Rectangle(rect.Right - 12, rect.Top, 12, rect.Height);
            if (!IsActive) return;
            using (Brush b = new SolidBrush(back)) gx.FillRectangle(b, Box);
            int thumb = Math.Max(8, (int)(Box.Height * Math.Min(1, ratio)));
            int top = Box.Top + (Box.Height - thumb) * Position / Math.Max(1, max);
            using (Brush f = new SolidBrush(fore)) gx.FillRectangle(f, Box.Left + 2, top, Box.Width - 4, thumb);
            rect.Width -= Box.Width;
        }
    }
}
