using System;
using System.Windows.Forms;

namespace MenuAddCheckBox
{
    /// <summary>
    /// Wraps a CheckBox in a ToolStripControlHost so a menu or strip can show a check box item; the
    /// hosted control is reached through Control and cast back as CheckBoxControl.
    /// </summary>
    public class ToolStripCheckBoxMenuItem : ToolStripControlHost
    {
        public ToolStripCheckBoxMenuItem(string str)
            : base(new CheckBox(), str)
        {
            // The base receives str as the item name, and setting Control.Text makes the same
            // string the check box caption.
            Control.Text = str;
        }

        public string TxtName
        {
            get { return CheckBoxControl.Text; }
            set { CheckBoxControl.Text = value; }
        }

        public CheckBox CheckBoxControl
        {
            get { return Control as CheckBox; }
        }

        public CheckState checkState
        {
            get { return CheckBoxControl.CheckState; }
            set { CheckBoxControl.CheckState = value; }
        }

        /// <summary>
        /// The host calls this when it hooks up the hosted control; the cast assumes c is the
        /// CheckBox created in the constructor.
        /// </summary>
        protected override void OnSubscribeControlEvents(Control c)
        {
            base.OnSubscribeControlEvents(c);

            CheckBox checkBox = (CheckBox)c;
            checkBox.CheckStateChanged += new EventHandler(checkBox_CheckStateChanged);            
        }

        /// <summary>
        /// Builds a context menu with nine check box items, one for each caption listed.
        /// </summary>
        public static ContextMenuStrip newMenuStrip()
        {
            ContextMenuStrip ownerRegexmenu = new ContextMenuStrip();

            ownerRegexmenu.Items.AddRange(new ToolStripItem[] {
                new ToolStripCheckBoxMenuItem("Compiled"),
                new ToolStripCheckBoxMenuItem("CultureInvariant"),
                new ToolStripCheckBoxMenuItem("ECMAScript"),
                new ToolStripCheckBoxMenuItem("ExplicitCapture"),
                new ToolStripCheckBoxMenuItem("IgnoreCase"),
                new ToolStripCheckBoxMenuItem("IgnorePatternWhitespace"),
                new ToolStripCheckBoxMenuItem("Multiline"),
                new ToolStripCheckBoxMenuItem("RightToLeft"),
                new ToolStripCheckBoxMenuItem("Singleline")
            });

            return ownerRegexmenu;
        }




        // EventHandler
        private EventHandler CheckChangedHandler;

        /// <summary>
        /// Invalidate repaints the host so the new state shows; the change is then re-raised with
        /// this item, not the inner CheckBox, as sender.
        /// </summary>
        private void checkBox_CheckStateChanged(object sender, EventArgs e)
        {
            Invalidate();

            if(CheckChangedHandler != null)
                CheckChangedHandler(this, e);
        }

        /// <summary>
        /// Subscribers are kept in CheckChangedHandler, which checkBox_CheckStateChanged invokes.
        /// </summary>
        public event EventHandler CheckChanged
        {
            add { CheckChangedHandler += value; }
            remove { CheckChangedHandler -= value; }
        }
    }
}
