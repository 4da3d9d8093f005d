// Stand-in for DevExpress: DevExpress.XtraEditors editors and buttons on Windows Forms controls, holding their values and raising their change events.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraBars;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    public enum DropDownArrowStyle
    {
        Default,
        Hide
    }

    public enum ImageLocation
    {
        MiddleCenter
    }

    /// <summary>
    /// In this stub a StyleController only adds itself to the container: BeginInit and EndInit do
    /// nothing, and the editors that name it keep their own look. In DevExpress, a style controller
    /// applies its look and feel and appearance to every editor assigned to it.
    /// </summary>
    public class StyleController : Component, ISupportInitialize
    {
        public StyleController(IContainer container)
        {
            container.Add(this);
        }

        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();

        void ISupportInitialize.BeginInit()
        {
        }

        void ISupportInitialize.EndInit()
        {
        }
    }

    public class LabelControl : Label
    {
        public LabelControl()
        {
            Appearance = new AppearanceObject(() => Font = Appearance.Font ?? Font);
        }

        public AppearanceObject Appearance { get; }
    }

    public class PanelControl : Panel, ISupportInitialize
    {
        public PanelControl()
        {
            BorderStyle = BorderStyle.FixedSingle;
        }

        void ISupportInitialize.BeginInit()
        {
        }

        void ISupportInitialize.EndInit()
        {
        }
    }

    /// <summary>
    /// A button that opens its DropDownControl (a popup menu) below itself when clicked.
    /// </summary>
    public class DropDownButton : Button
    {
        public DropDownButton()
        {
            Appearance = new AppearanceObject(() => BackColor = Appearance.BackColor);
        }

        public AppearanceObject Appearance { get; }

        public BorderStyles ButtonStyle
        {
            get { return FlatStyle == FlatStyle.Flat ? BorderStyles.Flat : BorderStyles.Default; }
            set { FlatStyle = value == BorderStyles.Flat ? FlatStyle.Flat : FlatStyle.Standard; }
        }

        public DropDownArrowStyle DropDownArrowStyle { get; set; }

        public PopupMenuBase DropDownControl { get; set; }

        public BarManager MenuManager { get; set; }

        protected override void OnClick(EventArgs e)
        {
            base.OnClick(e);
            DropDownControl?.ShowPopup(MenuManager, PointToScreen(new Point(0, Height)));
        }
    }

    public class CheckEdit : CheckBox
    {
        public CheckEdit()
        {
            Properties = new RepositoryItemCheckEdit(this);
        }

        /// <summary>
        /// True only in the Checked state; Indeterminate counts as not checked. Setting it raises CheckStateChanged.
        /// </summary>
        public new bool Checked
        {
            get { return CheckState == CheckState.Checked; }
            set { CheckState = value ? CheckState.Checked : CheckState.Unchecked; }
        }

        public RepositoryItemCheckEdit Properties { get; }

        public StyleController StyleController { get; set; }
    }

    /// <summary>
    /// A text box with a list of values; EditValue is the text, EditValueChanged follows every change.
    /// </summary>
    public class ComboBoxEdit : ComboBox
    {
        private object editValue;

        public ComboBoxEdit()
        {
            Properties = new RepositoryItemComboBox(this);
        }

        public event EventHandler EditValueChanged;

        public object EditValue
        {
            get { return editValue; }
            set
            {
                SetEditValue(value);
                Text = value?.ToString() ?? "";
            }
        }

        public RepositoryItemComboBox Properties { get; }

        public StyleController StyleController { get; set; }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            if (editValue?.ToString() != Text)
                SetEditValue(Text);
        }

        private void SetEditValue(object value)
        {
            if (Equals(editValue, value))
                return;
            editValue = value;
            EditValueChanged?.Invoke(this, EventArgs.Empty);
        }
    }

    /// <summary>
    /// A date picker whose EditValue may be null (shown empty); DateTime is DateTime.MinValue then.
    /// </summary>
    public class DateEdit : DateTimePicker
    {
        private object editValue;
        private bool showing;

        public DateEdit()
        {
            Properties = new RepositoryItemDateEdit(this);
            Format = DateTimePickerFormat.Custom;
            ShowValue();
        }

        public event EventHandler DateTimeChanged;

        public event EventHandler EditValueChanged;

        public System.DateTime DateTime
        {
            get { return editValue is System.DateTime date ? date : System.DateTime.MinValue; }
            set { EditValue = value; }
        }

        public object EditValue
        {
            get { return editValue; }
            set
            {
                if (Equals(editValue, value))
                    return;
                editValue = value;
                ShowValue();
                EditValueChanged?.Invoke(this, EventArgs.Empty);
                DateTimeChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        public RepositoryItemDateEdit Properties { get; }

        public StyleController StyleController { get; set; }

        protected virtual string Pattern => CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern;

        protected override void OnValueChanged(EventArgs eventargs)
        {
            base.OnValueChanged(eventargs);
            if (!showing)
                EditValue = Value;
        }

        private void ShowValue()
        {
            showing = true;
            if (editValue is System.DateTime date && date >= MinDate && date <= MaxDate)
            {
                Value = date;
                CustomFormat = Pattern;
            }
            else
                CustomFormat = " ";
            showing = false;
        }
    }

    /// <summary>
    /// A time editor with up-down buttons; Time is its value, Text the time as shown.
    /// </summary>
    public class TimeEdit : DateEdit
    {
        public TimeEdit()
        {
            Properties = new RepositoryItemTimeEdit(this);
            ShowUpDown = true;
        }

        public new RepositoryItemTimeEdit Properties { get; }

        public override string Text
        {
            get { return EditValue is System.DateTime time ? time.ToString(Pattern) : ""; }
            set { base.Text = value; }
        }

        public System.DateTime Time
        {
            get { return DateTime; }
            set { EditValue = value; }
        }

        protected override string Pattern => CultureInfo.CurrentCulture.DateTimeFormat.LongTimePattern;
    }
}

namespace DevExpress.XtraEditors.Controls
{
    public enum BorderStyles
    {
        Default,
        Flat
    }

    public enum ButtonPredefines
    {
        Combo
    }

    public enum PopupBorderStyles
    {
        Default
    }

    /// <summary>
    /// A button of an editor; the Windows Forms editors draw their own.
    /// </summary>
    public class EditorButton
    {
        public EditorButton()
        {
        }

        /// <summary>
        /// The kind is ignored in this stub, unlike DevExpress, which stores it as the button's
        /// Kind.
        /// </summary>
        public EditorButton(ButtonPredefines kind)
        {
        }

        /// <summary>
        /// Every argument is ignored in this stub, so the button keeps no caption, width, image,
        /// shortcut or tool tip. DevExpress stores these values on the new button.
        /// </summary>
        public EditorButton(ButtonPredefines kind, string caption, int width, bool enabled, bool visible, bool isLeft,
            ImageLocation imageLocation, Image image, KeyShortcut shortcut, AppearanceObject appearance, string toolTip,
            object tag, SuperToolTip superTip, bool enableImageTransparency)
        {
        }
    }
}

namespace DevExpress.XtraEditors.Repository
{
    /// <summary>
    /// An editor's settings; its Appearance font becomes the editor's font.
    /// </summary>
    public class RepositoryItem : ISupportInitialize
    {
        internal RepositoryItem(Control owner)
        {
            Appearance = new AppearanceObject(() =>
            {
                if (owner != null && Appearance.Font != null)
                    owner.Font = Appearance.Font;
            });
        }

        public AppearanceObject Appearance { get; }

        void ISupportInitialize.BeginInit()
        {
        }

        void ISupportInitialize.EndInit()
        {
        }
    }

    public class RepositoryItemButtonEdit : RepositoryItem
    {
        internal RepositoryItemButtonEdit(Control owner)
            : base(owner)
        {
        }

        public ItemList<EditorButton> Buttons { get; } = new ItemList<EditorButton>();
    }

    public class RepositoryItemCheckEdit : RepositoryItem
    {
        private readonly CheckEdit owner;

        internal RepositoryItemCheckEdit(CheckEdit owner)
            : base(owner)
        {
            this.owner = owner;
        }

        public string Caption
        {
            get { return owner.Text; }
            set { owner.Text = value; }
        }
    }

    public class RepositoryItemComboBox : RepositoryItemButtonEdit
    {
        private readonly ComboBoxEdit owner;

        internal RepositoryItemComboBox(ComboBoxEdit owner)
            : base(owner)
        {
            this.owner = owner;
        }

        public AppearanceObject AppearanceDropDown { get; } = new AppearanceObject();

        public int DropDownRows
        {
            get { return owner.MaxDropDownItems; }
            set { owner.MaxDropDownItems = value; }
        }

        /// <summary>
        /// HideSelection and ImmediatePopup are only stored here and do not change the combo box.
        /// In DevExpress, ImmediatePopup opens the dropdown as soon as the user starts typing.
        /// </summary>
        public bool HideSelection { get; set; }

        public bool ImmediatePopup { get; set; }

        public ComboBox.ObjectCollection Items => owner.Items;
    }

    public class RepositoryItemTimeEdit : RepositoryItemButtonEdit
    {
        internal RepositoryItemTimeEdit(Control owner)
            : base(owner)
        {
        }

        /// <summary>
        /// CloseUpKey and PopupBorderStyle are only stored in this stub and change nothing.
        /// DevExpress uses CloseUpKey as the key that closes the open popup.
        /// </summary>
        public KeyShortcut CloseUpKey { get; set; }

        public PopupBorderStyles PopupBorderStyle { get; set; }
    }

    public class RepositoryItemDateEdit : RepositoryItemButtonEdit
    {
        internal RepositoryItemDateEdit(Control owner)
            : base(owner)
        {
        }

        public RepositoryItemTimeEdit CalendarTimeProperties { get; } = new RepositoryItemTimeEdit(null);
    }
}
