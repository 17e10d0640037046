// Stand-in for DevComponents.DotNetBar, a commercial WinForms suite that no registry serves: plain
// WinForms controls with only the members that SelleLio and PGGeneralUI use. A Bar shows the
// ButtonItems of its ItemContainers as buttons, labelled with their command (the images are blank
// placeholders); a click raises the item's Click and its Command.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public enum eCornerType { Square, Rectangular }
    public enum eHorizontalItemsAlignment { Center }
    public enum eVerticalItemsAlignment { Middle }
    public enum eCircularProgressType { Dot, Donut }
    public enum eButtonColor { Magenta }
    public enum eDotNetBarStyle { StyleManagerControlled }

    public class ElementStyle
    {
        public eCornerType CornerType { get; set; }
    }

    public class RoundRectangleShapeDescriptor
    {
        /// <summary>
        /// The corner size is ignored in this stub, and ButtonX draws as a plain Button, unlike
        /// DotNetBar, where this descriptor rounds the button's corners.
        /// </summary>
        public RoundRectangleShapeDescriptor(int cornerSize) { }
    }

    public class OfficeForm : Form { }

    public static class MessageBoxEx
    {
        public static DialogResult Show(string text)
        {
            // This stub shows the plain WinForms MessageBox, unlike DotNetBar, whose MessageBoxEx
            // shows its own styled dialog.
            return MessageBox.Show(text);
        }

        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon)
        {
            return MessageBox.Show(text, caption, buttons, icon);
        }
    }

    public class LabelX : Label
    {
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();

        public StringAlignment TextAlignment
        {
            get { return TextAlign == ContentAlignment.MiddleLeft ? StringAlignment.Near : TextAlign == ContentAlignment.MiddleCenter ? StringAlignment.Center : StringAlignment.Far; }
            set { TextAlign = value == StringAlignment.Near ? ContentAlignment.MiddleLeft : value == StringAlignment.Center ? ContentAlignment.MiddleCenter : ContentAlignment.MiddleRight; }
        }

        public bool FontBold
        {
            get { return Font.Bold; }
            set { Font = new Font(Font, value ? FontStyle.Bold : FontStyle.Regular); }
        }
    }

    public class ButtonX : Button
    {
        public eButtonColor ColorTable { get; set; }
        public RoundRectangleShapeDescriptor Shape { get; set; }
        public eDotNetBarStyle Style { get; set; }
        public string Tooltip { get; set; }
    }

    public interface ICommandSource
    {
        object CommandParameter { get; set; }
    }

    public class Command : Component
    {
        public Command() { }

        public Command(IContainer container)
        {
            container.Add(this);
        }

        public string Name { get; set; }
        public event EventHandler Executed;

        internal void Execute(ICommandSource source)
        {
            Executed?.Invoke(source, EventArgs.Empty);
        }
    }

    /// <summary>An item of a Bar; View is the control that shows it, once the bar has made one.</summary>
    public class BaseItem : Component
    {
        bool visible = true;
        internal Control View;

        public string Name { get; set; }
        public string Text { get; set; }

        public bool Visible
        {
            get { return visible; }
            set { visible = value; if (View != null) View.Visible = value; }
        }

        internal virtual IEnumerable<Control> CreateViews()
        {
            View.Visible = visible;
            yield return View;
        }
    }

    public class ItemContainer : BaseItem
    {
        public List<BaseItem> SubItems { get; } = new List<BaseItem>();
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public ElementStyle TitleStyle { get; } = new ElementStyle();
        public ElementStyle TitleMouseOverStyle { get; } = new ElementStyle();
        public eHorizontalItemsAlignment HorizontalItemAlignment { get; set; }
        public eVerticalItemsAlignment VerticalItemAlignment { get; set; }

        public void Refresh()
        {
            foreach (BaseItem item in SubItems)
            {
                (item as ItemContainer)?.Refresh();
                item.View?.Refresh();
            }
        }

        internal override IEnumerable<Control> CreateViews()
        {
            foreach (BaseItem item in SubItems)
                foreach (Control view in item.CreateViews())
                    yield return view;
        }
    }

    public class ButtonItem : BaseItem, ICommandSource
    {
        bool isChecked;

        public bool BeginGroup { get; set; }
        public bool AutoCheckOnClick { get; set; }
        public int ImageIndex { get; set; }
        public Command Command { get; set; }
        public object CommandParameter { get; set; }
        public event EventHandler Click;

        public bool Checked
        {
            get { return isChecked; }
            set { isChecked = value; if (View != null) View.BackColor = value ? SystemColors.ControlDark : SystemColors.Control; }
        }

        internal override IEnumerable<Control> CreateViews()
        {
            View = new Button { AutoSize = true, Margin = new Padding(1), Text = CommandParameter as string ?? Text ?? Name, Tag = this };
            View.Click += delegate
            {
                if (AutoCheckOnClick)
                    Checked = !Checked;
                Click?.Invoke(this, EventArgs.Empty);
                Command?.Execute(this);
            };
            Checked = isChecked;
            return base.CreateViews();
        }
    }

    public class CircularProgressItem : BaseItem
    {
        public eCircularProgressType ProgressBarType { get; set; }
        public Color ProgressColor { get; set; }
        public int Value { get; set; }
        public bool IsRunning { get; set; }

        internal override IEnumerable<Control> CreateViews()
        {
            // In this stub the item is a marquee bar that always moves, and Value, IsRunning and
            // ProgressColor have no effect, unlike DotNetBar, where IsRunning starts and stops the
            // animation.
            View = new ProgressBar { Style = ProgressBarStyle.Marquee, Width = 40 };
            return base.CreateViews();
        }
    }

    /// <summary>Shows its items as controls, made anew at each EndInit.</summary>
    public class Bar : FlowLayoutPanel, ISupportInitialize
    {
        public Bar()
        {
            WrapContents = false;
            AutoScroll = true;
        }

        public List<BaseItem> Items { get; } = new List<BaseItem>();
        public bool AntiAlias { get; set; }
        public ImageList Images { get; set; }
        public bool IsMaximized { get; set; }
        public bool Stretch { get; set; }
        public eDotNetBarStyle Style { get; set; }

        public void BeginInit() { }

        public void EndInit()
        {
            Controls.Clear();
            foreach (BaseItem item in Items)
                foreach (Control view in item.CreateViews())
                    Controls.Add(view);
        }
    }
}
