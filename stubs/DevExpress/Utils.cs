// Stand-in for DevExpress: DevExpress.Utils and DevExpress.LookAndFeel, the appearances, tool tips, shortcuts and look-and-feel holders the designer files set.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public enum WordWrap
    {
        Default,
        NoWrap
    }

    /// <summary>
    /// A list with AddRange, as the designer files fill it; the owner may hear of each added item.
    /// </summary>
    public class ItemList<T> : Collection<T>
    {
        private readonly Action<T> added;

        internal ItemList(Action<T> added = null)
        {
            this.added = added;
        }

        public void AddRange(T[] items)
        {
            foreach (var item in items)
                Add(item);
        }

        protected override void InsertItem(int index, T item)
        {
            base.InsertItem(index, item);
            added?.Invoke(item);
        }
    }

    public class AppearanceOptions
    {
        public bool UseBackColor { get; set; }
        public bool UseFont { get; set; }
        public bool UseImage { get; set; }
        public bool UseTextOptions { get; set; }
    }

    public class TextOptions
    {
        public WordWrap WordWrap { get; set; }
    }

    /// <summary>
    /// Colours and font of a control or an item; the control that owns it takes them over when they are set.
    /// </summary>
    public class AppearanceObject
    {
        private readonly Action changed;
        private Color backColor;
        private Font font;

        public AppearanceObject()
        {
        }

        internal AppearanceObject(Action changed)
        {
            this.changed = changed;
        }

        public Color BackColor
        {
            get { return backColor; }
            set { backColor = value; changed?.Invoke(); }
        }

        public Font Font
        {
            get { return font; }
            set { font = value; changed?.Invoke(); }
        }

        public AppearanceOptions Options { get; } = new AppearanceOptions();

        public TextOptions TextOptions { get; } = new TextOptions();
    }

    public class SerializableAppearanceObject : AppearanceObject
    {
    }

    /// <summary>
    /// The appearances of an item in its normal and disabled states.
    /// </summary>
    public class StateAppearances
    {
        public AppearanceObject Normal { get; } = new AppearanceObject();
        public AppearanceObject Disabled { get; } = new AppearanceObject();
    }

    public class ToolTipItem
    {
        public int LeftIndent { get; set; }
        public string Text { get; set; }
    }

    public class ToolTipTitleItem : ToolTipItem
    {
    }

    /// <summary>
    /// A tool tip of several lines; shown as plain tool-tip text, one line an item.
    /// </summary>
    public class SuperToolTip
    {
        public ItemList<ToolTipItem> Items { get; } = new ItemList<ToolTipItem>();

        public override string ToString()
        {
            var lines = new string[Items.Count];
            for (var i = 0; i < Items.Count; i++)
                lines[i] = Items[i].Text;
            return string.Join(Environment.NewLine, lines);
        }
    }

    public class KeyShortcut
    {
        public KeyShortcut(Keys key)
        {
            Key = key;
        }

        public Keys Key { get; }
    }
}

namespace DevExpress.LookAndFeel
{
    public class UserLookAndFeel
    {
        public string SkinName { get; set; }
        public bool UseDefaultLookAndFeel { get; set; } = true;
    }

    /// <summary>
    /// The application-wide skin holder; Windows Forms draws in its own style, so it only holds its place.
    /// </summary>
    public class DefaultLookAndFeel : Component
    {
        public DefaultLookAndFeel(IContainer container)
        {
            container.Add(this);
        }
    }
}
