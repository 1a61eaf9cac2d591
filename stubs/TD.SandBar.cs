// Stand-in for TD.SandBar (commercial menu and toolbar controls), not the original library:
// MenuBar and ToolBar are a WinForms MenuStrip and ToolStrip, the items wrap ToolStrip items.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace TD.SandBar
{
    public enum ItemMergeAction { Insert = MergeAction.Insert }

    public abstract class ToolbarItemBase
    {
        internal readonly ToolStripItem Item;

        protected ToolbarItemBase(ToolStripItem item)
        {
            Item = item;
            // The sender is this item, so callers can compare it with Items(i).
            item.Click += (s, e) => Activate?.Invoke(this, e);
        }

        public event EventHandler Activate;

        public string Text
        {
            get { return Item.Text; }
            set { Item.Text = value; }
        }
    }

    /// <summary>Keeps the items as added (the indexer returns them) and shows them on a strip.</summary>
    public class ItemCollection
    {
        private readonly List<ToolbarItemBase> list = new List<ToolbarItemBase>();
        private readonly ToolStripItemCollection shown;

        internal ItemCollection(ToolStripItemCollection shown)
        {
            this.shown = shown;
        }

        public int Count
        {
            get { return list.Count; }
        }

        public ToolbarItemBase this[int index]
        {
            get { return list[index]; }
        }

        public void AddRange(ToolbarItemBase[] items)
        {
            foreach (ToolbarItemBase item in items)
            {
                ButtonItem button = item as ButtonItem;
                if (button != null && button.BeginGroup && shown.Count > 0)
                    shown.Add(new ToolStripSeparator());
                list.Add(item);
                shown.Add(item.Item);
            }
        }

        public void Clear()
        {
            list.Clear();
            shown.Clear();
        }
    }

    public class MenuBar : MenuStrip
    {
        private Form ownerForm;
        private MenuBar merged;
        private Form mergedChild, activeChild;

        public MenuBar()
        {
            Items = new ItemCollection(base.Items);
        }

        public Guid Guid { get; set; }

        public new ItemCollection Items { get; }

        /// <summary>On an MDI parent, the active child's MenuBar is merged into this one.</summary>
        public Form OwnerForm
        {
            get { return ownerForm; }
            set
            {
                ownerForm = value;
                value.MdiChildActivate += OwnerForm_MdiChildActivate;
                // Mono raises MdiChildActivate only when a child is shown, not when one is clicked.
                Application.Idle += OwnerForm_Idle;
                value.Disposed += (s, e) => Application.Idle -= OwnerForm_Idle;
            }
        }

        private void OwnerForm_Idle(object sender, EventArgs e)
        {
            if (ownerForm.ActiveMdiChild != activeChild)
                Merge(ownerForm.ActiveMdiChild);
        }

        private void OwnerForm_MdiChildActivate(object sender, EventArgs e)
        {
            Merge(ownerForm.ActiveMdiChild);
        }

        // Mono raises no MdiChildActivate when a child closes, so the next active child is merged here.
        private void Child_FormClosed(object sender, FormClosedEventArgs e)
        {
            Form next = ownerForm.ActiveMdiChild;
            Merge(next == sender ? null : next);
        }

        private void Merge(Form child)
        {
            activeChild = child;
            if (merged != null)
            {
                ToolStripManager.RevertMerge(this, merged);
                mergedChild.FormClosed -= Child_FormClosed;
            }
            merged = null;
            if (child == null || !AllowMerge)
                return;
            foreach (Control control in child.Controls)
            {
                MenuBar bar = control as MenuBar;
                if (bar != null && bar.AllowMerge && ToolStripManager.Merge(bar, this))
                {
                    merged = bar;
                    mergedChild = child;
                    child.FormClosed += Child_FormClosed;
                }
            }
        }
    }

    public class ToolBar : ToolStrip
    {
        public ToolBar()
        {
            Items = new ItemCollection(base.Items);
        }

        public Guid Guid { get; set; }

        public new ItemCollection Items { get; }
    }

    public class MenuBarItem : ToolbarItemBase
    {
        public MenuBarItem() : base(new ToolStripMenuItem())
        {
            Items = new ItemCollection(((ToolStripMenuItem)Item).DropDownItems);
        }

        public ItemCollection Items { get; }

        public ItemMergeAction MergeAction
        {
            get { return (ItemMergeAction)Item.MergeAction; }
            set { Item.MergeAction = (MergeAction)value; }
        }

        public int MergeIndex
        {
            get { return Item.MergeIndex; }
            set { Item.MergeIndex = value; }
        }
    }

    public class MenuButtonItem : ToolbarItemBase
    {
        private Icon icon;

        public MenuButtonItem() : base(new ToolStripMenuItem())
        {
        }

        public Icon Icon
        {
            get { return icon; }
            set
            {
                icon = value;
                Item.Image = value == null ? null : value.ToBitmap();
            }
        }
    }

    public class ButtonItem : ToolbarItemBase
    {
        public ButtonItem() : base(new ToolStripButton())
        {
        }

        /// <summary>A separator goes before the button when it is added after other items.</summary>
        public bool BeginGroup { get; set; }
    }

    public class FlatComboBox : ComboBox
    {
        public FlatComboBox()
        {
            FlatStyle = FlatStyle.Flat;
        }

        // A stored index past the items (a key's saved macro when the list is empty) selects nothing.
        public new int SelectedIndex
        {
            get { return base.SelectedIndex; }
            set { base.SelectedIndex = value < Items.Count ? value : -1; }
        }
    }
}
