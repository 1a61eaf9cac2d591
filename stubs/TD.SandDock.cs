// Stand-in for TD.SandDock (commercial docking/tabbed document controls), not the original library:
// DocumentContainer is a WinForms TabControl and each DockControl fills one of its tab pages.
using System;
using System.Linq;
using System.Windows.Forms;
using TD.SandDock.Rendering;

namespace TD.SandDock
{
    public enum DockingManager { Whidbey }

    public class DockControl : UserControl
    {
        public Guid Guid { get; set; }

        public bool Closable { get; set; }

        private TabPage Page
        {
            get { return Parent as TabPage; }
        }

        /// <summary>True while this control's tab is the one shown. The container decides which
        /// tab that is, so setting it changes nothing.</summary>
        public new bool Visible
        {
            get { return Page != null && ((TabControl)Page.Parent).SelectedTab == Page; }
            set { }
        }

        /// <summary>Brings this control's tab forward and moves the focus into it.</summary>
        public void Activate()
        {
            ((TabControl)Page.Parent).SelectedTab = Page;
            Select();
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            if (Page != null)
                Page.Text = Text;
        }
    }

    public class DocumentContainer : TabControl
    {
        private SandDockManager manager;
        private RendererBase renderer;
        private LayoutSystemBase layoutSystem;

        public DocumentContainer()
        {
            Dock = DockStyle.Fill;
        }

        public Guid Guid { get; set; }

        public Rendering.BorderStyle BorderStyle { get; set; }

        public DockingManager DockingManager { get; set; }

        public new int MinimumSize { get; set; }

        public SandDockManager Manager
        {
            get { return manager; }
            set
            {
                manager = value;
                if (value != null)
                    value.Container = this;
            }
        }

        public RendererBase Renderer
        {
            get { return renderer; }
            set
            {
                renderer = value;
                Appearance = value.Appearance;
            }
        }

        public LayoutSystemBase LayoutSystem
        {
            get { return layoutSystem; }
            set
            {
                layoutSystem = value;
                value.Apply(this);
            }
        }

        // The DockControls fill their pages only now, so controls anchored in them keep the distances
        // the designer gave them.
        protected override void OnCreateControl()
        {
            base.OnCreateControl();
            foreach (TabPage page in TabPages)
                page.Controls[0].Dock = DockStyle.Fill;
        }

        // Selecting a tab moves the focus into its DockControl, which raises its Enter event.
        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            if (Created && SelectedTab != null)
                SelectedTab.Controls[0].Select();
        }

        protected override Control.ControlCollection CreateControlsInstance()
        {
            return new PageCollection(this);
        }

        /// <summary>Puts each DockControl added to Controls into a tab page of its own.</summary>
        private class PageCollection : ControlCollection
        {
            public PageCollection(DocumentContainer owner) : base(owner)
            {
            }

            public override void Add(Control value)
            {
                DockControl dock = value as DockControl;
                if (dock != null)
                {
                    value = new TabPage(dock.Text);
                    value.Controls.Add(dock);
                }
                base.Add(value);
            }
        }
    }

    /// <summary>The layout is the Name of the DockControl whose tab is shown.</summary>
    public class SandDockManager
    {
        internal DocumentContainer Container;

        public string GetLayout()
        {
            TabPage page = Container.SelectedTab;
            return page == null ? "" : page.Controls[0].Name;
        }

        public void SetLayout(string layout)
        {
            foreach (TabPage page in Container.TabPages)
                if (page.Controls[0].Name == layout)
                    Container.SelectedTab = page;
        }
    }

    public abstract class LayoutSystemBase
    {
        internal abstract void Apply(DocumentContainer container);
    }

    public class SplitLayoutSystem : LayoutSystemBase
    {
        private readonly LayoutSystemBase[] children;

        public SplitLayoutSystem(int width, int height, Orientation orientation, LayoutSystemBase[] children)
        {
            this.children = children;
        }

        internal override void Apply(DocumentContainer container)
        {
            foreach (LayoutSystemBase child in children)
                child.Apply(container);
        }
    }

    /// <summary>Orders the tabs as the controls are listed and shows the selected one.</summary>
    public class DocumentLayoutSystem : LayoutSystemBase
    {
        private readonly DockControl[] controls;
        private readonly DockControl selected;

        public DocumentLayoutSystem(int width, int height, DockControl[] controls, DockControl selected)
        {
            this.controls = controls;
            this.selected = selected;
        }

        internal override void Apply(DocumentContainer container)
        {
            // Pages of controls not listed (index -1, as uint the largest) go last.
            TabPage[] pages = container.TabPages.Cast<TabPage>()
                .OrderBy(p => (uint)Array.IndexOf(controls, p.Controls[0])).ToArray();
            container.TabPages.Clear();
            container.TabPages.AddRange(pages);
            container.SelectedTab = (TabPage)selected.Parent;
        }
    }
}

namespace TD.SandDock.Rendering
{
    public enum BorderStyle { Flat = 1, Sunken = 5 }

    public abstract class RendererBase
    {
        internal abstract TabAppearance Appearance { get; }
    }

    public class Office2003Renderer : RendererBase
    {
        internal override TabAppearance Appearance
        {
            get { return TabAppearance.Normal; }
        }
    }

    public class WhidbeyRenderer : RendererBase
    {
        internal override TabAppearance Appearance
        {
            get { return TabAppearance.FlatButtons; }
        }
    }

    public class EverettRenderer : RendererBase
    {
        internal override TabAppearance Appearance
        {
            get { return TabAppearance.Buttons; }
        }
    }
}
